' Holds the state of a Windows Forms form. It declares twelve Graph2018 fields, numeric counters
' and settings, and a group of Double fields whose names start with "old". Because all of these
' are class fields, every method of the class shares them. The Public ones can also be read and
' written from outside the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    Private graphpsVm As Graph2018
    Private graphOutwardI As Graph2018
    Private graphInwardI As Graph2018
    Private graphTimeCourse As Graph2018
    Private graphIKrsfSQS As Graph2018
    Private graphICaLsfSQS As Graph2018
    Private graphINasfSQS As Graph2018
    Private graphIstsfSQS As Graph2018
    Private graphIKursfSQS As Graph2018
    Private graphIbNSCsfSQS As Graph2018
    Private graphStp As Graph2018
    Private graphSQS As Graph2018
    Public RepeatN As Double
    Public sweepTime As Double
    Public numSweep As Double
    Private TtoPlot As Double
    Public recDuration As Double
    Public targetPoints As Long
    ''' <summary>
    ''' In Visual Basic, one As clause after a comma list types every name in it, so both fields are
    ''' Long. The same holds for the later comma lists.
    ''' </summary>
    Public Lcycle_exp, Lcycle_sim As Long
    Public Vshift As Double
    Public Vshift_temp As Double
    Public peakVm As Double
    Public StartBit As Long
    Public adr As Integer
    Public SweepPoint As Double
    Public endAdr As Long
    Public repeat As Double
    Public NdataPoints As Long
    Public Points_PS As Long
    Public tgPoints As Long
    Public extraVerror As Double
    Public crossEventF, crossEventR As Integer
    Private Startms As Double
    Private Endms As Double
    Public I As Long
    Private sum As Double
    Private mean As Double
    Private L As Integer
    Public maxRepeat As Double
    Private pre, post As Double
    Private Difference As Double
    Private SQS As Double
    Private Delta_sqs As Double
    Private MIN As Double
    Public MinSto As Double
    Private Fails As Double
    Private HOME As Double
    Private Value As Double
    Private valueX As Double
    Public VmF As Double
    Private NINa As Double

    'ICaL,IK,INa kinetics
    Private oldIKrsf As Double
    Private oldIKursf As Double
    Private oldICaLsf As Double
    Private oldVshiftCaLsf As Double
    Private oldKLsf As Double
    Private oldIbNSCsf As Double
    Private oldIK1sf As Double
    Private oldIKssf As Double
    Private oldIhasf As Double
    Private oldIKtosf As Double
    Private oldINasf As Double
    Private oldVshiftNasf As Double
    Private oldIstsf As Double
    Private oldICaTsf As Double
    Private valueAAA As Double
    Private valueRND As Double
    Private valueZ As Double
    Private M As Integer
    Private NSQS As Long

    Public rgL, rgR As Double

    ''' <summary>
    ''' A Boolean field starts as False.
    ''' </summary>
    Public RNaKNCX As Boolean

    Private LogSQS As Double
    Private valueY As Double

    ''' <summary>
    ''' All six are Double; none has an initializer, so each starts at 0.
    ''' </summary>
    Private Mean_BP1, Mean_BP2, Mean_BP3, Mean_BP4, Mean_BP5, Mean_BP6 As Double
    Public valueRND1, valueRND2, valueRND3 As Double

    ''' <summary>
    ''' It has no initializer, so it stays Nothing until it is assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
