Partial Class Protocol1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "


    Friend WithEvents cbEnd As System.Windows.Forms.Button
    Friend WithEvents cbClear As System.Windows.Forms.Button
    Friend WithEvents cbPS As System.Windows.Forms.Button
    Friend WithEvents cbPrepareVmrA As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtScf1 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtdeltat As System.Windows.Forms.TextBox
    Friend WithEvents chkNaKRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkWriteFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNP As System.Windows.Forms.TextBox
    Friend WithEvents txtStimulus As System.Windows.Forms.TextBox
    Friend WithEvents txtEndms As System.Windows.Forms.TextBox
    Friend WithEvents txt4th As System.Windows.Forms.TextBox
    Friend WithEvents txt3rd As System.Windows.Forms.TextBox
    Friend WithEvents txtStartms As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txt2nd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtEval As System.Windows.Forms.TextBox
    Friend WithEvents txt1st As System.Windows.Forms.TextBox
    Friend WithEvents txtRgR As System.Windows.Forms.TextBox
    Friend WithEvents txtRgL As System.Windows.Forms.TextBox
    Friend WithEvents txtEvalMax As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtMaxRepeat As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents controlBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtNai As System.Windows.Forms.TextBox
    Friend WithEvents chkIbNSC As System.Windows.Forms.CheckBox
    Friend WithEvents txtINCXmag As System.Windows.Forms.TextBox
    Friend WithEvents txtINaKmag As System.Windows.Forms.TextBox
    Friend WithEvents chkINCX As System.Windows.Forms.CheckBox
    Friend WithEvents chkINaK As System.Windows.Forms.CheckBox
    Friend WithEvents chkIst As System.Windows.Forms.CheckBox
    Friend WithEvents chkIKto As System.Windows.Forms.CheckBox
    Friend WithEvents chkIKs As System.Windows.Forms.CheckBox
    Friend WithEvents chkIha As System.Windows.Forms.CheckBox
    Friend WithEvents chkIKur As System.Windows.Forms.CheckBox
    Friend WithEvents chkINa As System.Windows.Forms.CheckBox
    Friend WithEvents chkICaL As System.Windows.Forms.CheckBox
    Friend WithEvents chkIK1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIKr As System.Windows.Forms.CheckBox
    Friend WithEvents NFusCaLmag As System.Windows.Forms.TextBox
    Friend WithEvents rFusCaL As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtstdtotCai As System.Windows.Forms.TextBox
    Friend WithEvents txtstdNai As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtFusCaLmag As System.Windows.Forms.TextBox
    Friend WithEvents txtVshiftNa As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVshiftCaL As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtKLmag As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
#End Region
End Class
