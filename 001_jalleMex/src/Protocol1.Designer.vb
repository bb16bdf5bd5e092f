Partial Class Protocol1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cbEnd = New System.Windows.Forms.Button()
        Me.cbClear = New System.Windows.Forms.Button()
        Me.cbPS = New System.Windows.Forms.Button()
        Me.cbPrepareVmrA = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtScf1 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtdeltat = New System.Windows.Forms.TextBox()
        Me.chkNaKRegulation = New System.Windows.Forms.CheckBox()
        Me.chkWriteFile = New System.Windows.Forms.CheckBox()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNP = New System.Windows.Forms.TextBox()
        Me.txtStimulus = New System.Windows.Forms.TextBox()
        Me.txtEndms = New System.Windows.Forms.TextBox()
        Me.txt4th = New System.Windows.Forms.TextBox()
        Me.txt3rd = New System.Windows.Forms.TextBox()
        Me.txtStartms = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt2nd = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtEval = New System.Windows.Forms.TextBox()
        Me.txt1st = New System.Windows.Forms.TextBox()
        Me.txtRgR = New System.Windows.Forms.TextBox()
        Me.txtRgL = New System.Windows.Forms.TextBox()
        Me.txtEvalMax = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtMaxRepeat = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.controlBox4 = New System.Windows.Forms.GroupBox()
        Me.chkICaT = New System.Windows.Forms.CheckBox()
        Me.rVshiftCaL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtNai = New System.Windows.Forms.TextBox()
        Me.chkIbNSC = New System.Windows.Forms.CheckBox()
        Me.txtINCXmag = New System.Windows.Forms.TextBox()
        Me.txtINaKmag = New System.Windows.Forms.TextBox()
        Me.chkINCX = New System.Windows.Forms.CheckBox()
        Me.chkINaK = New System.Windows.Forms.CheckBox()
        Me.chkIst = New System.Windows.Forms.CheckBox()
        Me.chkIKto = New System.Windows.Forms.CheckBox()
        Me.chkIKs = New System.Windows.Forms.CheckBox()
        Me.chkIha = New System.Windows.Forms.CheckBox()
        Me.chkIKur = New System.Windows.Forms.CheckBox()
        Me.chkINa = New System.Windows.Forms.CheckBox()
        Me.chkICaL = New System.Windows.Forms.CheckBox()
        Me.chkIK1 = New System.Windows.Forms.CheckBox()
        Me.chkIKr = New System.Windows.Forms.CheckBox()
        Me.NFusCaLmag = New System.Windows.Forms.TextBox()
        Me.rFusCaL = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtstdtotCai = New System.Windows.Forms.TextBox()
        Me.txtstdNai = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtFusCaLmag = New System.Windows.Forms.TextBox()
        Me.txtVshiftNa = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVshiftCaL = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtKLmag = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.IKr = New System.Windows.Forms.Label()
        Me.txtICaLmag = New System.Windows.Forms.TextBox()
        Me.txtIK1mag = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtIKrmag = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtNaLratio = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBaseVshift = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtExtraVshift = New System.Windows.Forms.TextBox()
        Me.txtICaTmag = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtIKurmag = New System.Windows.Forms.TextBox()
        Me.txtOS = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIKsmag = New System.Windows.Forms.TextBox()
        Me.txtMDP = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rNa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCycleL = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtIKtomag = New System.Windows.Forms.TextBox()
        Me.txtAPD = New System.Windows.Forms.TextBox()
        Me.rKr = New System.Windows.Forms.TextBox()
        Me.txtINamag = New System.Windows.Forms.TextBox()
        Me.txtTotalCai = New System.Windows.Forms.TextBox()
        Me.rK1 = New System.Windows.Forms.TextBox()
        Me.txtcrfNCX = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtcrfNaK = New System.Windows.Forms.TextBox()
        Me.rCaL = New System.Windows.Forms.TextBox()
        Me.txtIbNSCmag = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtKi = New System.Windows.Forms.TextBox()
        Me.rCaT = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.rextraVshift = New System.Windows.Forms.TextBox()
        Me.rst = New System.Windows.Forms.TextBox()
        Me.txtIhamag = New System.Windows.Forms.TextBox()
        Me.rbNSC = New System.Windows.Forms.TextBox()
        Me.NVshiftCaL = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.rKL = New System.Windows.Forms.TextBox()
        Me.NextraVshift = New System.Windows.Forms.TextBox()
        Me.rKto = New System.Windows.Forms.TextBox()
        Me.NVshiftNa = New System.Windows.Forms.TextBox()
        Me.rVshiftNa = New System.Windows.Forms.TextBox()
        Me.txtIstmag = New System.Windows.Forms.TextBox()
        Me.NIhamag = New System.Windows.Forms.TextBox()
        Me.rKs = New System.Windows.Forms.TextBox()
        Me.NICaTmag = New System.Windows.Forms.TextBox()
        Me.rha = New System.Windows.Forms.TextBox()
        Me.NIKurmag = New System.Windows.Forms.TextBox()
        Me.rKur = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NIKsmag = New System.Windows.Forms.TextBox()
        Me.NIKtomag = New System.Windows.Forms.TextBox()
        Me.NIstmag = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NKLmag = New System.Windows.Forms.TextBox()
        Me.NINamag = New System.Windows.Forms.TextBox()
        Me.NIbNSCmag = New System.Windows.Forms.TextBox()
        Me.NIKrmag = New System.Windows.Forms.TextBox()
        Me.NIK1mag = New System.Windows.Forms.TextBox()
        Me.NICaLmag = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.chkVmadaptive = New System.Windows.Forms.CheckBox()
        Me.chkVmreference = New System.Windows.Forms.CheckBox()
        Me.pbInwardI = New System.Windows.Forms.PictureBox()
        Me.txtVmF = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.pbpsVm = New System.Windows.Forms.PictureBox()
        Me.pbOutwardI = New System.Windows.Forms.PictureBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtStp = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtdetectINa = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtPScycle = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtNBPSQS = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtMeanBP2 = New System.Windows.Forms.TextBox()
        Me.txtMeanBP1 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtLogSQS = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtSQS = New System.Windows.Forms.TextBox()
        Me.pbIKrsf = New System.Windows.Forms.PictureBox()
        Me.pbICaLsf = New System.Windows.Forms.PictureBox()
        Me.pbSQS = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtMeanBP5 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.pbIbNSCsfSQS = New System.Windows.Forms.PictureBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtMeanBP4 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtMeanBP3 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.pbIKurisfSQS = New System.Windows.Forms.PictureBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.pbIstsf = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtCellNo = New System.Windows.Forms.TextBox()
        Me.cbPrepareVmrB = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtFinalStp = New System.Windows.Forms.TextBox()
        Me.pbStp = New System.Windows.Forms.PictureBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtR2 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtscf2 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtscf1pc = New System.Windows.Forms.TextBox()
        Me.GroupBox3.SuspendLayout()
        Me.controlBox4.SuspendLayout()
        CType(Me.pbInwardI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpsVm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOutwardI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIKrsf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbICaLsf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSQS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIbNSCsfSQS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIKurisfSQS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIstsf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbEnd
        '
        Me.cbEnd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cbEnd.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnd.ForeColor = System.Drawing.Color.Blue
        Me.cbEnd.Location = New System.Drawing.Point(680, 13)
        Me.cbEnd.Name = "cbEnd"
        Me.cbEnd.Size = New System.Drawing.Size(114, 42)
        Me.cbEnd.TabIndex = 852
        Me.cbEnd.Text = "End"
        Me.cbEnd.UseVisualStyleBackColor = False
        '
        'cbClear
        '
        Me.cbClear.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cbClear.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbClear.ForeColor = System.Drawing.Color.Black
        Me.cbClear.Location = New System.Drawing.Point(5, 12)
        Me.cbClear.Name = "cbClear"
        Me.cbClear.Size = New System.Drawing.Size(86, 42)
        Me.cbClear.TabIndex = 851
        Me.cbClear.Text = "Clear"
        Me.cbClear.UseVisualStyleBackColor = False
        '
        'cbPS
        '
        Me.cbPS.BackColor = System.Drawing.Color.White
        Me.cbPS.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPS.ForeColor = System.Drawing.Color.Blue
        Me.cbPS.Location = New System.Drawing.Point(463, 12)
        Me.cbPS.Name = "cbPS"
        Me.cbPS.Size = New System.Drawing.Size(204, 45)
        Me.cbPS.TabIndex = 850
        Me.cbPS.Text = "PatternSearch"
        Me.cbPS.UseVisualStyleBackColor = False
        Me.cbPS.Visible = False
        '
        'cbPrepareVmrA
        '
        Me.cbPrepareVmrA.BackColor = System.Drawing.Color.White
        Me.cbPrepareVmrA.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPrepareVmrA.ForeColor = System.Drawing.Color.Red
        Me.cbPrepareVmrA.Location = New System.Drawing.Point(103, 10)
        Me.cbPrepareVmrA.Name = "cbPrepareVmrA"
        Me.cbPrepareVmrA.Size = New System.Drawing.Size(166, 45)
        Me.cbPrepareVmrA.TabIndex = 849
        Me.cbPrepareVmrA.Text = "1 PrepareVmr"
        Me.cbPrepareVmrA.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label74)
        Me.GroupBox3.Controls.Add(Me.txtscf2)
        Me.GroupBox3.Controls.Add(Me.txtscf1pc)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.Label64)
        Me.GroupBox3.Controls.Add(Me.Label72)
        Me.GroupBox3.Controls.Add(Me.txtScf1)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.txtdeltat)
        Me.GroupBox3.Controls.Add(Me.chkNaKRegulation)
        Me.GroupBox3.Controls.Add(Me.chkWriteFile)
        Me.GroupBox3.Controls.Add(Me.chkDefault)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtNP)
        Me.GroupBox3.Controls.Add(Me.txtStimulus)
        Me.GroupBox3.Controls.Add(Me.txtEndms)
        Me.GroupBox3.Controls.Add(Me.txt4th)
        Me.GroupBox3.Controls.Add(Me.txt3rd)
        Me.GroupBox3.Controls.Add(Me.txtStartms)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.txt2nd)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txt1st)
        Me.GroupBox3.Controls.Add(Me.txtRgR)
        Me.GroupBox3.Controls.Add(Me.txtRgL)
        Me.GroupBox3.Controls.Add(Me.txtEvalMax)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtMaxRepeat)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 86)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 262)
        Me.GroupBox3.TabIndex = 859
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Simulation"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(253, 232)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(28, 22)
        Me.TextBox2.TabIndex = 922
        Me.TextBox2.Text = "6"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(225, 232)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(28, 22)
        Me.TextBox3.TabIndex = 921
        Me.TextBox3.Text = "5"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(119, 216)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(155, 16)
        Me.Label64.TabIndex = 919
        Me.Label64.Text = "randomized sequence "
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(80, 72)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(84, 14)
        Me.Label72.TabIndex = 920
        Me.Label72.Text = "random scf1"
        '
        'txtScf1
        '
        Me.txtScf1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScf1.Location = New System.Drawing.Point(163, 70)
        Me.txtScf1.Name = "txtScf1"
        Me.txtScf1.Size = New System.Drawing.Size(47, 22)
        Me.txtScf1.TabIndex = 919
        Me.txtScf1.Tag = "0.1"
        Me.txtScf1.Text = "0.2"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(143, 196)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(90, 16)
        Me.Label44.TabIndex = 918
        Me.Label44.Text = "NP(x) now ="
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(1, 218)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(62, 16)
        Me.Label36.TabIndex = 560
        Me.Label36.Text = "dt (ms) "
        '
        'txtdeltat
        '
        Me.txtdeltat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeltat.Location = New System.Drawing.Point(65, 215)
        Me.txtdeltat.Name = "txtdeltat"
        Me.txtdeltat.Size = New System.Drawing.Size(38, 21)
        Me.txtdeltat.TabIndex = 559
        Me.txtdeltat.Tag = "0.1"
        Me.txtdeltat.Text = "0.1"
        '
        'chkNaKRegulation
        '
        Me.chkNaKRegulation.AutoSize = True
        Me.chkNaKRegulation.Checked = True
        Me.chkNaKRegulation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNaKRegulation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNaKRegulation.Location = New System.Drawing.Point(10, 45)
        Me.chkNaKRegulation.Name = "chkNaKRegulation"
        Me.chkNaKRegulation.Size = New System.Drawing.Size(119, 18)
        Me.chkNaKRegulation.TabIndex = 508
        Me.chkNaKRegulation.Text = "NaK regulation"
        Me.chkNaKRegulation.UseVisualStyleBackColor = True
        '
        'chkWriteFile
        '
        Me.chkWriteFile.AutoSize = True
        Me.chkWriteFile.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWriteFile.Location = New System.Drawing.Point(115, 18)
        Me.chkWriteFile.Name = "chkWriteFile"
        Me.chkWriteFile.Size = New System.Drawing.Size(79, 18)
        Me.chkWriteFile.TabIndex = 506
        Me.chkWriteFile.Text = "writeFile"
        Me.chkWriteFile.UseVisualStyleBackColor = True
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Checked = True
        Me.chkDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDefault.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefault.Location = New System.Drawing.Point(7, 18)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(102, 18)
        Me.chkDefault.TabIndex = 505
        Me.chkDefault.Text = "DefaultStart"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(131, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(102, 16)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Stimulus (pA) "
        '
        'txtNP
        '
        Me.txtNP.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNP.ForeColor = System.Drawing.Color.Black
        Me.txtNP.Location = New System.Drawing.Point(234, 193)
        Me.txtNP.Name = "txtNP"
        Me.txtNP.Size = New System.Drawing.Size(30, 23)
        Me.txtNP.TabIndex = 740
        Me.txtNP.Text = "1"
        '
        'txtStimulus
        '
        Me.txtStimulus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStimulus.Location = New System.Drawing.Point(236, 42)
        Me.txtStimulus.Name = "txtStimulus"
        Me.txtStimulus.Size = New System.Drawing.Size(37, 21)
        Me.txtStimulus.TabIndex = 1
        Me.txtStimulus.Text = "0"
        '
        'txtEndms
        '
        Me.txtEndms.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtEndms.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndms.Location = New System.Drawing.Point(213, 127)
        Me.txtEndms.Name = "txtEndms"
        Me.txtEndms.Size = New System.Drawing.Size(57, 26)
        Me.txtEndms.TabIndex = 800
        Me.txtEndms.Text = "7000"
        '
        'txt4th
        '
        Me.txt4th.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4th.Location = New System.Drawing.Point(195, 232)
        Me.txt4th.Name = "txt4th"
        Me.txt4th.Size = New System.Drawing.Size(28, 22)
        Me.txt4th.TabIndex = 847
        Me.txt4th.Text = "4"
        '
        'txt3rd
        '
        Me.txt3rd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt3rd.Location = New System.Drawing.Point(166, 232)
        Me.txt3rd.Name = "txt3rd"
        Me.txt3rd.Size = New System.Drawing.Size(28, 22)
        Me.txt3rd.TabIndex = 737
        Me.txt3rd.Text = "3"
        '
        'txtStartms
        '
        Me.txtStartms.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtStartms.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartms.Location = New System.Drawing.Point(75, 130)
        Me.txtStartms.Name = "txtStartms"
        Me.txtStartms.Size = New System.Drawing.Size(57, 26)
        Me.txtStartms.TabIndex = 797
        Me.txtStartms.Text = "2900"
        '
        'Label52
        '
        Me.Label52.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(5, 135)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 18)
        Me.Label52.TabIndex = 798
        Me.Label52.Text = "Startms"
        '
        'txt2nd
        '
        Me.txt2nd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2nd.Location = New System.Drawing.Point(137, 232)
        Me.txt2nd.Name = "txt2nd"
        Me.txt2nd.Size = New System.Drawing.Size(28, 22)
        Me.txt2nd.TabIndex = 736
        Me.txt2nd.Text = "2"
        '
        'Label16
        '
        Me.Label16.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(145, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 18)
        Me.Label16.TabIndex = 801
        Me.Label16.Text = "Endms"
        '
        'txtEval
        '
        Me.txtEval.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEval.Location = New System.Drawing.Point(1044, 30)
        Me.txtEval.Name = "txtEval"
        Me.txtEval.Size = New System.Drawing.Size(63, 33)
        Me.txtEval.TabIndex = 861
        '
        'txt1st
        '
        Me.txt1st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1st.Location = New System.Drawing.Point(109, 232)
        Me.txt1st.Name = "txt1st"
        Me.txt1st.Size = New System.Drawing.Size(28, 22)
        Me.txt1st.TabIndex = 735
        Me.txt1st.Text = "1"
        '
        'txtRgR
        '
        Me.txtRgR.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRgR.Location = New System.Drawing.Point(234, 158)
        Me.txtRgR.Name = "txtRgR"
        Me.txtRgR.Size = New System.Drawing.Size(43, 23)
        Me.txtRgR.TabIndex = 852
        Me.txtRgR.Text = "790"
        '
        'txtRgL
        '
        Me.txtRgL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRgL.Location = New System.Drawing.Point(172, 158)
        Me.txtRgL.Name = "txtRgL"
        Me.txtRgL.Size = New System.Drawing.Size(43, 23)
        Me.txtRgL.TabIndex = 854
        Me.txtRgL.Text = "50"
        '
        'txtEvalMax
        '
        Me.txtEvalMax.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEvalMax.Location = New System.Drawing.Point(86, 188)
        Me.txtEvalMax.Name = "txtEvalMax"
        Me.txtEvalMax.Size = New System.Drawing.Size(44, 23)
        Me.txtEvalMax.TabIndex = 855
        Me.txtEvalMax.Text = "1000"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(-2, 193)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(82, 16)
        Me.Label50.TabIndex = 856
        Me.Label50.Text = "Eval-Max ="
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(215, 161)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 16)
        Me.Label19.TabIndex = 857
        Me.Label19.Text = "~"
        '
        'txtMaxRepeat
        '
        Me.txtMaxRepeat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxRepeat.Location = New System.Drawing.Point(96, 102)
        Me.txtMaxRepeat.Name = "txtMaxRepeat"
        Me.txtMaxRepeat.Size = New System.Drawing.Size(34, 23)
        Me.txtMaxRepeat.TabIndex = 859
        Me.txtMaxRepeat.Text = "30"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 16)
        Me.Label11.TabIndex = 860
        Me.Label11.Text = "maxRepeat ="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1041, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 675
        Me.Label7.Text = "No sweep"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(45, 161)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 16)
        Me.Label26.TabIndex = 853
        Me.Label26.Text = "SQS time window"
        '
        'controlBox4
        '
        Me.controlBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.controlBox4.Controls.Add(Me.chkICaT)
        Me.controlBox4.Controls.Add(Me.rVshiftCaL)
        Me.controlBox4.Controls.Add(Me.Label2)
        Me.controlBox4.Controls.Add(Me.Label71)
        Me.controlBox4.Controls.Add(Me.Label70)
        Me.controlBox4.Controls.Add(Me.Label56)
        Me.controlBox4.Controls.Add(Me.txtNai)
        Me.controlBox4.Controls.Add(Me.chkIbNSC)
        Me.controlBox4.Controls.Add(Me.txtINCXmag)
        Me.controlBox4.Controls.Add(Me.txtINaKmag)
        Me.controlBox4.Controls.Add(Me.chkINCX)
        Me.controlBox4.Controls.Add(Me.chkINaK)
        Me.controlBox4.Controls.Add(Me.chkIst)
        Me.controlBox4.Controls.Add(Me.chkIKto)
        Me.controlBox4.Controls.Add(Me.chkIKs)
        Me.controlBox4.Controls.Add(Me.chkIha)
        Me.controlBox4.Controls.Add(Me.chkIKur)
        Me.controlBox4.Controls.Add(Me.chkINa)
        Me.controlBox4.Controls.Add(Me.chkICaL)
        Me.controlBox4.Controls.Add(Me.chkIK1)
        Me.controlBox4.Controls.Add(Me.chkIKr)
        Me.controlBox4.Controls.Add(Me.NFusCaLmag)
        Me.controlBox4.Controls.Add(Me.rFusCaL)
        Me.controlBox4.Controls.Add(Me.Label60)
        Me.controlBox4.Controls.Add(Me.txtstdtotCai)
        Me.controlBox4.Controls.Add(Me.txtstdNai)
        Me.controlBox4.Controls.Add(Me.Label59)
        Me.controlBox4.Controls.Add(Me.txtFusCaLmag)
        Me.controlBox4.Controls.Add(Me.txtVshiftNa)
        Me.controlBox4.Controls.Add(Me.Label23)
        Me.controlBox4.Controls.Add(Me.Label3)
        Me.controlBox4.Controls.Add(Me.Label5)
        Me.controlBox4.Controls.Add(Me.txtVshiftCaL)
        Me.controlBox4.Controls.Add(Me.Label43)
        Me.controlBox4.Controls.Add(Me.Label35)
        Me.controlBox4.Controls.Add(Me.txtKLmag)
        Me.controlBox4.Controls.Add(Me.Label25)
        Me.controlBox4.Controls.Add(Me.Label30)
        Me.controlBox4.Controls.Add(Me.IKr)
        Me.controlBox4.Controls.Add(Me.txtICaLmag)
        Me.controlBox4.Controls.Add(Me.txtIK1mag)
        Me.controlBox4.Controls.Add(Me.Label15)
        Me.controlBox4.Controls.Add(Me.txtIKrmag)
        Me.controlBox4.Controls.Add(Me.Label53)
        Me.controlBox4.Controls.Add(Me.txtNaLratio)
        Me.controlBox4.Controls.Add(Me.Label51)
        Me.controlBox4.Controls.Add(Me.Label6)
        Me.controlBox4.Controls.Add(Me.txtBaseVshift)
        Me.controlBox4.Controls.Add(Me.Label48)
        Me.controlBox4.Controls.Add(Me.Label9)
        Me.controlBox4.Controls.Add(Me.txtExtraVshift)
        Me.controlBox4.Controls.Add(Me.txtICaTmag)
        Me.controlBox4.Controls.Add(Me.Label34)
        Me.controlBox4.Controls.Add(Me.txtIKurmag)
        Me.controlBox4.Controls.Add(Me.txtOS)
        Me.controlBox4.Controls.Add(Me.Label10)
        Me.controlBox4.Controls.Add(Me.Label13)
        Me.controlBox4.Controls.Add(Me.Label8)
        Me.controlBox4.Controls.Add(Me.txtIKsmag)
        Me.controlBox4.Controls.Add(Me.txtMDP)
        Me.controlBox4.Controls.Add(Me.Label27)
        Me.controlBox4.Controls.Add(Me.Label14)
        Me.controlBox4.Controls.Add(Me.rNa)
        Me.controlBox4.Controls.Add(Me.Label1)
        Me.controlBox4.Controls.Add(Me.Label18)
        Me.controlBox4.Controls.Add(Me.txtCycleL)
        Me.controlBox4.Controls.Add(Me.Label28)
        Me.controlBox4.Controls.Add(Me.txtIKtomag)
        Me.controlBox4.Controls.Add(Me.txtAPD)
        Me.controlBox4.Controls.Add(Me.rKr)
        Me.controlBox4.Controls.Add(Me.txtINamag)
        Me.controlBox4.Controls.Add(Me.txtTotalCai)
        Me.controlBox4.Controls.Add(Me.rK1)
        Me.controlBox4.Controls.Add(Me.txtcrfNCX)
        Me.controlBox4.Controls.Add(Me.Label22)
        Me.controlBox4.Controls.Add(Me.txtcrfNaK)
        Me.controlBox4.Controls.Add(Me.rCaL)
        Me.controlBox4.Controls.Add(Me.txtIbNSCmag)
        Me.controlBox4.Controls.Add(Me.Label24)
        Me.controlBox4.Controls.Add(Me.txtKi)
        Me.controlBox4.Controls.Add(Me.rCaT)
        Me.controlBox4.Controls.Add(Me.Label29)
        Me.controlBox4.Controls.Add(Me.rextraVshift)
        Me.controlBox4.Controls.Add(Me.rst)
        Me.controlBox4.Controls.Add(Me.txtIhamag)
        Me.controlBox4.Controls.Add(Me.rbNSC)
        Me.controlBox4.Controls.Add(Me.NVshiftCaL)
        Me.controlBox4.Controls.Add(Me.Label47)
        Me.controlBox4.Controls.Add(Me.rKL)
        Me.controlBox4.Controls.Add(Me.NextraVshift)
        Me.controlBox4.Controls.Add(Me.rKto)
        Me.controlBox4.Controls.Add(Me.NVshiftNa)
        Me.controlBox4.Controls.Add(Me.rVshiftNa)
        Me.controlBox4.Controls.Add(Me.txtIstmag)
        Me.controlBox4.Controls.Add(Me.NIhamag)
        Me.controlBox4.Controls.Add(Me.rKs)
        Me.controlBox4.Controls.Add(Me.NICaTmag)
        Me.controlBox4.Controls.Add(Me.rha)
        Me.controlBox4.Controls.Add(Me.NIKurmag)
        Me.controlBox4.Controls.Add(Me.rKur)
        Me.controlBox4.Controls.Add(Me.Label20)
        Me.controlBox4.Controls.Add(Me.NIKsmag)
        Me.controlBox4.Controls.Add(Me.NIKtomag)
        Me.controlBox4.Controls.Add(Me.NIstmag)
        Me.controlBox4.Controls.Add(Me.Label21)
        Me.controlBox4.Controls.Add(Me.NKLmag)
        Me.controlBox4.Controls.Add(Me.NINamag)
        Me.controlBox4.Controls.Add(Me.NIbNSCmag)
        Me.controlBox4.Controls.Add(Me.NIKrmag)
        Me.controlBox4.Controls.Add(Me.NIK1mag)
        Me.controlBox4.Controls.Add(Me.NICaLmag)
        Me.controlBox4.Location = New System.Drawing.Point(7, 348)
        Me.controlBox4.Name = "controlBox4"
        Me.controlBox4.Size = New System.Drawing.Size(285, 709)
        Me.controlBox4.TabIndex = 860
        Me.controlBox4.TabStop = False
        Me.controlBox4.Text = "Measurements"
        '
        'chkICaT
        '
        Me.chkICaT.AutoSize = True
        Me.chkICaT.Checked = True
        Me.chkICaT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkICaT.Location = New System.Drawing.Point(5, 436)
        Me.chkICaT.Name = "chkICaT"
        Me.chkICaT.Size = New System.Drawing.Size(15, 14)
        Me.chkICaT.TabIndex = 980
        Me.chkICaT.UseVisualStyleBackColor = True
        '
        'rVshiftCaL
        '
        Me.rVshiftCaL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVshiftCaL.ForeColor = System.Drawing.Color.Black
        Me.rVshiftCaL.Location = New System.Drawing.Point(138, 206)
        Me.rVshiftCaL.Name = "rVshiftCaL"
        Me.rVshiftCaL.Size = New System.Drawing.Size(63, 23)
        Me.rVshiftCaL.TabIndex = 919
        Me.rVshiftCaL.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 918
        Me.Label2.Text = "plot Ix"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(190, 88)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(91, 16)
        Me.Label71.TabIndex = 917
        Me.Label71.Text = " Ixmag x issf"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(140, 89)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(32, 16)
        Me.Label70.TabIndex = 916
        Me.Label70.Text = "Ixsf"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(68, 88)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(47, 16)
        Me.Label56.TabIndex = 915
        Me.Label56.Text = "Ixmag"
        '
        'txtNai
        '
        Me.txtNai.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNai.Location = New System.Drawing.Point(211, 558)
        Me.txtNai.Name = "txtNai"
        Me.txtNai.Size = New System.Drawing.Size(71, 27)
        Me.txtNai.TabIndex = 914
        Me.txtNai.Text = "1"
        '
        'chkIbNSC
        '
        Me.chkIbNSC.AutoSize = True
        Me.chkIbNSC.Checked = True
        Me.chkIbNSC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIbNSC.Location = New System.Drawing.Point(6, 260)
        Me.chkIbNSC.Name = "chkIbNSC"
        Me.chkIbNSC.Size = New System.Drawing.Size(15, 14)
        Me.chkIbNSC.TabIndex = 913
        Me.chkIbNSC.UseVisualStyleBackColor = True
        '
        'txtINCXmag
        '
        Me.txtINCXmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINCXmag.Location = New System.Drawing.Point(61, 506)
        Me.txtINCXmag.Name = "txtINCXmag"
        Me.txtINCXmag.Size = New System.Drawing.Size(67, 22)
        Me.txtINCXmag.TabIndex = 734
        Me.txtINCXmag.Text = "2"
        '
        'txtINaKmag
        '
        Me.txtINaKmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINaKmag.Location = New System.Drawing.Point(62, 482)
        Me.txtINaKmag.Name = "txtINaKmag"
        Me.txtINaKmag.Size = New System.Drawing.Size(67, 22)
        Me.txtINaKmag.TabIndex = 730
        Me.txtINaKmag.Tag = "28.5634"
        Me.txtINaKmag.Text = "2"
        '
        'chkINCX
        '
        Me.chkINCX.AutoSize = True
        Me.chkINCX.Checked = True
        Me.chkINCX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkINCX.Location = New System.Drawing.Point(6, 511)
        Me.chkINCX.Name = "chkINCX"
        Me.chkINCX.Size = New System.Drawing.Size(15, 14)
        Me.chkINCX.TabIndex = 729
        Me.chkINCX.UseVisualStyleBackColor = True
        '
        'chkINaK
        '
        Me.chkINaK.AutoSize = True
        Me.chkINaK.Checked = True
        Me.chkINaK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkINaK.Location = New System.Drawing.Point(7, 485)
        Me.chkINaK.Name = "chkINaK"
        Me.chkINaK.Size = New System.Drawing.Size(15, 14)
        Me.chkINaK.TabIndex = 728
        Me.chkINaK.UseVisualStyleBackColor = True
        '
        'chkIst
        '
        Me.chkIst.AutoSize = True
        Me.chkIst.Checked = True
        Me.chkIst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIst.Location = New System.Drawing.Point(6, 463)
        Me.chkIst.Name = "chkIst"
        Me.chkIst.Size = New System.Drawing.Size(15, 14)
        Me.chkIst.TabIndex = 727
        Me.chkIst.UseVisualStyleBackColor = True
        '
        'chkIKto
        '
        Me.chkIKto.AutoSize = True
        Me.chkIKto.Checked = True
        Me.chkIKto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIKto.Location = New System.Drawing.Point(7, 338)
        Me.chkIKto.Name = "chkIKto"
        Me.chkIKto.Size = New System.Drawing.Size(15, 14)
        Me.chkIKto.TabIndex = 726
        Me.chkIKto.UseVisualStyleBackColor = True
        '
        'chkIKs
        '
        Me.chkIKs.AutoSize = True
        Me.chkIKs.Checked = True
        Me.chkIKs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIKs.Location = New System.Drawing.Point(8, 311)
        Me.chkIKs.Name = "chkIKs"
        Me.chkIKs.Size = New System.Drawing.Size(15, 14)
        Me.chkIKs.TabIndex = 678
        Me.chkIKs.UseVisualStyleBackColor = True
        '
        'chkIha
        '
        Me.chkIha.AutoSize = True
        Me.chkIha.Checked = True
        Me.chkIha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIha.Location = New System.Drawing.Point(8, 287)
        Me.chkIha.Name = "chkIha"
        Me.chkIha.Size = New System.Drawing.Size(15, 14)
        Me.chkIha.TabIndex = 678
        Me.chkIha.UseVisualStyleBackColor = True
        '
        'chkIKur
        '
        Me.chkIKur.AutoSize = True
        Me.chkIKur.Checked = True
        Me.chkIKur.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIKur.Location = New System.Drawing.Point(10, 362)
        Me.chkIKur.Name = "chkIKur"
        Me.chkIKur.Size = New System.Drawing.Size(15, 14)
        Me.chkIKur.TabIndex = 725
        Me.chkIKur.UseVisualStyleBackColor = True
        '
        'chkINa
        '
        Me.chkINa.AutoSize = True
        Me.chkINa.Checked = True
        Me.chkINa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkINa.Location = New System.Drawing.Point(8, 389)
        Me.chkINa.Name = "chkINa"
        Me.chkINa.Size = New System.Drawing.Size(15, 14)
        Me.chkINa.TabIndex = 724
        Me.chkINa.UseVisualStyleBackColor = True
        '
        'chkICaL
        '
        Me.chkICaL.AutoSize = True
        Me.chkICaL.Checked = True
        Me.chkICaL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkICaL.Location = New System.Drawing.Point(10, 159)
        Me.chkICaL.Name = "chkICaL"
        Me.chkICaL.Size = New System.Drawing.Size(15, 14)
        Me.chkICaL.TabIndex = 677
        Me.chkICaL.UseVisualStyleBackColor = True
        '
        'chkIK1
        '
        Me.chkIK1.AutoSize = True
        Me.chkIK1.Checked = True
        Me.chkIK1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIK1.Location = New System.Drawing.Point(11, 136)
        Me.chkIK1.Name = "chkIK1"
        Me.chkIK1.Size = New System.Drawing.Size(15, 14)
        Me.chkIK1.TabIndex = 676
        Me.chkIK1.UseVisualStyleBackColor = True
        '
        'chkIKr
        '
        Me.chkIKr.AutoSize = True
        Me.chkIKr.Checked = True
        Me.chkIKr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIKr.Location = New System.Drawing.Point(11, 114)
        Me.chkIKr.Name = "chkIKr"
        Me.chkIKr.Size = New System.Drawing.Size(15, 14)
        Me.chkIKr.TabIndex = 676
        Me.chkIKr.UseVisualStyleBackColor = True
        '
        'NFusCaLmag
        '
        Me.NFusCaLmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NFusCaLmag.ForeColor = System.Drawing.Color.Black
        Me.NFusCaLmag.Location = New System.Drawing.Point(206, 232)
        Me.NFusCaLmag.Name = "NFusCaLmag"
        Me.NFusCaLmag.Size = New System.Drawing.Size(63, 23)
        Me.NFusCaLmag.TabIndex = 723
        Me.NFusCaLmag.Text = "0"
        '
        'rFusCaL
        '
        Me.rFusCaL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rFusCaL.ForeColor = System.Drawing.Color.Black
        Me.rFusCaL.Location = New System.Drawing.Point(138, 232)
        Me.rFusCaL.Name = "rFusCaL"
        Me.rFusCaL.Size = New System.Drawing.Size(63, 23)
        Me.rFusCaL.TabIndex = 722
        Me.rFusCaL.Text = "1"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(17, 618)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(54, 16)
        Me.Label60.TabIndex = 721
        Me.Label60.Text = "stdCai "
        '
        'txtstdtotCai
        '
        Me.txtstdtotCai.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdtotCai.Location = New System.Drawing.Point(80, 615)
        Me.txtstdtotCai.Name = "txtstdtotCai"
        Me.txtstdtotCai.Size = New System.Drawing.Size(58, 23)
        Me.txtstdtotCai.TabIndex = 720
        Me.txtstdtotCai.Text = "79"
        '
        'txtstdNai
        '
        Me.txtstdNai.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdNai.Location = New System.Drawing.Point(76, 561)
        Me.txtstdNai.Name = "txtstdNai"
        Me.txtstdNai.Size = New System.Drawing.Size(60, 22)
        Me.txtstdNai.TabIndex = 719
        Me.txtstdNai.Text = "6.1"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(19, 565)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(47, 14)
        Me.Label59.TabIndex = 718
        Me.Label59.Text = "stdNai"
        '
        'txtFusCaLmag
        '
        Me.txtFusCaLmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFusCaLmag.Location = New System.Drawing.Point(67, 231)
        Me.txtFusCaLmag.Name = "txtFusCaLmag"
        Me.txtFusCaLmag.Size = New System.Drawing.Size(66, 23)
        Me.txtFusCaLmag.TabIndex = 716
        Me.txtFusCaLmag.Text = "1"
        '
        'txtVshiftNa
        '
        Me.txtVshiftNa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVshiftNa.Location = New System.Drawing.Point(63, 411)
        Me.txtVshiftNa.Name = "txtVshiftNa"
        Me.txtVshiftNa.Size = New System.Drawing.Size(67, 23)
        Me.txtVshiftNa.TabIndex = 714
        Me.txtVshiftNa.Text = "5.4"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(20, 508)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 16)
        Me.Label23.TabIndex = 713
        Me.Label23.Text = "INCX"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 234)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 715
        Me.Label3.Text = "FusCaL "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 16)
        Me.Label5.TabIndex = 708
        Me.Label5.Text = "VshiftCa"
        '
        'txtVshiftCaL
        '
        Me.txtVshiftCaL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVshiftCaL.Location = New System.Drawing.Point(66, 206)
        Me.txtVshiftCaL.Name = "txtVshiftCaL"
        Me.txtVshiftCaL.Size = New System.Drawing.Size(67, 23)
        Me.txtVshiftCaL.TabIndex = 707
        Me.txtVshiftCaL.Text = "-2.2"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(22, 484)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 16)
        Me.Label43.TabIndex = 711
        Me.Label43.Text = "INaK"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(27, 184)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(23, 16)
        Me.Label35.TabIndex = 696
        Me.Label35.Text = "KL"
        '
        'txtKLmag
        '
        Me.txtKLmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKLmag.Location = New System.Drawing.Point(66, 181)
        Me.txtKLmag.Name = "txtKLmag"
        Me.txtKLmag.Size = New System.Drawing.Size(66, 23)
        Me.txtKLmag.TabIndex = 694
        Me.txtKLmag.Tag = "1.8"
        Me.txtKLmag.Text = "0.52"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(27, 159)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 16)
        Me.Label25.TabIndex = 689
        Me.Label25.Text = "ICaL"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(27, 134)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 16)
        Me.Label30.TabIndex = 688
        Me.Label30.Text = "IK1"
        '
        'IKr
        '
        Me.IKr.AutoSize = True
        Me.IKr.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IKr.Location = New System.Drawing.Point(27, 111)
        Me.IKr.Name = "IKr"
        Me.IKr.Size = New System.Drawing.Size(26, 16)
        Me.IKr.TabIndex = 687
        Me.IKr.Text = "IKr"
        '
        'txtICaLmag
        '
        Me.txtICaLmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICaLmag.Location = New System.Drawing.Point(66, 156)
        Me.txtICaLmag.Name = "txtICaLmag"
        Me.txtICaLmag.Size = New System.Drawing.Size(66, 23)
        Me.txtICaLmag.TabIndex = 686
        Me.txtICaLmag.Tag = "0.6809"
        Me.txtICaLmag.Text = "1.55"
        '
        'txtIK1mag
        '
        Me.txtIK1mag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIK1mag.Location = New System.Drawing.Point(66, 131)
        Me.txtIK1mag.Name = "txtIK1mag"
        Me.txtIK1mag.Size = New System.Drawing.Size(66, 23)
        Me.txtIK1mag.TabIndex = 685
        Me.txtIK1mag.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 413)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 14)
        Me.Label15.TabIndex = 709
        Me.Label15.Text = "VshitNa"
        '
        'txtIKrmag
        '
        Me.txtIKrmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIKrmag.Location = New System.Drawing.Point(66, 108)
        Me.txtIKrmag.Name = "txtIKrmag"
        Me.txtIKrmag.Size = New System.Drawing.Size(66, 23)
        Me.txtIKrmag.TabIndex = 684
        Me.txtIKrmag.Text = "2.11"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(8, 65)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(67, 16)
        Me.Label53.TabIndex = 681
        Me.Label53.Text = "NaL ratio"
        '
        'txtNaLratio
        '
        Me.txtNaLratio.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNaLratio.Location = New System.Drawing.Point(88, 61)
        Me.txtNaLratio.Name = "txtNaLratio"
        Me.txtNaLratio.Size = New System.Drawing.Size(49, 23)
        Me.txtNaLratio.TabIndex = 680
        Me.txtNaLratio.Text = "0.04"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(7, 39)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(80, 16)
        Me.Label51.TabIndex = 679
        Me.Label51.Text = "extraVshift"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 436)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 14)
        Me.Label6.TabIndex = 706
        Me.Label6.Text = "ICaT"
        '
        'txtBaseVshift
        '
        Me.txtBaseVshift.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseVshift.Location = New System.Drawing.Point(88, 15)
        Me.txtBaseVshift.Name = "txtBaseVshift"
        Me.txtBaseVshift.Size = New System.Drawing.Size(49, 22)
        Me.txtBaseVshift.TabIndex = 678
        Me.txtBaseVshift.Text = "-3"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(10, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(77, 16)
        Me.Label48.TabIndex = 677
        Me.Label48.Text = "baseVshift"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(26, 361)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 14)
        Me.Label9.TabIndex = 699
        Me.Label9.Text = "IKur"
        '
        'txtExtraVshift
        '
        Me.txtExtraVshift.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtraVshift.Location = New System.Drawing.Point(88, 37)
        Me.txtExtraVshift.Name = "txtExtraVshift"
        Me.txtExtraVshift.Size = New System.Drawing.Size(49, 22)
        Me.txtExtraVshift.TabIndex = 676
        Me.txtExtraVshift.Tag = ""
        Me.txtExtraVshift.Text = "-6.5"
        '
        'txtICaTmag
        '
        Me.txtICaTmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICaTmag.Location = New System.Drawing.Point(63, 433)
        Me.txtICaTmag.Name = "txtICaTmag"
        Me.txtICaTmag.Size = New System.Drawing.Size(67, 22)
        Me.txtICaTmag.TabIndex = 705
        Me.txtICaTmag.Text = "0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 681)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(61, 16)
        Me.Label34.TabIndex = 672
        Me.Label34.Text = "MDP mV"
        '
        'txtIKurmag
        '
        Me.txtIKurmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIKurmag.Location = New System.Drawing.Point(63, 358)
        Me.txtIKurmag.Name = "txtIKurmag"
        Me.txtIKurmag.Size = New System.Drawing.Size(67, 22)
        Me.txtIKurmag.TabIndex = 698
        Me.txtIKurmag.Tag = "28.5634"
        Me.txtIKurmag.Text = "18"
        '
        'txtOS
        '
        Me.txtOS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOS.Location = New System.Drawing.Point(210, 651)
        Me.txtOS.Name = "txtOS"
        Me.txtOS.Size = New System.Drawing.Size(56, 23)
        Me.txtOS.TabIndex = 671
        Me.txtOS.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(147, 654)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 16)
        Me.Label10.TabIndex = 670
        Me.Label10.Text = "OS mV"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 309)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 16)
        Me.Label13.TabIndex = 700
        Me.Label13.Text = "IKs"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(149, 679)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 16)
        Me.Label8.TabIndex = 669
        Me.Label8.Text = "APD ms"
        '
        'txtIKsmag
        '
        Me.txtIKsmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIKsmag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(5, Byte), Integer))
        Me.txtIKsmag.Location = New System.Drawing.Point(65, 306)
        Me.txtIKsmag.Name = "txtIKsmag"
        Me.txtIKsmag.Size = New System.Drawing.Size(66, 23)
        Me.txtIKsmag.TabIndex = 697
        Me.txtIKsmag.Text = "0.5"
        '
        'txtMDP
        '
        Me.txtMDP.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMDP.Location = New System.Drawing.Point(87, 676)
        Me.txtMDP.Name = "txtMDP"
        Me.txtMDP.Size = New System.Drawing.Size(56, 23)
        Me.txtMDP.TabIndex = 673
        Me.txtMDP.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(10, 592)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(117, 16)
        Me.Label27.TabIndex = 664
        Me.Label27.Text = "correction f NCX"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(27, 389)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 14)
        Me.Label14.TabIndex = 704
        Me.Label14.Text = "INa"
        '
        'rNa
        '
        Me.rNa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rNa.ForeColor = System.Drawing.Color.Black
        Me.rNa.Location = New System.Drawing.Point(140, 386)
        Me.rNa.Name = "rNa"
        Me.rNa.Size = New System.Drawing.Size(63, 23)
        Me.rNa.TabIndex = 3
        Me.rNa.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 654)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 557
        Me.Label1.Text = "cycle L ms"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(25, 338)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 16)
        Me.Label18.TabIndex = 702
        Me.Label18.Text = "IKto"
        '
        'txtCycleL
        '
        Me.txtCycleL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCycleL.Location = New System.Drawing.Point(87, 651)
        Me.txtCycleL.Name = "txtCycleL"
        Me.txtCycleL.Size = New System.Drawing.Size(56, 23)
        Me.txtCycleL.TabIndex = 668
        Me.txtCycleL.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(137, 618)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 16)
        Me.Label28.TabIndex = 666
        Me.Label28.Text = "total Cai "
        '
        'txtIKtomag
        '
        Me.txtIKtomag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIKtomag.Location = New System.Drawing.Point(62, 331)
        Me.txtIKtomag.Name = "txtIKtomag"
        Me.txtIKtomag.Size = New System.Drawing.Size(68, 23)
        Me.txtIKtomag.TabIndex = 701
        Me.txtIKtomag.Text = "0"
        '
        'txtAPD
        '
        Me.txtAPD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPD.Location = New System.Drawing.Point(207, 676)
        Me.txtAPD.Name = "txtAPD"
        Me.txtAPD.Size = New System.Drawing.Size(56, 23)
        Me.txtAPD.TabIndex = 670
        Me.txtAPD.Text = "0"
        '
        'rKr
        '
        Me.rKr.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rKr.ForeColor = System.Drawing.Color.Red
        Me.rKr.Location = New System.Drawing.Point(139, 108)
        Me.rKr.Name = "rKr"
        Me.rKr.Size = New System.Drawing.Size(63, 23)
        Me.rKr.TabIndex = 14
        Me.rKr.Text = "0.99099"
        '
        'txtINamag
        '
        Me.txtINamag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINamag.Location = New System.Drawing.Point(63, 386)
        Me.txtINamag.Name = "txtINamag"
        Me.txtINamag.Size = New System.Drawing.Size(67, 22)
        Me.txtINamag.TabIndex = 703
        Me.txtINamag.Text = "0"
        '
        'txtTotalCai
        '
        Me.txtTotalCai.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCai.Location = New System.Drawing.Point(211, 613)
        Me.txtTotalCai.Name = "txtTotalCai"
        Me.txtTotalCai.Size = New System.Drawing.Size(71, 27)
        Me.txtTotalCai.TabIndex = 665
        Me.txtTotalCai.Text = "1"
        '
        'rK1
        '
        Me.rK1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rK1.ForeColor = System.Drawing.Color.Black
        Me.rK1.Location = New System.Drawing.Point(139, 129)
        Me.rK1.Name = "rK1"
        Me.rK1.Size = New System.Drawing.Size(63, 23)
        Me.rK1.TabIndex = 15
        Me.rK1.Text = "1"
        '
        'txtcrfNCX
        '
        Me.txtcrfNCX.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcrfNCX.Location = New System.Drawing.Point(141, 589)
        Me.txtcrfNCX.Name = "txtcrfNCX"
        Me.txtcrfNCX.Size = New System.Drawing.Size(59, 23)
        Me.txtcrfNCX.TabIndex = 663
        Me.txtcrfNCX.Text = "1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(18, 258)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 16)
        Me.Label22.TabIndex = 695
        Me.Label22.Text = "IbNSC"
        '
        'txtcrfNaK
        '
        Me.txtcrfNaK.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcrfNaK.Location = New System.Drawing.Point(141, 534)
        Me.txtcrfNaK.Name = "txtcrfNaK"
        Me.txtcrfNaK.Size = New System.Drawing.Size(62, 23)
        Me.txtcrfNaK.TabIndex = 542
        Me.txtcrfNaK.Text = "1.1279"
        '
        'rCaL
        '
        Me.rCaL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rCaL.ForeColor = System.Drawing.Color.Red
        Me.rCaL.Location = New System.Drawing.Point(139, 154)
        Me.rCaL.Name = "rCaL"
        Me.rCaL.Size = New System.Drawing.Size(63, 23)
        Me.rCaL.TabIndex = 16
        Me.rCaL.Text = "0.93777"
        '
        'txtIbNSCmag
        '
        Me.txtIbNSCmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIbNSCmag.ForeColor = System.Drawing.Color.Black
        Me.txtIbNSCmag.Location = New System.Drawing.Point(66, 255)
        Me.txtIbNSCmag.Name = "txtIbNSCmag"
        Me.txtIbNSCmag.Size = New System.Drawing.Size(66, 23)
        Me.txtIbNSCmag.TabIndex = 693
        Me.txtIbNSCmag.Text = "21.6694"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(26, 461)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 14)
        Me.Label24.TabIndex = 692
        Me.Label24.Text = "Ist"
        '
        'txtKi
        '
        Me.txtKi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKi.Location = New System.Drawing.Point(202, 503)
        Me.txtKi.Name = "txtKi"
        Me.txtKi.Size = New System.Drawing.Size(60, 22)
        Me.txtKi.TabIndex = 521
        Me.txtKi.Text = "0"
        '
        'rCaT
        '
        Me.rCaT.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rCaT.Location = New System.Drawing.Point(138, 434)
        Me.rCaT.Name = "rCaT"
        Me.rCaT.Size = New System.Drawing.Size(64, 22)
        Me.rCaT.TabIndex = 519
        Me.rCaT.Text = "1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(30, 285)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 16)
        Me.Label29.TabIndex = 691
        Me.Label29.Text = "Iha"
        '
        'rextraVshift
        '
        Me.rextraVshift.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rextraVshift.ForeColor = System.Drawing.Color.Black
        Me.rextraVshift.Location = New System.Drawing.Point(139, 37)
        Me.rextraVshift.Name = "rextraVshift"
        Me.rextraVshift.Size = New System.Drawing.Size(62, 22)
        Me.rextraVshift.TabIndex = 548
        Me.rextraVshift.Text = "1"
        '
        'rst
        '
        Me.rst.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rst.ForeColor = System.Drawing.Color.Black
        Me.rst.Location = New System.Drawing.Point(138, 458)
        Me.rst.Name = "rst"
        Me.rst.Size = New System.Drawing.Size(64, 22)
        Me.rst.TabIndex = 4
        Me.rst.Text = "0.50188"
        '
        'txtIhamag
        '
        Me.txtIhamag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIhamag.Location = New System.Drawing.Point(65, 281)
        Me.txtIhamag.Name = "txtIhamag"
        Me.txtIhamag.Size = New System.Drawing.Size(66, 23)
        Me.txtIhamag.TabIndex = 690
        Me.txtIhamag.Text = "1.4605"
        '
        'rbNSC
        '
        Me.rbNSC.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNSC.ForeColor = System.Drawing.Color.Red
        Me.rbNSC.Location = New System.Drawing.Point(139, 254)
        Me.rbNSC.Name = "rbNSC"
        Me.rbNSC.Size = New System.Drawing.Size(63, 23)
        Me.rbNSC.TabIndex = 490
        Me.rbNSC.Text = "0.90613"
        '
        'NVshiftCaL
        '
        Me.NVshiftCaL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NVshiftCaL.ForeColor = System.Drawing.Color.Black
        Me.NVshiftCaL.Location = New System.Drawing.Point(206, 206)
        Me.NVshiftCaL.Name = "NVshiftCaL"
        Me.NVshiftCaL.Size = New System.Drawing.Size(63, 23)
        Me.NVshiftCaL.TabIndex = 661
        Me.NVshiftCaL.Text = "0"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(12, 537)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(115, 16)
        Me.Label47.TabIndex = 543
        Me.Label47.Text = "correction f NaK"
        '
        'rKL
        '
        Me.rKL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rKL.ForeColor = System.Drawing.Color.Black
        Me.rKL.Location = New System.Drawing.Point(139, 179)
        Me.rKL.Name = "rKL"
        Me.rKL.Size = New System.Drawing.Size(63, 23)
        Me.rKL.TabIndex = 496
        Me.rKL.Text = "1"
        '
        'NextraVshift
        '
        Me.NextraVshift.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextraVshift.ForeColor = System.Drawing.Color.Black
        Me.NextraVshift.Location = New System.Drawing.Point(206, 36)
        Me.NextraVshift.Name = "NextraVshift"
        Me.NextraVshift.Size = New System.Drawing.Size(62, 22)
        Me.NextraVshift.TabIndex = 660
        Me.NextraVshift.Text = "1"
        '
        'rKto
        '
        Me.rKto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rKto.ForeColor = System.Drawing.Color.Black
        Me.rKto.Location = New System.Drawing.Point(140, 332)
        Me.rKto.Name = "rKto"
        Me.rKto.Size = New System.Drawing.Size(63, 23)
        Me.rKto.TabIndex = 508
        Me.rKto.Text = "1"
        '
        'NVshiftNa
        '
        Me.NVshiftNa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NVshiftNa.ForeColor = System.Drawing.Color.Black
        Me.NVshiftNa.Location = New System.Drawing.Point(206, 409)
        Me.NVshiftNa.Name = "NVshiftNa"
        Me.NVshiftNa.Size = New System.Drawing.Size(63, 23)
        Me.NVshiftNa.TabIndex = 662
        Me.NVshiftNa.Text = "0"
        '
        'rVshiftNa
        '
        Me.rVshiftNa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVshiftNa.ForeColor = System.Drawing.Color.Black
        Me.rVshiftNa.Location = New System.Drawing.Point(139, 409)
        Me.rVshiftNa.Name = "rVshiftNa"
        Me.rVshiftNa.Size = New System.Drawing.Size(63, 23)
        Me.rVshiftNa.TabIndex = 596
        Me.rVshiftNa.Text = "1"
        '
        'txtIstmag
        '
        Me.txtIstmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIstmag.Location = New System.Drawing.Point(63, 458)
        Me.txtIstmag.Name = "txtIstmag"
        Me.txtIstmag.Size = New System.Drawing.Size(67, 22)
        Me.txtIstmag.TabIndex = 683
        Me.txtIstmag.Text = "0.31"
        '
        'NIhamag
        '
        Me.NIhamag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIhamag.ForeColor = System.Drawing.Color.Black
        Me.NIhamag.Location = New System.Drawing.Point(205, 282)
        Me.NIhamag.Name = "NIhamag"
        Me.NIhamag.Size = New System.Drawing.Size(63, 23)
        Me.NIhamag.TabIndex = 659
        Me.NIhamag.Text = "0"
        '
        'rKs
        '
        Me.rKs.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rKs.ForeColor = System.Drawing.Color.Black
        Me.rKs.Location = New System.Drawing.Point(139, 307)
        Me.rKs.Name = "rKs"
        Me.rKs.Size = New System.Drawing.Size(63, 23)
        Me.rKs.TabIndex = 506
        Me.rKs.Text = "1"
        '
        'NICaTmag
        '
        Me.NICaTmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NICaTmag.Location = New System.Drawing.Point(206, 433)
        Me.NICaTmag.Name = "NICaTmag"
        Me.NICaTmag.Size = New System.Drawing.Size(64, 22)
        Me.NICaTmag.TabIndex = 658
        Me.NICaTmag.Text = "0"
        '
        'rha
        '
        Me.rha.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rha.ForeColor = System.Drawing.Color.Black
        Me.rha.Location = New System.Drawing.Point(138, 282)
        Me.rha.Name = "rha"
        Me.rha.Size = New System.Drawing.Size(63, 23)
        Me.rha.TabIndex = 545
        Me.rha.Text = "1"
        '
        'NIKurmag
        '
        Me.NIKurmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIKurmag.ForeColor = System.Drawing.Color.Black
        Me.NIKurmag.Location = New System.Drawing.Point(206, 358)
        Me.NIKurmag.Name = "NIKurmag"
        Me.NIKurmag.Size = New System.Drawing.Size(64, 22)
        Me.NIKurmag.TabIndex = 655
        Me.NIKurmag.Text = "0"
        '
        'rKur
        '
        Me.rKur.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rKur.ForeColor = System.Drawing.Color.Black
        Me.rKur.Location = New System.Drawing.Point(139, 358)
        Me.rKur.Name = "rKur"
        Me.rKur.Size = New System.Drawing.Size(64, 22)
        Me.rKur.TabIndex = 506
        Me.rKur.Text = "0.97132"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(143, 506)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 14)
        Me.Label20.TabIndex = 522
        Me.Label20.Text = "Ki (mM)"
        '
        'NIKsmag
        '
        Me.NIKsmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIKsmag.ForeColor = System.Drawing.Color.Black
        Me.NIKsmag.Location = New System.Drawing.Point(206, 307)
        Me.NIKsmag.Name = "NIKsmag"
        Me.NIKsmag.Size = New System.Drawing.Size(63, 23)
        Me.NIKsmag.TabIndex = 656
        Me.NIKsmag.Text = "0"
        '
        'NIKtomag
        '
        Me.NIKtomag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIKtomag.ForeColor = System.Drawing.Color.Black
        Me.NIKtomag.Location = New System.Drawing.Point(207, 332)
        Me.NIKtomag.Name = "NIKtomag"
        Me.NIKtomag.Size = New System.Drawing.Size(63, 23)
        Me.NIKtomag.TabIndex = 657
        Me.NIKtomag.Text = "0"
        '
        'NIstmag
        '
        Me.NIstmag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIstmag.ForeColor = System.Drawing.Color.Black
        Me.NIstmag.Location = New System.Drawing.Point(206, 458)
        Me.NIstmag.Name = "NIstmag"
        Me.NIstmag.Size = New System.Drawing.Size(64, 22)
        Me.NIstmag.TabIndex = 649
        Me.NIstmag.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(142, 561)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 14)
        Me.Label21.TabIndex = 521
        Me.Label21.Text = "Nai (mM)"
        '
        'NKLmag
        '
        Me.NKLmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NKLmag.ForeColor = System.Drawing.Color.Black
        Me.NKLmag.Location = New System.Drawing.Point(206, 179)
        Me.NKLmag.Name = "NKLmag"
        Me.NKLmag.Size = New System.Drawing.Size(63, 23)
        Me.NKLmag.TabIndex = 654
        Me.NKLmag.Text = "0"
        '
        'NINamag
        '
        Me.NINamag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NINamag.ForeColor = System.Drawing.Color.Black
        Me.NINamag.Location = New System.Drawing.Point(207, 386)
        Me.NINamag.Name = "NINamag"
        Me.NINamag.Size = New System.Drawing.Size(63, 23)
        Me.NINamag.TabIndex = 648
        Me.NINamag.Text = "0"
        '
        'NIbNSCmag
        '
        Me.NIbNSCmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIbNSCmag.ForeColor = System.Drawing.Color.Red
        Me.NIbNSCmag.Location = New System.Drawing.Point(206, 254)
        Me.NIbNSCmag.Name = "NIbNSCmag"
        Me.NIbNSCmag.Size = New System.Drawing.Size(63, 23)
        Me.NIbNSCmag.TabIndex = 653
        Me.NIbNSCmag.Text = "0"
        '
        'NIKrmag
        '
        Me.NIKrmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIKrmag.ForeColor = System.Drawing.Color.Red
        Me.NIKrmag.Location = New System.Drawing.Point(206, 107)
        Me.NIKrmag.Name = "NIKrmag"
        Me.NIKrmag.Size = New System.Drawing.Size(63, 23)
        Me.NIKrmag.TabIndex = 650
        Me.NIKrmag.Text = "0"
        '
        'NIK1mag
        '
        Me.NIK1mag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NIK1mag.ForeColor = System.Drawing.Color.Black
        Me.NIK1mag.Location = New System.Drawing.Point(206, 128)
        Me.NIK1mag.Name = "NIK1mag"
        Me.NIK1mag.Size = New System.Drawing.Size(63, 23)
        Me.NIK1mag.TabIndex = 651
        Me.NIK1mag.Text = "0"
        '
        'NICaLmag
        '
        Me.NICaLmag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NICaLmag.ForeColor = System.Drawing.Color.Red
        Me.NICaLmag.Location = New System.Drawing.Point(206, 153)
        Me.NICaLmag.Name = "NICaLmag"
        Me.NICaLmag.Size = New System.Drawing.Size(63, 23)
        Me.NICaLmag.TabIndex = 652
        Me.NICaLmag.Text = "0"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.White
        Me.Label55.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(289, 587)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(39, 38)
        Me.Label55.TabIndex = 932
        Me.Label55.Text = "B"
        '
        'chkVmadaptive
        '
        Me.chkVmadaptive.AutoSize = True
        Me.chkVmadaptive.BackColor = System.Drawing.Color.White
        Me.chkVmadaptive.Checked = True
        Me.chkVmadaptive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVmadaptive.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVmadaptive.ForeColor = System.Drawing.Color.Black
        Me.chkVmadaptive.Location = New System.Drawing.Point(645, 70)
        Me.chkVmadaptive.Name = "chkVmadaptive"
        Me.chkVmadaptive.Size = New System.Drawing.Size(104, 18)
        Me.chkVmadaptive.TabIndex = 925
        Me.chkVmadaptive.Text = "Vm adaptive"
        Me.chkVmadaptive.UseVisualStyleBackColor = False
        '
        'chkVmreference
        '
        Me.chkVmreference.AutoSize = True
        Me.chkVmreference.BackColor = System.Drawing.Color.White
        Me.chkVmreference.Checked = True
        Me.chkVmreference.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVmreference.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVmreference.ForeColor = System.Drawing.Color.Red
        Me.chkVmreference.Location = New System.Drawing.Point(530, 71)
        Me.chkVmreference.Name = "chkVmreference"
        Me.chkVmreference.Size = New System.Drawing.Size(109, 18)
        Me.chkVmreference.TabIndex = 924
        Me.chkVmreference.Text = "Vm reference"
        Me.chkVmreference.UseVisualStyleBackColor = False
        '
        'pbInwardI
        '
        Me.pbInwardI.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbInwardI.Location = New System.Drawing.Point(289, 798)
        Me.pbInwardI.Name = "pbInwardI"
        Me.pbInwardI.Size = New System.Drawing.Size(482, 300)
        Me.pbInwardI.TabIndex = 931
        Me.pbInwardI.TabStop = False
        '
        'txtVmF
        '
        Me.txtVmF.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmF.Location = New System.Drawing.Point(340, 72)
        Me.txtVmF.Name = "txtVmF"
        Me.txtVmF.Size = New System.Drawing.Size(127, 33)
        Me.txtVmF.TabIndex = 929
        Me.txtVmF.Text = "-"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(295, 73)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(39, 38)
        Me.Label40.TabIndex = 928
        Me.Label40.Text = "A"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(682, 562)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(50, 18)
        Me.Label38.TabIndex = 927
        Me.Label38.Text = "msec"
        '
        'pbpsVm
        '
        Me.pbpsVm.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbpsVm.Location = New System.Drawing.Point(289, 71)
        Me.pbpsVm.Name = "pbpsVm"
        Me.pbpsVm.Size = New System.Drawing.Size(482, 525)
        Me.pbpsVm.TabIndex = 926
        Me.pbpsVm.TabStop = False
        '
        'pbOutwardI
        '
        Me.pbOutwardI.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbOutwardI.Location = New System.Drawing.Point(289, 579)
        Me.pbOutwardI.Name = "pbOutwardI"
        Me.pbOutwardI.Size = New System.Drawing.Size(482, 243)
        Me.pbOutwardI.TabIndex = 930
        Me.pbOutwardI.TabStop = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.White
        Me.Label66.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(1466, 69)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(35, 38)
        Me.Label66.TabIndex = 955
        Me.Label66.Text = "F"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(1295, 43)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(79, 16)
        Me.Label37.TabIndex = 954
        Me.Label37.Text = "Stp (PS) ="
        '
        'txtStp
        '
        Me.txtStp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStp.Location = New System.Drawing.Point(1380, 40)
        Me.txtStp.Name = "txtStp"
        Me.txtStp.Size = New System.Drawing.Size(77, 23)
        Me.txtStp.TabIndex = 953
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.White
        Me.Label69.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(1282, 14)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(92, 16)
        Me.Label69.TabIndex = 952
        Me.Label69.Text = "removed N ="
        '
        'txtdetectINa
        '
        Me.txtdetectINa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdetectINa.Location = New System.Drawing.Point(1380, 11)
        Me.txtdetectINa.Name = "txtdetectINa"
        Me.txtdetectINa.Size = New System.Drawing.Size(60, 23)
        Me.txtdetectINa.TabIndex = 951
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(1479, 43)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(77, 16)
        Me.Label65.TabIndex = 949
        Me.Label65.Text = "N_PScycle"
        '
        'txtPScycle
        '
        Me.txtPScycle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPScycle.Location = New System.Drawing.Point(1557, 37)
        Me.txtPScycle.Name = "txtPScycle"
        Me.txtPScycle.Size = New System.Drawing.Size(67, 31)
        Me.txtPScycle.TabIndex = 948
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(1645, 15)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 16)
        Me.Label32.TabIndex = 947
        Me.Label32.Text = "N_BPSQS"
        '
        'txtNBPSQS
        '
        Me.txtNBPSQS.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNBPSQS.Location = New System.Drawing.Point(1721, 9)
        Me.txtNBPSQS.Name = "txtNBPSQS"
        Me.txtNBPSQS.Size = New System.Drawing.Size(95, 33)
        Me.txtNBPSQS.TabIndex = 946
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.White
        Me.Label57.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(1164, 81)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(116, 18)
        Me.Label57.TabIndex = 945
        Me.Label57.Text = "Log10( SQS)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(808, 81)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(116, 18)
        Me.Label33.TabIndex = 944
        Me.Label33.Text = "Log10( SQS)"
        '
        'txtMeanBP2
        '
        Me.txtMeanBP2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanBP2.Location = New System.Drawing.Point(1331, 74)
        Me.txtMeanBP2.Name = "txtMeanBP2"
        Me.txtMeanBP2.Size = New System.Drawing.Size(95, 27)
        Me.txtMeanBP2.TabIndex = 943
        '
        'txtMeanBP1
        '
        Me.txtMeanBP1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanBP1.Location = New System.Drawing.Point(997, 74)
        Me.txtMeanBP1.Name = "txtMeanBP1"
        Me.txtMeanBP1.Size = New System.Drawing.Size(95, 27)
        Me.txtMeanBP1.TabIndex = 942
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(1121, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(37, 38)
        Me.Label41.TabIndex = 941
        Me.Label41.Text = "E"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(769, 72)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(42, 38)
        Me.Label49.TabIndex = 940
        Me.Label49.Text = "D"
        '
        'txtLogSQS
        '
        Me.txtLogSQS.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogSQS.Location = New System.Drawing.Point(1704, 73)
        Me.txtLogSQS.Name = "txtLogSQS"
        Me.txtLogSQS.Size = New System.Drawing.Size(112, 27)
        Me.txtLogSQS.TabIndex = 939
        Me.txtLogSQS.Text = "1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1261, 533)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 18)
        Me.Label12.TabIndex = 938
        Me.Label12.Text = "ICaLsf"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.White
        Me.Label61.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(914, 534)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(50, 18)
        Me.Label61.TabIndex = 937
        Me.Label61.Text = "IKrsf"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(1651, 48)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(50, 16)
        Me.Label58.TabIndex = 934
        Me.Label58.Text = "SQS ="
        '
        'txtSQS
        '
        Me.txtSQS.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQS.Location = New System.Drawing.Point(1704, 43)
        Me.txtSQS.Name = "txtSQS"
        Me.txtSQS.Size = New System.Drawing.Size(113, 27)
        Me.txtSQS.TabIndex = 933
        Me.txtSQS.Text = "1"
        '
        'pbIKrsf
        '
        Me.pbIKrsf.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbIKrsf.Location = New System.Drawing.Point(771, 102)
        Me.pbIKrsf.Name = "pbIKrsf"
        Me.pbIKrsf.Size = New System.Drawing.Size(350, 450)
        Me.pbIKrsf.TabIndex = 935
        Me.pbIKrsf.TabStop = False
        '
        'pbICaLsf
        '
        Me.pbICaLsf.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbICaLsf.Location = New System.Drawing.Point(1121, 101)
        Me.pbICaLsf.Name = "pbICaLsf"
        Me.pbICaLsf.Size = New System.Drawing.Size(350, 450)
        Me.pbICaLsf.TabIndex = 936
        Me.pbICaLsf.TabStop = False
        '
        'pbSQS
        '
        Me.pbSQS.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbSQS.Location = New System.Drawing.Point(1473, 102)
        Me.pbSQS.Name = "pbSQS"
        Me.pbSQS.Size = New System.Drawing.Size(350, 450)
        Me.pbSQS.TabIndex = 950
        Me.pbSQS.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(1280, 1004)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 18)
        Me.Label31.TabIndex = 971
        Me.Label31.Text = "IbNSCsf "
        '
        'txtMeanBP5
        '
        Me.txtMeanBP5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanBP5.Location = New System.Drawing.Point(1716, 557)
        Me.txtMeanBP5.Name = "txtMeanBP5"
        Me.txtMeanBP5.Size = New System.Drawing.Size(95, 27)
        Me.txtMeanBP5.TabIndex = 970
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(1536, 561)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(116, 18)
        Me.Label39.TabIndex = 969
        Me.Label39.Text = "Log10( SQS)"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.White
        Me.Label45.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(1489, 550)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 38)
        Me.Label45.TabIndex = 968
        Me.Label45.Text = "I"
        '
        'pbIbNSCsfSQS
        '
        Me.pbIbNSCsfSQS.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbIbNSCsfSQS.Location = New System.Drawing.Point(1119, 581)
        Me.pbIbNSCsfSQS.Name = "pbIbNSCsfSQS"
        Me.pbIbNSCsfSQS.Size = New System.Drawing.Size(350, 450)
        Me.pbIbNSCsfSQS.TabIndex = 967
        Me.pbIbNSCsfSQS.TabStop = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.White
        Me.Label68.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(936, 1003)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(47, 18)
        Me.Label68.TabIndex = 966
        Me.Label68.Text = "Istsf"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.White
        Me.Label62.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(1627, 1002)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(65, 18)
        Me.Label62.TabIndex = 965
        Me.Label62.Text = "IKursf "
        '
        'txtMeanBP4
        '
        Me.txtMeanBP4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanBP4.Location = New System.Drawing.Point(1361, 555)
        Me.txtMeanBP4.Name = "txtMeanBP4"
        Me.txtMeanBP4.Size = New System.Drawing.Size(95, 27)
        Me.txtMeanBP4.TabIndex = 964
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.White
        Me.Label67.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(810, 565)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(116, 18)
        Me.Label67.TabIndex = 963
        Me.Label67.Text = "Log10( SQS)"
        '
        'txtMeanBP3
        '
        Me.txtMeanBP3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanBP3.Location = New System.Drawing.Point(993, 555)
        Me.txtMeanBP3.Name = "txtMeanBP3"
        Me.txtMeanBP3.Size = New System.Drawing.Size(95, 27)
        Me.txtMeanBP3.TabIndex = 962
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.White
        Me.Label63.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(1182, 560)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(116, 18)
        Me.Label63.TabIndex = 960
        Me.Label63.Text = "Log10( SQS)"
        '
        'pbIKurisfSQS
        '
        Me.pbIKurisfSQS.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbIKurisfSQS.Location = New System.Drawing.Point(1471, 580)
        Me.pbIKurisfSQS.Name = "pbIKurisfSQS"
        Me.pbIKurisfSQS.Size = New System.Drawing.Size(350, 450)
        Me.pbIKurisfSQS.TabIndex = 959
        Me.pbIKurisfSQS.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.White
        Me.Label42.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(762, 553)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(42, 38)
        Me.Label42.TabIndex = 958
        Me.Label42.Text = "G"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(1135, 549)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(41, 38)
        Me.Label54.TabIndex = 957
        Me.Label54.Text = "H"
        '
        'pbIstsf
        '
        Me.pbIstsf.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbIstsf.Location = New System.Drawing.Point(771, 580)
        Me.pbIstsf.Name = "pbIstsf"
        Me.pbIstsf.Size = New System.Drawing.Size(350, 450)
        Me.pbIstsf.TabIndex = 961
        Me.pbIstsf.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(19, 1104)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1823, 23)
        Me.TextBox1.TabIndex = 956
        '
        'txtCellNo
        '
        Me.txtCellNo.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCellNo.Location = New System.Drawing.Point(826, 19)
        Me.txtCellNo.Name = "txtCellNo"
        Me.txtCellNo.Size = New System.Drawing.Size(166, 33)
        Me.txtCellNo.TabIndex = 972
        '
        'cbPrepareVmrB
        '
        Me.cbPrepareVmrB.BackColor = System.Drawing.Color.White
        Me.cbPrepareVmrB.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPrepareVmrB.ForeColor = System.Drawing.Color.Red
        Me.cbPrepareVmrB.Location = New System.Drawing.Point(274, 9)
        Me.cbPrepareVmrB.Name = "cbPrepareVmrB"
        Me.cbPrepareVmrB.Size = New System.Drawing.Size(166, 45)
        Me.cbPrepareVmrB.TabIndex = 975
        Me.cbPrepareVmrB.Text = "2 GetIxsf"
        Me.cbPrepareVmrB.UseVisualStyleBackColor = False
        Me.cbPrepareVmrB.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1615, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 16)
        Me.Label4.TabIndex = 976
        Me.Label4.Text = "Log(SQS) ="
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(1127, 43)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 16)
        Me.Label46.TabIndex = 978
        Me.Label46.Text = "final Stp ="
        '
        'txtFinalStp
        '
        Me.txtFinalStp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinalStp.ForeColor = System.Drawing.Color.Red
        Me.txtFinalStp.Location = New System.Drawing.Point(1212, 40)
        Me.txtFinalStp.Name = "txtFinalStp"
        Me.txtFinalStp.Size = New System.Drawing.Size(77, 23)
        Me.txtFinalStp.TabIndex = 977
        '
        'pbStp
        '
        Me.pbStp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbStp.Location = New System.Drawing.Point(1880, 104)
        Me.pbStp.Name = "pbStp"
        Me.pbStp.Size = New System.Drawing.Size(336, 450)
        Me.pbStp.TabIndex = 979
        Me.pbStp.TabStop = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.White
        Me.Label73.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(1462, 11)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(72, 16)
        Me.Label73.TabIndex = 981
        Me.Label73.Text = "CountR2="
        '
        'txtR2
        '
        Me.txtR2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2.ForeColor = System.Drawing.Color.Red
        Me.txtR2.Location = New System.Drawing.Point(1559, 8)
        Me.txtR2.Name = "txtR2"
        Me.txtR2.Size = New System.Drawing.Size(65, 23)
        Me.txtR2.TabIndex = 980
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(133, 98)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(97, 14)
        Me.Label74.TabIndex = 924
        Me.Label74.Text = "random scf2%"
        '
        'txtscf2
        '
        Me.txtscf2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtscf2.Location = New System.Drawing.Point(233, 94)
        Me.txtscf2.Name = "txtscf2"
        Me.txtscf2.Size = New System.Drawing.Size(44, 22)
        Me.txtscf2.TabIndex = 923
        Me.txtscf2.Tag = "0.1"
        Me.txtscf2.Text = "0.2"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.White
        Me.Label75.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(217, 158)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(16, 14)
        Me.Label75.TabIndex = 926
        Me.Label75.Text = "="
        '
        'txtscf1pc
        '
        Me.txtscf1pc.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtscf1pc.Location = New System.Drawing.Point(232, 70)
        Me.txtscf1pc.Name = "txtscf1pc"
        Me.txtscf1pc.Size = New System.Drawing.Size(45, 22)
        Me.txtscf1pc.TabIndex = 925
        Me.txtscf1pc.Tag = "0.1"
        Me.txtscf1pc.Text = "0.2"
        '
        'Protocol1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2273, 1181)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.txtR2)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.txtFinalStp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbPrepareVmrB)
        Me.Controls.Add(Me.txtCellNo)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtMeanBP5)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.pbIbNSCsfSQS)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.txtMeanBP4)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.txtMeanBP3)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.pbIKurisfSQS)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.txtEval)
        Me.Controls.Add(Me.pbIstsf)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.txtStp)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.txtdetectINa)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtPScycle)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtNBPSQS)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtMeanBP2)
        Me.Controls.Add(Me.txtMeanBP1)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.txtLogSQS)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.txtSQS)
        Me.Controls.Add(Me.pbIKrsf)
        Me.Controls.Add(Me.pbICaLsf)
        Me.Controls.Add(Me.pbSQS)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.chkVmadaptive)
        Me.Controls.Add(Me.chkVmreference)
        Me.Controls.Add(Me.pbInwardI)
        Me.Controls.Add(Me.txtVmF)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.pbpsVm)
        Me.Controls.Add(Me.pbOutwardI)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.controlBox4)
        Me.Controls.Add(Me.cbEnd)
        Me.Controls.Add(Me.cbClear)
        Me.Controls.Add(Me.cbPS)
        Me.Controls.Add(Me.cbPrepareVmrA)
        Me.Controls.Add(Me.pbStp)
        Me.Name = "Protocol1"
        Me.Text = "Form1"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.controlBox4.ResumeLayout(False)
        Me.controlBox4.PerformLayout()
        CType(Me.pbInwardI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpsVm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbOutwardI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIKrsf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbICaLsf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSQS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIbNSCsfSQS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIKurisfSQS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIstsf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
    Friend WithEvents IKr As Label
    Friend WithEvents txtICaLmag As TextBox
    Friend WithEvents txtIK1mag As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtIKrmag As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents txtNaLratio As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtBaseVshift As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtExtraVshift As TextBox
    Friend WithEvents txtICaTmag As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtIKurmag As TextBox
    Friend WithEvents txtOS As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtIKsmag As TextBox
    Friend WithEvents txtMDP As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents rNa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtCycleL As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtIKtomag As TextBox
    Friend WithEvents txtAPD As TextBox
    Friend WithEvents rKr As TextBox
    Friend WithEvents txtINamag As TextBox
    Friend WithEvents txtTotalCai As TextBox
    Friend WithEvents rK1 As TextBox
    Friend WithEvents txtcrfNCX As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtcrfNaK As TextBox
    Friend WithEvents rCaL As TextBox
    Friend WithEvents txtIbNSCmag As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtKi As TextBox
    Friend WithEvents rCaT As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents rextraVshift As TextBox
    Friend WithEvents rst As TextBox
    Friend WithEvents txtIhamag As TextBox
    Friend WithEvents rbNSC As TextBox
    Friend WithEvents NVshiftCaL As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents rKL As TextBox
    Friend WithEvents NextraVshift As TextBox
    Friend WithEvents rKto As TextBox
    Friend WithEvents NVshiftNa As TextBox
    Friend WithEvents rVshiftNa As TextBox
    Friend WithEvents txtIstmag As TextBox
    Friend WithEvents NIhamag As TextBox
    Friend WithEvents rKs As TextBox
    Friend WithEvents NICaTmag As TextBox
    Friend WithEvents rha As TextBox
    Friend WithEvents NIKurmag As TextBox
    Friend WithEvents rKur As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents NIKsmag As TextBox
    Friend WithEvents NIKtomag As TextBox
    Friend WithEvents NIstmag As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents NKLmag As TextBox
    Friend WithEvents NINamag As TextBox
    Friend WithEvents NIbNSCmag As TextBox
    Friend WithEvents NIKrmag As TextBox
    Friend WithEvents NIK1mag As TextBox
    Friend WithEvents NICaLmag As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents chkVmadaptive As CheckBox
    Friend WithEvents chkVmreference As CheckBox
    Friend WithEvents pbInwardI As PictureBox
    Friend WithEvents txtVmF As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents pbpsVm As System.Windows.Forms.PictureBox
    Friend WithEvents pbOutwardI As System.Windows.Forms.PictureBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtStp As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtdetectINa As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtPScycle As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtNBPSQS As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtMeanBP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMeanBP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtLogSQS As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtSQS As System.Windows.Forms.TextBox
    Friend WithEvents pbIKrsf As System.Windows.Forms.PictureBox
    Friend WithEvents pbICaLsf As System.Windows.Forms.PictureBox
    Friend WithEvents pbSQS As System.Windows.Forms.PictureBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtMeanBP5 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents pbIbNSCsfSQS As System.Windows.Forms.PictureBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtMeanBP4 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtMeanBP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents pbIKurisfSQS As System.Windows.Forms.PictureBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents pbIstsf As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCellNo As System.Windows.Forms.TextBox
    Friend WithEvents rVshiftCaL As System.Windows.Forms.TextBox
    Friend WithEvents cbPrepareVmrB As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtFinalStp As System.Windows.Forms.TextBox
    Friend WithEvents pbStp As System.Windows.Forms.PictureBox
    Friend WithEvents chkICaT As System.Windows.Forms.CheckBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents txtR2 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtscf2 As System.Windows.Forms.TextBox
    Friend WithEvents txtscf1pc As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
#End Region
End Class
