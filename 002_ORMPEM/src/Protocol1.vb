' Declares the form-level state of a partial Windows Forms class: thirteen Graph2018 fields, sweep
' and timing values, error and limit values, saved "old...sf" values and a text parser. Because
' these are fields rather than locals, their values persist between calls and are shared by every
' member of the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Protocol1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level makes these fields Private. Each one is Nothing until some member assigns
    ''' it.
    ''' </summary>
    Dim graphVm1 As Graph2018
    Dim graphpsVm As Graph2018
    Dim graphOutwardI As Graph2018
    Dim graphInwardI As Graph2018
    Dim graphTimeCourse As Graph2018
    Dim graphBP1MSE As Graph2018
    Dim graphBP2MSE As Graph2018
    Dim graphBP3MSE As Graph2018
    Dim graphBP4MSE As Graph2018
    Dim graphBP5MSE As Graph2018
    Dim graphBP6MSE As Graph2018
    Dim graphMSE As Graph2018
    Dim graphSensitivity As Graph2018

    Public RepeatN As Double
    Public sweepTime As Double
    Public numSweep As Double
    Dim TtoPlot As Double
    Public recDuration As Double

    ''' <summary>
    ''' In Visual Basic .NET, one As clause applies to every name in the list, so all three of these
    ''' are Long. The same holds for the other multi-name declarations here.
    ''' </summary>
    Public targetPoints, Lcycle_exp, Lcycle_sim As Long

    Public Vshift, Vshift_temp, peakVm As Double
    Public StartBit As Long
    Public adr As Integer
    Public SweepPoint As Double
    Public endAdr As Long
    Public repeat As Double
    Public NdataPoints As Long
    Public Points_PS As Long
    Public tgPoints As Long
    Public extraVshift As Double
    Public crossEventF, crossEventR As Integer
    Dim Startms As Double
    Dim Endms As Double
    Public I As Long

    Dim ABC As Double
    Dim sum, mean As Double
    Dim L As Integer
    Public maxRepeat As Double
    Dim pre, post As Double
    Public VmOnset As Double

    Dim crtLogMINdepth As Double
    Dim PAT As Double
    Dim Difference As Double
    Dim MSE As Double
    Dim MSEp As Double
    Dim MSEn As Double
    Dim Delta_sqs As Double
    Dim MIN As Double
    Public MinSto As Double
    Dim Fails As Double
    Dim HOME As Double
    Dim Value As Double

    Dim valueX As Double
    Dim oldextraVshiftsf As Double

    ''' <summary>
    ''' These Private Double fields all start at 0 when the form is constructed.
    ''' </summary>
    Dim oldIKrsf, oldIKursf, oldICaLsf, oldVshiftCaLsf, oldKLsf, oldIbNSCsf As Double
    Dim oldIK1sf, oldIKssf, oldIhasf, oldIKtosf As Double
    Dim oldINasf, oldVshiftNasf As Double
    Dim oldIstsf, oldICaTsf As Double

    Public VmF, VmA, VmB As Double
    Dim NINa As Double

    Dim weightEVm As Double
    Dim IndexY As Double
    Dim valueAAA As Double
    Dim valueRND, valueZ As Double
    Public scf1, scf2 As Double
    Dim crtMSEdepthA As Double
    Dim LogMIN As Double
    Dim repeatRandom As Double
    Dim M As Integer
    Dim cMSE As Double
    Dim preEval As Double
    Public limitL, limitR As Double
    Public RNaKNCX As Boolean
    Public LogSQS As Double
    Public valueY As Double
    Dim Mean_BP1, Mean_BP2, Mean_BP3, Mean_BP4, Mean_BP5, Mean_BP6, Mean_BP7 As Double

    ''' <summary>
    ''' Microsoft.VisualBasic.FileIO.TextFieldParser reads delimited or fixed-width text. The field
    ''' stays Nothing until a parser is assigned to it.
    ''' </summary>
    Dim reader As FileIO.TextFieldParser
    Public count, countSelect, totNpoint As Long
    Dim input_expdata As String
    Dim str() As String

    Public valueRND1, valueRND2, valueRND3 As Double

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

End Class
