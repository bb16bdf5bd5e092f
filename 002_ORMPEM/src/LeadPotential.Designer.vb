<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LeadPotential
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbErase = New System.Windows.Forms.Button()
        Me.cbReset = New System.Windows.Forms.Button()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbb2 = New System.Windows.Forms.RadioButton()
        Me.rbc = New System.Windows.Forms.RadioButton()
        Me.rbb1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRepeat = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ChkIKur = New System.Windows.Forms.CheckBox()
        Me.chkINaK = New System.Windows.Forms.CheckBox()
        Me.chkIK1 = New System.Windows.Forms.CheckBox()
        Me.chkIKto = New System.Windows.Forms.CheckBox()
        Me.chkIha = New System.Windows.Forms.CheckBox()
        Me.chkIKr = New System.Windows.Forms.CheckBox()
        Me.chkINCX = New System.Windows.Forms.CheckBox()
        Me.chkIbnsc = New System.Windows.Forms.CheckBox()
        Me.chkIst = New System.Windows.Forms.CheckBox()
        Me.chkICaL = New System.Windows.Forms.CheckBox()
        Me.chkINa = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pbdVLdtL = New System.Windows.Forms.PictureBox()
        Me.pbVm = New System.Windows.Forms.PictureBox()
        Me.pbIm = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pbeachVL = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBox = New System.Windows.Forms.TextBox()
        Me.chkIKs = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbdVLdtL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbeachVL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbErase
        '
        Me.cbErase.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cbErase.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbErase.Location = New System.Drawing.Point(84, 52)
        Me.cbErase.Name = "cbErase"
        Me.cbErase.Size = New System.Drawing.Size(81, 35)
        Me.cbErase.TabIndex = 408
        Me.cbErase.Text = "Erase"
        Me.cbErase.UseVisualStyleBackColor = False
        '
        'cbReset
        '
        Me.cbReset.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cbReset.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReset.Location = New System.Drawing.Point(5, 52)
        Me.cbReset.Name = "cbReset"
        Me.cbReset.Size = New System.Drawing.Size(81, 35)
        Me.cbReset.TabIndex = 407
        Me.cbReset.Text = "Reset"
        Me.cbReset.UseVisualStyleBackColor = False
        '
        'ButtonStart
        '
        Me.ButtonStart.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ButtonStart.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStart.ForeColor = System.Drawing.Color.Red
        Me.ButtonStart.Location = New System.Drawing.Point(5, 10)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(81, 41)
        Me.ButtonStart.TabIndex = 405
        Me.ButtonStart.Text = "Start"
        Me.ButtonStart.UseVisualStyleBackColor = False
        '
        'ButtonEnd
        '
        Me.ButtonEnd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ButtonEnd.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEnd.ForeColor = System.Drawing.Color.Blue
        Me.ButtonEnd.Location = New System.Drawing.Point(84, 10)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(81, 41)
        Me.ButtonEnd.TabIndex = 406
        Me.ButtonEnd.Text = "End"
        Me.ButtonEnd.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.chkDefault)
        Me.GroupBox1.Controls.Add(Me.rbb2)
        Me.GroupBox1.Controls.Add(Me.rbc)
        Me.GroupBox1.Controls.Add(Me.rbb1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtRepeat)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(175, 142)
        Me.GroupBox1.TabIndex = 409
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Simulation"
        '
        'rbb2
        '
        Me.rbb2.AutoSize = True
        Me.rbb2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbb2.Location = New System.Drawing.Point(10, 90)
        Me.rbb2.Name = "rbb2"
        Me.rbb2.Size = New System.Drawing.Size(107, 18)
        Me.rbb2.TabIndex = 276
        Me.rbb2.Text = "waveform b2"
        Me.rbb2.UseVisualStyleBackColor = True
        '
        'rbc
        '
        Me.rbc.AutoSize = True
        Me.rbc.Checked = True
        Me.rbc.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbc.Location = New System.Drawing.Point(11, 42)
        Me.rbc.Name = "rbc"
        Me.rbc.Size = New System.Drawing.Size(97, 18)
        Me.rbc.TabIndex = 275
        Me.rbc.TabStop = True
        Me.rbc.Text = "waveform c"
        Me.rbc.UseVisualStyleBackColor = True
        '
        'rbb1
        '
        Me.rbb1.AutoSize = True
        Me.rbb1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbb1.Location = New System.Drawing.Point(10, 66)
        Me.rbb1.Name = "rbb1"
        Me.rbb1.Size = New System.Drawing.Size(107, 18)
        Me.rbb1.TabIndex = 274
        Me.rbb1.Text = "waveform b1"
        Me.rbb1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Repeat "
        '
        'txtRepeat
        '
        Me.txtRepeat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRepeat.Location = New System.Drawing.Point(71, 112)
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.Size = New System.Drawing.Size(46, 21)
        Me.txtRepeat.TabIndex = 3
        Me.txtRepeat.Text = "1"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.White
        Me.Label44.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(722, 546)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 32)
        Me.Label44.TabIndex = 462
        Me.Label44.Text = "D"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(-35, 342)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 32)
        Me.Label36.TabIndex = 461
        Me.Label36.Text = "B"
        '
        'ChkIKur
        '
        Me.ChkIKur.AutoSize = True
        Me.ChkIKur.BackColor = System.Drawing.Color.White
        Me.ChkIKur.Checked = True
        Me.ChkIKur.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkIKur.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkIKur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChkIKur.Location = New System.Drawing.Point(60, 537)
        Me.ChkIKur.Name = "ChkIKur"
        Me.ChkIKur.Size = New System.Drawing.Size(70, 27)
        Me.ChkIKur.TabIndex = 458
        Me.ChkIKur.Text = "IKur"
        Me.ChkIKur.UseVisualStyleBackColor = False
        '
        'chkINaK
        '
        Me.chkINaK.AutoSize = True
        Me.chkINaK.BackColor = System.Drawing.Color.White
        Me.chkINaK.Checked = True
        Me.chkINaK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkINaK.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkINaK.ForeColor = System.Drawing.Color.Violet
        Me.chkINaK.Location = New System.Drawing.Point(60, 686)
        Me.chkINaK.Name = "chkINaK"
        Me.chkINaK.Size = New System.Drawing.Size(75, 27)
        Me.chkINaK.TabIndex = 449
        Me.chkINaK.Text = "INaK"
        Me.chkINaK.UseVisualStyleBackColor = False
        '
        'chkIK1
        '
        Me.chkIK1.AutoSize = True
        Me.chkIK1.BackColor = System.Drawing.Color.White
        Me.chkIK1.Checked = True
        Me.chkIK1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIK1.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIK1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkIK1.Location = New System.Drawing.Point(60, 471)
        Me.chkIK1.Name = "chkIK1"
        Me.chkIK1.Size = New System.Drawing.Size(62, 27)
        Me.chkIK1.TabIndex = 457
        Me.chkIK1.Text = "IK1"
        Me.chkIK1.UseVisualStyleBackColor = False
        '
        'chkIKto
        '
        Me.chkIKto.AutoSize = True
        Me.chkIKto.BackColor = System.Drawing.Color.White
        Me.chkIKto.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIKto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkIKto.Location = New System.Drawing.Point(60, 603)
        Me.chkIKto.Name = "chkIKto"
        Me.chkIKto.Size = New System.Drawing.Size(69, 27)
        Me.chkIKto.TabIndex = 452
        Me.chkIKto.Text = "IKto"
        Me.chkIKto.UseVisualStyleBackColor = False
        '
        'chkIha
        '
        Me.chkIha.AutoSize = True
        Me.chkIha.BackColor = System.Drawing.Color.White
        Me.chkIha.Checked = True
        Me.chkIha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIha.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIha.ForeColor = System.Drawing.Color.Orange
        Me.chkIha.Location = New System.Drawing.Point(60, 390)
        Me.chkIha.Name = "chkIha"
        Me.chkIha.Size = New System.Drawing.Size(67, 27)
        Me.chkIha.TabIndex = 455
        Me.chkIha.Text = "Iha "
        Me.chkIha.UseVisualStyleBackColor = False
        '
        'chkIKr
        '
        Me.chkIKr.AutoSize = True
        Me.chkIKr.BackColor = System.Drawing.Color.White
        Me.chkIKr.Checked = True
        Me.chkIKr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIKr.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIKr.ForeColor = System.Drawing.Color.Blue
        Me.chkIKr.Location = New System.Drawing.Point(60, 504)
        Me.chkIKr.Name = "chkIKr"
        Me.chkIKr.Size = New System.Drawing.Size(58, 27)
        Me.chkIKr.TabIndex = 453
        Me.chkIKr.Text = "IKr"
        Me.chkIKr.UseVisualStyleBackColor = False
        '
        'chkINCX
        '
        Me.chkINCX.AutoSize = True
        Me.chkINCX.BackColor = System.Drawing.Color.White
        Me.chkINCX.Checked = True
        Me.chkINCX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkINCX.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkINCX.ForeColor = System.Drawing.Color.Red
        Me.chkINCX.Location = New System.Drawing.Point(60, 650)
        Me.chkINCX.Name = "chkINCX"
        Me.chkINCX.Size = New System.Drawing.Size(77, 27)
        Me.chkINCX.TabIndex = 451
        Me.chkINCX.Text = "INCX"
        Me.chkINCX.UseVisualStyleBackColor = False
        '
        'chkIbnsc
        '
        Me.chkIbnsc.AutoSize = True
        Me.chkIbnsc.BackColor = System.Drawing.Color.White
        Me.chkIbnsc.Checked = True
        Me.chkIbnsc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIbnsc.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIbnsc.ForeColor = System.Drawing.Color.SaddleBrown
        Me.chkIbnsc.Location = New System.Drawing.Point(60, 423)
        Me.chkIbnsc.Name = "chkIbnsc"
        Me.chkIbnsc.Size = New System.Drawing.Size(89, 27)
        Me.chkIbnsc.TabIndex = 456
        Me.chkIbnsc.Text = "IbNSC"
        Me.chkIbnsc.UseVisualStyleBackColor = False
        '
        'chkIst
        '
        Me.chkIst.AutoSize = True
        Me.chkIst.BackColor = System.Drawing.Color.White
        Me.chkIst.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIst.ForeColor = System.Drawing.Color.Blue
        Me.chkIst.Location = New System.Drawing.Point(60, 357)
        Me.chkIst.Name = "chkIst"
        Me.chkIst.Size = New System.Drawing.Size(96, 27)
        Me.chkIst.TabIndex = 454
        Me.chkIst.Text = "Ist x10"
        Me.chkIst.UseVisualStyleBackColor = False
        '
        'chkICaL
        '
        Me.chkICaL.AutoSize = True
        Me.chkICaL.BackColor = System.Drawing.Color.White
        Me.chkICaL.Checked = True
        Me.chkICaL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkICaL.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkICaL.ForeColor = System.Drawing.Color.Black
        Me.chkICaL.Location = New System.Drawing.Point(60, 333)
        Me.chkICaL.Name = "chkICaL"
        Me.chkICaL.Size = New System.Drawing.Size(72, 27)
        Me.chkICaL.TabIndex = 450
        Me.chkICaL.Text = "ICaL"
        Me.chkICaL.UseVisualStyleBackColor = False
        '
        'chkINa
        '
        Me.chkINa.AutoSize = True
        Me.chkINa.BackColor = System.Drawing.Color.White
        Me.chkINa.Checked = True
        Me.chkINa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkINa.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkINa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkINa.Location = New System.Drawing.Point(60, 300)
        Me.chkINa.Name = "chkINa"
        Me.chkINa.Size = New System.Drawing.Size(62, 27)
        Me.chkINa.TabIndex = 448
        Me.chkINa.Text = "INa"
        Me.chkINa.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(218, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 18)
        Me.Label27.TabIndex = 446
        Me.Label27.Text = " (mV)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(-35, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 32)
        Me.Label19.TabIndex = 444
        Me.Label19.Text = "A"
        '
        'pbdVLdtL
        '
        Me.pbdVLdtL.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbdVLdtL.Location = New System.Drawing.Point(731, 560)
        Me.pbdVLdtL.Name = "pbdVLdtL"
        Me.pbdVLdtL.Size = New System.Drawing.Size(540, 570)
        Me.pbdVLdtL.TabIndex = 447
        Me.pbdVLdtL.TabStop = False
        '
        'pbVm
        '
        Me.pbVm.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbVm.Location = New System.Drawing.Point(185, 8)
        Me.pbVm.Name = "pbVm"
        Me.pbVm.Size = New System.Drawing.Size(540, 550)
        Me.pbVm.TabIndex = 445
        Me.pbVm.TabStop = False
        '
        'pbIm
        '
        Me.pbIm.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbIm.Location = New System.Drawing.Point(185, 559)
        Me.pbIm.Name = "pbIm"
        Me.pbIm.Size = New System.Drawing.Size(540, 570)
        Me.pbIm.TabIndex = 459
        Me.pbIm.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(170, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 32)
        Me.Label3.TabIndex = 464
        Me.Label3.Text = "A"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(182, 551)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 32)
        Me.Label4.TabIndex = 465
        Me.Label4.Text = "B"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(708, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 32)
        Me.Label5.TabIndex = 466
        Me.Label5.Text = "C"
        '
        'pbeachVL
        '
        Me.pbeachVL.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbeachVL.Location = New System.Drawing.Point(731, 9)
        Me.pbeachVL.Name = "pbeachVL"
        Me.pbeachVL.Size = New System.Drawing.Size(540, 550)
        Me.pbeachVL.TabIndex = 1228
        Me.pbeachVL.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(851, 551)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(167, 23)
        Me.Label6.TabIndex = 1231
        Me.Label6.Text = "dVL/dt elements"
        '
        'txtBox
        '
        Me.txtBox.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.txtBox.Location = New System.Drawing.Point(15, 1133)
        Me.txtBox.Name = "txtBox"
        Me.txtBox.Size = New System.Drawing.Size(1278, 27)
        Me.txtBox.TabIndex = 277
        '
        'chkIKs
        '
        Me.chkIKs.AutoSize = True
        Me.chkIKs.BackColor = System.Drawing.Color.White
        Me.chkIKs.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIKs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkIKs.Location = New System.Drawing.Point(60, 570)
        Me.chkIKs.Name = "chkIKs"
        Me.chkIKs.Size = New System.Drawing.Size(60, 27)
        Me.chkIKs.TabIndex = 1232
        Me.chkIKs.Text = "IKs"
        Me.chkIKs.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(173, 544)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 32)
        Me.Label8.TabIndex = 1235
        Me.Label8.Text = "B"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(332, 550)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(196, 23)
        Me.Label9.TabIndex = 1236
        Me.Label9.Text = "membrane currents"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(831, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 23)
        Me.Label10.TabIndex = 1237
        Me.Label10.Text = "VL elements"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(757, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 18)
        Me.Label12.TabIndex = 1238
        Me.Label12.Text = "(mV)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(773, 559)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 18)
        Me.Label13.TabIndex = 1239
        Me.Label13.Text = "(mV/ms)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(236, 555)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 18)
        Me.Label1.TabIndex = 1240
        Me.Label1.Text = " (pA/pF)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(293, -1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(240, 23)
        Me.Label7.TabIndex = 1241
        Me.Label7.Text = "membrane potential Vm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(293, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(172, 23)
        Me.Label14.TabIndex = 1242
        Me.Label14.Text = "lead potential VL"
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Checked = True
        Me.chkDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDefault.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefault.Location = New System.Drawing.Point(11, 16)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(113, 20)
        Me.chkDefault.TabIndex = 277
        Me.chkDefault.Text = "Default Start"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'LeadPotential
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 1161)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkIKs)
        Me.Controls.Add(Me.txtBox)
        Me.Controls.Add(Me.pbIm)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkIst)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.ChkIKur)
        Me.Controls.Add(Me.chkINaK)
        Me.Controls.Add(Me.chkIK1)
        Me.Controls.Add(Me.chkIKto)
        Me.Controls.Add(Me.chkIha)
        Me.Controls.Add(Me.chkIKr)
        Me.Controls.Add(Me.chkINCX)
        Me.Controls.Add(Me.chkIbnsc)
        Me.Controls.Add(Me.chkICaL)
        Me.Controls.Add(Me.chkINa)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbErase)
        Me.Controls.Add(Me.cbReset)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.pbdVLdtL)
        Me.Controls.Add(Me.pbVm)
        Me.Controls.Add(Me.pbeachVL)
        Me.Name = "LeadPotential"
        Me.Text = "LeadPotential"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbdVLdtL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbeachVL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbErase As Button
    Friend WithEvents cbReset As Button
    Friend WithEvents ButtonStart As Button
    Friend WithEvents ButtonEnd As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents ChkIKur As CheckBox
    Friend WithEvents chkINaK As CheckBox
    Friend WithEvents chkIK1 As CheckBox
    Friend WithEvents chkIKto As CheckBox
    Friend WithEvents chkIha As CheckBox
    Friend WithEvents chkIKr As CheckBox
    Friend WithEvents chkINCX As CheckBox
    Friend WithEvents chkIbnsc As CheckBox
    Friend WithEvents chkIst As CheckBox
    Friend WithEvents chkICaL As CheckBox
    Friend WithEvents chkINa As CheckBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents pbdVLdtL As PictureBox
    Friend WithEvents pbVm As PictureBox
    Friend WithEvents pbIm As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents rbc As RadioButton
    Friend WithEvents rbb1 As RadioButton
    Friend WithEvents pbeachVL As PictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtBox As TextBox
    Friend WithEvents chkIKs As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtRepeat As TextBox
    Friend WithEvents rbb2 As RadioButton
    Friend WithEvents chkDefault As CheckBox
End Class
