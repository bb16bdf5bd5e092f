Partial Class Protocol1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtadr4R As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents rbEMTest As System.Windows.Forms.RadioButton
    Friend WithEvents rbMMtest As System.Windows.Forms.RadioButton
    Friend WithEvents chkRand2 As System.Windows.Forms.CheckBox
End Class
