Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ProgressTimer = New System.Windows.Forms.Timer(components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FL7Op = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.DebugLog = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NVBNUM = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NV2_STAT = New System.Windows.Forms.ComboBox()
        Me.NV2_BNUM = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NVSTAT = New System.Windows.Forms.ComboBox()
        Me.SerSpd = New System.Windows.Forms.ComboBox()
        Me.SerStop = New System.Windows.Forms.ComboBox()
        Me.SerPar = New System.Windows.Forms.ComboBox()
        Me.UpdateSector = New System.Windows.Forms.ComboBox()
        Me.Baudrate = New System.Windows.Forms.ComboBox()
        Me.SerBit = New System.Windows.Forms.ComboBox()
        Me.SerCom = New System.Windows.Forms.ComboBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PortCheckButton = New System.Windows.Forms.Button()
        Me.ComLabel16 = New System.Windows.Forms.Label()
        Me.ComLabel15 = New System.Windows.Forms.Label()
        Me.ComLabel14 = New System.Windows.Forms.Label()
        Me.ComLabel13 = New System.Windows.Forms.Label()
        Me.ComLabel12 = New System.Windows.Forms.Label()
        Me.ComLabel11 = New System.Windows.Forms.Label()
        Me.ComLabel10 = New System.Windows.Forms.Label()
        Me.Target = New System.Windows.Forms.ComboBox()
        Me.ComLabel9 = New System.Windows.Forms.Label()
        Me.ComLabel8 = New System.Windows.Forms.Label()
        Me.ComLabel7 = New System.Windows.Forms.Label()
        Me.Xtal = New System.Windows.Forms.ComboBox()
        Me.ComLabel6 = New System.Windows.Forms.Label()
        Me.ComLabel4 = New System.Windows.Forms.Label()
        Me.ComLabel5 = New System.Windows.Forms.Label()
        Me.NvSendButton = New System.Windows.Forms.Button()
        Me.ComLabel3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DsrButton = New System.Windows.Forms.Button()
        Me.RtsButton = New System.Windows.Forms.Button()
        Me.CtsButton = New System.Windows.Forms.Button()
        Me.DtrButton = New System.Windows.Forms.Button()
        Me.ComLabel2 = New System.Windows.Forms.Label()
        Me.ComLabel1 = New System.Windows.Forms.Label()
        Me.FwSendButton = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.NvFileName = New System.Windows.Forms.TextBox()
        Me.FwFileName = New System.Windows.Forms.TextBox()
        Me.NvReadButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.UsEuTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.orgNvTextBox = New System.Windows.Forms.TextBox()
        Me.orgSwTextBox = New System.Windows.Forms.TextBox()
        Me.orgTypTextBox = New System.Windows.Forms.TextBox()
        Me.orgMdlTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mainButton = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.rdNvData = New System.Windows.Forms.TextBox()
        Me.fwCombo = New System.Windows.Forms.ComboBox()
        Me.nvCombo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NvKeep = New System.Windows.Forms.RadioButton()
        Me.NvNew = New System.Windows.Forms.RadioButton()
        Me.FwOnlyCheck = New System.Windows.Forms.CheckBox()
        Me.AutoDetCheck = New System.Windows.Forms.CheckBox()
        Me.IdCheckBox = New System.Windows.Forms.CheckBox()
        Me.IdTextBox = New System.Windows.Forms.TextBox()
        Me.AdjCheckBox = New System.Windows.Forms.CheckBox()
        Me.IncrCheckBox = New System.Windows.Forms.CheckBox()
        Me.Nation1 = New System.Windows.Forms.RadioButton()
        Me.Nation2 = New System.Windows.Forms.RadioButton()
        Me.Nation0 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.USEU = New System.Windows.Forms.TextBox()
        Me.DummyButton = New System.Windows.Forms.Button()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.RfIdLabel = New System.Windows.Forms.Label()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BsRadio = New System.Windows.Forms.RadioButton()
        Me.RptRadio = New System.Windows.Forms.RadioButton()
        Me.HsRadio = New System.Windows.Forms.RadioButton()
        Me.US_HS = New System.Windows.Forms.Button()
        Me.EU_HS = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxDevTest = New System.Windows.Forms.Button()
        Me.TxDevAnt = New System.Windows.Forms.Button()
        Me.TxDevSlot = New System.Windows.Forms.Button()
        Me.DialComm1 = New System.Windows.Forms.Label()
        Me.DialComm2 = New System.Windows.Forms.Label()
        Me.DialComm3 = New System.Windows.Forms.Label()
        Me.DialComm4 = New System.Windows.Forms.Label()
        Me.DialComm5 = New System.Windows.Forms.Label()
        Me.TxDevCh = New System.Windows.Forms.Button()
        Me.TxDevData = New System.Windows.Forms.Button()
        Me.Tbr6Mode = New System.Windows.Forms.Button()
        Me.Tbr6Ant = New System.Windows.Forms.Button()
        Me.Tbr6Slot = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RegCheckBox = New System.Windows.Forms.CheckBox()
        Me.FwReadButton = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Log3 = New System.Windows.Forms.RadioButton()
        Me.Log2 = New System.Windows.Forms.RadioButton()
        Me.Log1 = New System.Windows.Forms.RadioButton()
        Me.DumpName = New System.Windows.Forms.TextBox()
        Me.StaAdr = New System.Windows.Forms.TextBox()
        Me.EndAdr = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.SuspendLayout
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.Location = New System.Drawing.Point(4, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 15)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Port"
        '
        'FL7Op
        '
        Me.FL7Op.Location = New System.Drawing.Point(6, 114)
        Me.FL7Op.Name = "FL7Op"
        Me.FL7Op.Size = New System.Drawing.Size(246, 21)
        Me.FL7Op.TabIndex = 64
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = true
        Me.RadioButton1.Checked = true
        Me.RadioButton1.Location = New System.Drawing.Point(172, 68)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 46
        Me.RadioButton1.TabStop = true
        Me.RadioButton1.UseVisualStyleBackColor = true
        '
        'DebugLog
        '
        Me.DebugLog.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DebugLog.FormattingEnabled = true
        Me.DebugLog.Location = New System.Drawing.Point(238, 66)
        Me.DebugLog.Name = "DebugLog"
        Me.DebugLog.Size = New System.Drawing.Size(80, 22)
        Me.DebugLog.TabIndex = 63
        Me.DebugLog.Text = "/DEBUG=1"
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(12, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 15)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Speed"
        '
        'NVBNUM
        '
        Me.NVBNUM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.NVBNUM.FormattingEnabled = true
        Me.NVBNUM.Location = New System.Drawing.Point(142, 66)
        Me.NVBNUM.Name = "NVBNUM"
        Me.NVBNUM.Size = New System.Drawing.Size(92, 22)
        Me.NVBNUM.TabIndex = 62
        Me.NVBNUM.Text = "/NVBNUM=1"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Location = New System.Drawing.Point(216, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 15)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "StopBit"
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Location = New System.Drawing.Point(152, 100)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 15)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Party"
        '
        'NV2_STAT
        '
        Me.NV2_STAT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.NV2_STAT.FormattingEnabled = true
        Me.NV2_STAT.Location = New System.Drawing.Point(6, 90)
        Me.NV2_STAT.Name = "NV2_STAT"
        Me.NV2_STAT.Size = New System.Drawing.Size(140, 22)
        Me.NV2_STAT.TabIndex = 65
        Me.NV2_STAT.Text = "/NV2_STAT=00690000"
        '
        'NV2_BNUM
        '
        Me.NV2_BNUM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.NV2_BNUM.FormattingEnabled = true
        Me.NV2_BNUM.Location = New System.Drawing.Point(150, 90)
        Me.NV2_BNUM.Name = "NV2_BNUM"
        Me.NV2_BNUM.Size = New System.Drawing.Size(104, 22)
        Me.NV2_BNUM.TabIndex = 66
        Me.NV2_BNUM.Text = "/NV2_BNUM=1"
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Location = New System.Drawing.Point(108, 100)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 15)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Leng"
        '
        'NVSTAT
        '
        Me.NVSTAT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.NVSTAT.FormattingEnabled = true
        Me.NVSTAT.Location = New System.Drawing.Point(6, 66)
        Me.NVSTAT.Name = "NVSTAT"
        Me.NVSTAT.Size = New System.Drawing.Size(132, 22)
        Me.NVSTAT.TabIndex = 61
        Me.NVSTAT.Text = "/NVSTAT=007FE000"
        '
        'SerSpd
        '
        Me.SerSpd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerSpd.FormattingEnabled = true
        Me.SerSpd.Location = New System.Drawing.Point(8, 116)
        Me.SerSpd.MaxDropDownItems = 16
        Me.SerSpd.Name = "SerSpd"
        Me.SerSpd.Size = New System.Drawing.Size(96, 23)
        Me.SerSpd.TabIndex = 32
        '
        'SerStop
        '
        Me.SerStop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerStop.FormattingEnabled = true
        Me.SerStop.Location = New System.Drawing.Point(216, 116)
        Me.SerStop.MaxDropDownItems = 16
        Me.SerStop.Name = "SerStop"
        Me.SerStop.Size = New System.Drawing.Size(44, 23)
        Me.SerStop.TabIndex = 31
        '
        'SerPar
        '
        Me.SerPar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerPar.FormattingEnabled = true
        Me.SerPar.Location = New System.Drawing.Point(152, 116)
        Me.SerPar.MaxDropDownItems = 16
        Me.SerPar.Name = "SerPar"
        Me.SerPar.Size = New System.Drawing.Size(60, 23)
        Me.SerPar.TabIndex = 30
        '
        'UpdateSector
        '
        Me.UpdateSector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.UpdateSector.FormattingEnabled = true
        Me.UpdateSector.Location = New System.Drawing.Point(6, 42)
        Me.UpdateSector.Name = "UpdateSector"
        Me.UpdateSector.Size = New System.Drawing.Size(312, 22)
        Me.UpdateSector.TabIndex = 60
        Me.UpdateSector.Text = "Update only sectors containing data (PC START)"
        '
        'Baudrate
        '
        Me.Baudrate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Baudrate.FormattingEnabled = true
        Me.Baudrate.Location = New System.Drawing.Point(222, 18)
        Me.Baudrate.Name = "Baudrate"
        Me.Baudrate.Size = New System.Drawing.Size(96, 22)
        Me.Baudrate.TabIndex = 59
        Me.Baudrate.Text = "230400"
        '
        'SerBit
        '
        Me.SerBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerBit.FormattingEnabled = true
        Me.SerBit.Location = New System.Drawing.Point(108, 116)
        Me.SerBit.MaxDropDownItems = 16
        Me.SerBit.Name = "SerBit"
        Me.SerBit.Size = New System.Drawing.Size(40, 23)
        Me.SerBit.TabIndex = 29
        '
        'SerCom
        '
        Me.SerCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerCom.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SerCom.FormattingEnabled = true
        Me.SerCom.Location = New System.Drawing.Point(56, 64)
        Me.SerCom.MaxDropDownItems = 17
        Me.SerCom.Name = "SerCom"
        Me.SerCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SerCom.Size = New System.Drawing.Size(108, 23)
        Me.SerCom.TabIndex = 28
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Lime
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 88)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(267, 13)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 67
        '
        'PortCheckButton
        '
        Me.PortCheckButton.Location = New System.Drawing.Point(188, 64)
        Me.PortCheckButton.Name = "PortCheckButton"
        Me.PortCheckButton.Size = New System.Drawing.Size(72, 24)
        Me.PortCheckButton.TabIndex = 16
        Me.PortCheckButton.Text = "Port Scan"
        Me.PortCheckButton.UseVisualStyleBackColor = true
        '
        'ComLabel16
        '
        Me.ComLabel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel16.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel16.Location = New System.Drawing.Point(232, 40)
        Me.ComLabel16.Name = "ComLabel16"
        Me.ComLabel16.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel16.TabIndex = 15
        Me.ComLabel16.Text = "16"
        Me.ComLabel16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel15
        '
        Me.ComLabel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel15.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel15.Location = New System.Drawing.Point(200, 40)
        Me.ComLabel15.Name = "ComLabel15"
        Me.ComLabel15.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel15.TabIndex = 14
        Me.ComLabel15.Text = "15"
        Me.ComLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel14
        '
        Me.ComLabel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel14.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel14.Location = New System.Drawing.Point(168, 40)
        Me.ComLabel14.Name = "ComLabel14"
        Me.ComLabel14.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel14.TabIndex = 13
        Me.ComLabel14.Text = "14"
        Me.ComLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel13
        '
        Me.ComLabel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel13.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel13.Location = New System.Drawing.Point(136, 40)
        Me.ComLabel13.Name = "ComLabel13"
        Me.ComLabel13.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel13.TabIndex = 12
        Me.ComLabel13.Text = "13"
        Me.ComLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel12
        '
        Me.ComLabel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel12.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel12.Location = New System.Drawing.Point(104, 40)
        Me.ComLabel12.Name = "ComLabel12"
        Me.ComLabel12.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel12.TabIndex = 11
        Me.ComLabel12.Text = "12"
        Me.ComLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel11
        '
        Me.ComLabel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel11.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel11.Location = New System.Drawing.Point(72, 40)
        Me.ComLabel11.Name = "ComLabel11"
        Me.ComLabel11.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel11.TabIndex = 10
        Me.ComLabel11.Text = "11"
        Me.ComLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel10
        '
        Me.ComLabel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel10.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel10.Location = New System.Drawing.Point(40, 40)
        Me.ComLabel10.Name = "ComLabel10"
        Me.ComLabel10.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel10.TabIndex = 9
        Me.ComLabel10.Text = "10"
        Me.ComLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Target
        '
        Me.Target.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Target.FormattingEnabled = true
        Me.Target.Location = New System.Drawing.Point(70, 18)
        Me.Target.Name = "Target"
        Me.Target.Size = New System.Drawing.Size(140, 22)
        Me.Target.TabIndex = 58
        Me.Target.Text = "SC14441 QSPI FLASH"
        '
        'ComLabel9
        '
        Me.ComLabel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel9.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel9.Location = New System.Drawing.Point(8, 40)
        Me.ComLabel9.Name = "ComLabel9"
        Me.ComLabel9.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel9.TabIndex = 8
        Me.ComLabel9.Text = "9"
        Me.ComLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel8
        '
        Me.ComLabel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel8.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel8.Location = New System.Drawing.Point(232, 16)
        Me.ComLabel8.Name = "ComLabel8"
        Me.ComLabel8.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel8.TabIndex = 7
        Me.ComLabel8.Text = "8"
        Me.ComLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel7
        '
        Me.ComLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel7.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel7.Location = New System.Drawing.Point(200, 16)
        Me.ComLabel7.Name = "ComLabel7"
        Me.ComLabel7.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel7.TabIndex = 6
        Me.ComLabel7.Text = "7"
        Me.ComLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Xtal
        '
        Me.Xtal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Xtal.FormattingEnabled = true
        Me.Xtal.Location = New System.Drawing.Point(6, 18)
        Me.Xtal.Name = "Xtal"
        Me.Xtal.Size = New System.Drawing.Size(60, 22)
        Me.Xtal.TabIndex = 57
        Me.Xtal.Text = "/F=10"
        '
        'ComLabel6
        '
        Me.ComLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel6.Location = New System.Drawing.Point(168, 16)
        Me.ComLabel6.Name = "ComLabel6"
        Me.ComLabel6.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel6.TabIndex = 5
        Me.ComLabel6.Text = "6"
        Me.ComLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel4
        '
        Me.ComLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel4.Location = New System.Drawing.Point(104, 16)
        Me.ComLabel4.Name = "ComLabel4"
        Me.ComLabel4.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel4.TabIndex = 3
        Me.ComLabel4.Text = "4"
        Me.ComLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel5
        '
        Me.ComLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel5.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel5.Location = New System.Drawing.Point(136, 16)
        Me.ComLabel5.Name = "ComLabel5"
        Me.ComLabel5.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel5.TabIndex = 4
        Me.ComLabel5.Text = "5"
        Me.ComLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NvSendButton
        '
        Me.NvSendButton.Location = New System.Drawing.Point(620, 148)
        Me.NvSendButton.Name = "NvSendButton"
        Me.NvSendButton.Size = New System.Drawing.Size(64, 24)
        Me.NvSendButton.TabIndex = 56
        Me.NvSendButton.Text = "NV Send"
        Me.NvSendButton.UseVisualStyleBackColor = true
        '
        'ComLabel3
        '
        Me.ComLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel3.Location = New System.Drawing.Point(72, 16)
        Me.ComLabel3.Name = "ComLabel3"
        Me.ComLabel3.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel3.TabIndex = 2
        Me.ComLabel3.Text = "3"
        Me.ComLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.GroupBox1.Controls.Add(Me.DsrButton)
        Me.GroupBox1.Controls.Add(Me.RtsButton)
        Me.GroupBox1.Controls.Add(Me.CtsButton)
        Me.GroupBox1.Controls.Add(Me.DtrButton)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.SerSpd)
        Me.GroupBox1.Controls.Add(Me.SerStop)
        Me.GroupBox1.Controls.Add(Me.SerPar)
        Me.GroupBox1.Controls.Add(Me.SerBit)
        Me.GroupBox1.Controls.Add(Me.SerCom)
        Me.GroupBox1.Controls.Add(Me.PortCheckButton)
        Me.GroupBox1.Controls.Add(Me.ComLabel16)
        Me.GroupBox1.Controls.Add(Me.ComLabel15)
        Me.GroupBox1.Controls.Add(Me.ComLabel14)
        Me.GroupBox1.Controls.Add(Me.ComLabel13)
        Me.GroupBox1.Controls.Add(Me.ComLabel12)
        Me.GroupBox1.Controls.Add(Me.ComLabel11)
        Me.GroupBox1.Controls.Add(Me.ComLabel10)
        Me.GroupBox1.Controls.Add(Me.ComLabel9)
        Me.GroupBox1.Controls.Add(Me.ComLabel8)
        Me.GroupBox1.Controls.Add(Me.ComLabel7)
        Me.GroupBox1.Controls.Add(Me.ComLabel6)
        Me.GroupBox1.Controls.Add(Me.ComLabel5)
        Me.GroupBox1.Controls.Add(Me.ComLabel4)
        Me.GroupBox1.Controls.Add(Me.ComLabel3)
        Me.GroupBox1.Controls.Add(Me.ComLabel2)
        Me.GroupBox1.Controls.Add(Me.ComLabel1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 292)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 200)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Port"
        '
        'DsrButton
        '
        Me.DsrButton.Location = New System.Drawing.Point(140, 144)
        Me.DsrButton.Name = "DsrButton"
        Me.DsrButton.Size = New System.Drawing.Size(92, 24)
        Me.DsrButton.TabIndex = 50
        Me.DsrButton.Text = "DSR"
        Me.DsrButton.UseVisualStyleBackColor = true
        '
        'RtsButton
        '
        Me.RtsButton.Location = New System.Drawing.Point(8, 172)
        Me.RtsButton.Name = "RtsButton"
        Me.RtsButton.Size = New System.Drawing.Size(72, 24)
        Me.RtsButton.TabIndex = 49
        Me.RtsButton.Text = "RTS On"
        Me.RtsButton.UseVisualStyleBackColor = true
        '
        'CtsButton
        '
        Me.CtsButton.Location = New System.Drawing.Point(140, 172)
        Me.CtsButton.Name = "CtsButton"
        Me.CtsButton.Size = New System.Drawing.Size(92, 24)
        Me.CtsButton.TabIndex = 48
        Me.CtsButton.Text = "CTS"
        Me.CtsButton.UseVisualStyleBackColor = true
        '
        'DtrButton
        '
        Me.DtrButton.Location = New System.Drawing.Point(8, 144)
        Me.DtrButton.Name = "DtrButton"
        Me.DtrButton.Size = New System.Drawing.Size(72, 24)
        Me.DtrButton.TabIndex = 47
        Me.DtrButton.Text = "DTR On"
        Me.DtrButton.UseVisualStyleBackColor = true
        '
        'ComLabel2
        '
        Me.ComLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ComLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel2.Location = New System.Drawing.Point(40, 16)
        Me.ComLabel2.Name = "ComLabel2"
        Me.ComLabel2.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel2.TabIndex = 1
        Me.ComLabel2.Text = "2"
        Me.ComLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComLabel1
        '
        Me.ComLabel1.BackColor = System.Drawing.Color.PeachPuff
        Me.ComLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComLabel1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComLabel1.Location = New System.Drawing.Point(8, 16)
        Me.ComLabel1.Name = "ComLabel1"
        Me.ComLabel1.Size = New System.Drawing.Size(24, 16)
        Me.ComLabel1.TabIndex = 0
        Me.ComLabel1.Text = "1"
        Me.ComLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FwSendButton
        '
        Me.FwSendButton.Location = New System.Drawing.Point(620, 124)
        Me.FwSendButton.Name = "FwSendButton"
        Me.FwSendButton.Size = New System.Drawing.Size(63, 24)
        Me.FwSendButton.TabIndex = 50
        Me.FwSendButton.Text = "FW(FL7)"
        Me.FwSendButton.UseVisualStyleBackColor = true
        '
        'TextBox1
        '
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(344, 376)
        Me.TextBox1.Multiline = true
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(340, 84)
        Me.TextBox1.TabIndex = 54
        '
        'NvFileName
        '
        Me.NvFileName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.NvFileName.Location = New System.Drawing.Point(60, 168)
        Me.NvFileName.Name = "NvFileName"
        Me.NvFileName.Size = New System.Drawing.Size(218, 22)
        Me.NvFileName.TabIndex = 53
        '
        'FwFileName
        '
        Me.FwFileName.Font = New System.Drawing.Font("Arial", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FwFileName.Location = New System.Drawing.Point(60, 140)
        Me.FwFileName.Name = "FwFileName"
        Me.FwFileName.Size = New System.Drawing.Size(218, 23)
        Me.FwFileName.TabIndex = 52
        '
        'NvReadButton
        '
        Me.NvReadButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.NvReadButton.Location = New System.Drawing.Point(20, 535)
        Me.NvReadButton.Name = "NvReadButton"
        Me.NvReadButton.Size = New System.Drawing.Size(68, 22)
        Me.NvReadButton.TabIndex = 70
        Me.NvReadButton.Text = "NV Read"
        Me.NvReadButton.UseVisualStyleBackColor = false
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UsEuTextBox)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.orgNvTextBox)
        Me.GroupBox2.Controls.Add(Me.orgSwTextBox)
        Me.GroupBox2.Controls.Add(Me.orgTypTextBox)
        Me.GroupBox2.Controls.Add(Me.orgMdlTextBox)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 220)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 71)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Version(Unit)"
        '
        'UsEuTextBox
        '
        Me.UsEuTextBox.BackColor = System.Drawing.Color.LightCyan
        Me.UsEuTextBox.Location = New System.Drawing.Point(232, 20)
        Me.UsEuTextBox.Name = "UsEuTextBox"
        Me.UsEuTextBox.Size = New System.Drawing.Size(29, 21)
        Me.UsEuTextBox.TabIndex = 8
        Me.UsEuTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(200, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 15)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "U/E:"
        '
        'orgNvTextBox
        '
        Me.orgNvTextBox.Location = New System.Drawing.Point(128, 20)
        Me.orgNvTextBox.Name = "orgNvTextBox"
        Me.orgNvTextBox.Size = New System.Drawing.Size(65, 21)
        Me.orgNvTextBox.TabIndex = 7
        Me.orgNvTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'orgSwTextBox
        '
        Me.orgSwTextBox.Location = New System.Drawing.Point(32, 20)
        Me.orgSwTextBox.Name = "orgSwTextBox"
        Me.orgSwTextBox.Size = New System.Drawing.Size(65, 21)
        Me.orgSwTextBox.TabIndex = 6
        Me.orgSwTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'orgTypTextBox
        '
        Me.orgTypTextBox.Location = New System.Drawing.Point(196, 44)
        Me.orgTypTextBox.Name = "orgTypTextBox"
        Me.orgTypTextBox.Size = New System.Drawing.Size(65, 21)
        Me.orgTypTextBox.TabIndex = 5
        Me.orgTypTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'orgMdlTextBox
        '
        Me.orgMdlTextBox.Location = New System.Drawing.Point(48, 44)
        Me.orgMdlTextBox.Name = "orgMdlTextBox"
        Me.orgMdlTextBox.Size = New System.Drawing.Size(102, 21)
        Me.orgMdlTextBox.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(104, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "NV:"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "FW:"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(160, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Model:"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "RF ID:"
        '
        'mainButton
        '
        Me.mainButton.Font = New System.Drawing.Font("Arial", 30!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mainButton.Location = New System.Drawing.Point(12, 4)
        Me.mainButton.Name = "mainButton"
        Me.mainButton.Size = New System.Drawing.Size(268, 62)
        Me.mainButton.TabIndex = 0
        Me.mainButton.Text = "Start"
        Me.mainButton.UseVisualStyleBackColor = true
        '
        'Timer2
        '
        '
        'rdNvData
        '
        Me.rdNvData.Font = New System.Drawing.Font("ＭＳ ゴシック", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.rdNvData.Location = New System.Drawing.Point(11, 560)
        Me.rdNvData.Multiline = true
        Me.rdNvData.Name = "rdNvData"
        Me.rdNvData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.rdNvData.Size = New System.Drawing.Size(672, 132)
        Me.rdNvData.TabIndex = 73
        '
        'fwCombo
        '
        Me.fwCombo.FormattingEnabled = true
        Me.fwCombo.Location = New System.Drawing.Point(360, 124)
        Me.fwCombo.Name = "fwCombo"
        Me.fwCombo.Size = New System.Drawing.Size(246, 23)
        Me.fwCombo.TabIndex = 80
        '
        'nvCombo
        '
        Me.nvCombo.FormattingEnabled = true
        Me.nvCombo.Location = New System.Drawing.Point(360, 148)
        Me.nvCombo.Name = "nvCombo"
        Me.nvCombo.Size = New System.Drawing.Size(246, 23)
        Me.nvCombo.TabIndex = 81
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "NV File:"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 15)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "FW File:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NvKeep)
        Me.GroupBox3.Controls.Add(Me.NvNew)
        Me.GroupBox3.Controls.Add(Me.Xtal)
        Me.GroupBox3.Controls.Add(Me.Target)
        Me.GroupBox3.Controls.Add(Me.Baudrate)
        Me.GroupBox3.Controls.Add(Me.UpdateSector)
        Me.GroupBox3.Controls.Add(Me.NVSTAT)
        Me.GroupBox3.Controls.Add(Me.NV2_BNUM)
        Me.GroupBox3.Controls.Add(Me.NV2_STAT)
        Me.GroupBox3.Controls.Add(Me.NVBNUM)
        Me.GroupBox3.Controls.Add(Me.DebugLog)
        Me.GroupBox3.Controls.Add(Me.FL7Op)
        Me.GroupBox3.Location = New System.Drawing.Point(344, 178)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(340, 138)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "FL Param"
        '
        'NvKeep
        '
        Me.NvKeep.Location = New System.Drawing.Point(256, 92)
        Me.NvKeep.Name = "NvKeep"
        Me.NvKeep.Size = New System.Drawing.Size(80, 19)
        Me.NvKeep.TabIndex = 68
        Me.NvKeep.Text = "NV Keep"
        Me.NvKeep.UseVisualStyleBackColor = true
        '
        'NvNew
        '
        Me.NvNew.Location = New System.Drawing.Point(256, 116)
        Me.NvNew.Name = "NvNew"
        Me.NvNew.Size = New System.Drawing.Size(76, 19)
        Me.NvNew.TabIndex = 67
        Me.NvNew.Text = "NV New"
        Me.NvNew.UseVisualStyleBackColor = true
        '
        'FwOnlyCheck
        '
        Me.FwOnlyCheck.AutoSize = true
        Me.FwOnlyCheck.Location = New System.Drawing.Point(344, 64)
        Me.FwOnlyCheck.Name = "FwOnlyCheck"
        Me.FwOnlyCheck.Size = New System.Drawing.Size(71, 19)
        Me.FwOnlyCheck.TabIndex = 84
        Me.FwOnlyCheck.Text = "FW Only"
        Me.FwOnlyCheck.UseVisualStyleBackColor = true
        '
        'AutoDetCheck
        '
        Me.AutoDetCheck.AutoSize = true
        Me.AutoDetCheck.Checked = true
        Me.AutoDetCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoDetCheck.Location = New System.Drawing.Point(344, 44)
        Me.AutoDetCheck.Name = "AutoDetCheck"
        Me.AutoDetCheck.Size = New System.Drawing.Size(75, 19)
        Me.AutoDetCheck.TabIndex = 85
        Me.AutoDetCheck.Text = "Auto Det."
        Me.AutoDetCheck.UseVisualStyleBackColor = true
        '
        'IdCheckBox
        '
        Me.IdCheckBox.AutoSize = true
        Me.IdCheckBox.Location = New System.Drawing.Point(588, 64)
        Me.IdCheckBox.Name = "IdCheckBox"
        Me.IdCheckBox.Size = New System.Drawing.Size(38, 19)
        Me.IdCheckBox.TabIndex = 86
        Me.IdCheckBox.Text = "ID"
        Me.IdCheckBox.UseVisualStyleBackColor = true
        '
        'IdTextBox
        '
        Me.IdTextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.IdTextBox.Location = New System.Drawing.Point(592, 84)
        Me.IdTextBox.Name = "IdTextBox"
        Me.IdTextBox.Size = New System.Drawing.Size(77, 19)
        Me.IdTextBox.TabIndex = 87
        Me.IdTextBox.Text = "FFFFFFFFFF"
        Me.IdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AdjCheckBox
        '
        Me.AdjCheckBox.AutoSize = true
        Me.AdjCheckBox.Location = New System.Drawing.Point(8, 16)
        Me.AdjCheckBox.Name = "AdjCheckBox"
        Me.AdjCheckBox.Size = New System.Drawing.Size(105, 16)
        Me.AdjCheckBox.TabIndex = 88
        Me.AdjCheckBox.Text = "AdjVule = Clear"
        Me.AdjCheckBox.UseVisualStyleBackColor = true
        '
        'IncrCheckBox
        '
        Me.IncrCheckBox.AutoSize = true
        Me.IncrCheckBox.Location = New System.Drawing.Point(588, 44)
        Me.IncrCheckBox.Name = "IncrCheckBox"
        Me.IncrCheckBox.Size = New System.Drawing.Size(81, 19)
        Me.IncrCheckBox.TabIndex = 89
        Me.IncrCheckBox.Text = "Increment"
        Me.IncrCheckBox.UseVisualStyleBackColor = true
        '
        'Nation1
        '
        Me.Nation1.AutoSize = true
        Me.Nation1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Nation1.Location = New System.Drawing.Point(56, 56)
        Me.Nation1.Name = "Nation1"
        Me.Nation1.Size = New System.Drawing.Size(39, 18)
        Me.Nation1.TabIndex = 91
        Me.Nation1.Text = "US"
        Me.Nation1.UseVisualStyleBackColor = true
        '
        'Nation2
        '
        Me.Nation2.AutoSize = true
        Me.Nation2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Nation2.Location = New System.Drawing.Point(96, 56)
        Me.Nation2.Name = "Nation2"
        Me.Nation2.Size = New System.Drawing.Size(38, 18)
        Me.Nation2.TabIndex = 92
        Me.Nation2.Text = "EU"
        Me.Nation2.UseVisualStyleBackColor = true
        '
        'Nation0
        '
        Me.Nation0.AutoSize = true
        Me.Nation0.Checked = true
        Me.Nation0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Nation0.Location = New System.Drawing.Point(8, 55)
        Me.Nation0.Name = "Nation0"
        Me.Nation0.Size = New System.Drawing.Size(44, 18)
        Me.Nation0.TabIndex = 93
        Me.Nation0.TabStop = true
        Me.Nation0.Text = "Non"
        Me.Nation0.UseVisualStyleBackColor = true
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(92, 535)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(24, 21)
        Me.TextBox2.TabIndex = 94
        Me.TextBox2.Text = "03"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(156, 539)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 15)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "[28h] 00(US)/01(EU)"
        '
        'USEU
        '
        Me.USEU.BackColor = System.Drawing.Color.AliceBlue
        Me.USEU.Location = New System.Drawing.Point(128, 535)
        Me.USEU.Name = "USEU"
        Me.USEU.Size = New System.Drawing.Size(24, 21)
        Me.USEU.TabIndex = 96
        Me.USEU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DummyButton
        '
        Me.DummyButton.Location = New System.Drawing.Point(631, 524)
        Me.DummyButton.Name = "DummyButton"
        Me.DummyButton.Size = New System.Drawing.Size(33, 20)
        Me.DummyButton.TabIndex = 0
        Me.DummyButton.Text = "Dummy"
        Me.DummyButton.UseVisualStyleBackColor = true
        '
        'ProgressBar2
        '
        Me.ProgressBar2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProgressBar2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ProgressBar2.Location = New System.Drawing.Point(12, 72)
        Me.ProgressBar2.Maximum = 2050
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(267, 13)
        Me.ProgressBar2.Step = 1
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar2.TabIndex = 97
        '
        'RfIdLabel
        '
        Me.RfIdLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RfIdLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RfIdLabel.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.RfIdLabel.Location = New System.Drawing.Point(60, 196)
        Me.RfIdLabel.Name = "RfIdLabel"
        Me.RfIdLabel.Size = New System.Drawing.Size(80, 16)
        Me.RfIdLabel.TabIndex = 98
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.White
        Me.MessageLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MessageLabel.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 104)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(268, 31)
        Me.MessageLabel.TabIndex = 99
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BsRadio)
        Me.GroupBox4.Controls.Add(Me.RptRadio)
        Me.GroupBox4.Controls.Add(Me.HsRadio)
        Me.GroupBox4.Location = New System.Drawing.Point(344, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(324, 32)
        Me.GroupBox4.TabIndex = 100
        Me.GroupBox4.TabStop = false
        '
        'BsRadio
        '
        Me.BsRadio.Location = New System.Drawing.Point(236, 8)
        Me.BsRadio.Name = "BsRadio"
        Me.BsRadio.Size = New System.Drawing.Size(64, 19)
        Me.BsRadio.TabIndex = 2
        Me.BsRadio.TabStop = true
        Me.BsRadio.Text = "Base"
        Me.BsRadio.UseVisualStyleBackColor = true
        '
        'RptRadio
        '
        Me.RptRadio.Location = New System.Drawing.Point(124, 8)
        Me.RptRadio.Name = "RptRadio"
        Me.RptRadio.Size = New System.Drawing.Size(84, 19)
        Me.RptRadio.TabIndex = 1
        Me.RptRadio.TabStop = true
        Me.RptRadio.Text = "Repeater"
        Me.RptRadio.UseVisualStyleBackColor = true
        '
        'HsRadio
        '
        Me.HsRadio.Location = New System.Drawing.Point(12, 8)
        Me.HsRadio.Name = "HsRadio"
        Me.HsRadio.Size = New System.Drawing.Size(84, 19)
        Me.HsRadio.TabIndex = 0
        Me.HsRadio.TabStop = true
        Me.HsRadio.Text = "Hand Set"
        Me.HsRadio.UseVisualStyleBackColor = true
        '
        'US_HS
        '
        Me.US_HS.Location = New System.Drawing.Point(20, 504)
        Me.US_HS.Name = "US_HS"
        Me.US_HS.Size = New System.Drawing.Size(60, 24)
        Me.US_HS.TabIndex = 101
        Me.US_HS.Text = "US"
        Me.US_HS.UseVisualStyleBackColor = true
        '
        'EU_HS
        '
        Me.EU_HS.Location = New System.Drawing.Point(84, 504)
        Me.EU_HS.Name = "EU_HS"
        Me.EU_HS.Size = New System.Drawing.Size(60, 24)
        Me.EU_HS.TabIndex = 102
        Me.EU_HS.Text = "EU"
        Me.EU_HS.UseVisualStyleBackColor = true
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(172, 504)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 103
        Me.Button1.Text = "Version"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'TxDevTest
        '
        Me.TxDevTest.Location = New System.Drawing.Point(348, 488)
        Me.TxDevTest.Name = "TxDevTest"
        Me.TxDevTest.Size = New System.Drawing.Size(88, 24)
        Me.TxDevTest.TabIndex = 104
        Me.TxDevTest.Text = "TxDevMode"
        Me.TxDevTest.UseVisualStyleBackColor = true
        '
        'TxDevAnt
        '
        Me.TxDevAnt.Location = New System.Drawing.Point(604, 488)
        Me.TxDevAnt.Name = "TxDevAnt"
        Me.TxDevAnt.Size = New System.Drawing.Size(44, 24)
        Me.TxDevAnt.TabIndex = 105
        Me.TxDevAnt.Text = "Ant"
        Me.TxDevAnt.UseVisualStyleBackColor = true
        '
        'TxDevSlot
        '
        Me.TxDevSlot.Location = New System.Drawing.Point(552, 488)
        Me.TxDevSlot.Name = "TxDevSlot"
        Me.TxDevSlot.Size = New System.Drawing.Size(40, 24)
        Me.TxDevSlot.TabIndex = 106
        Me.TxDevSlot.Text = "Slot"
        Me.TxDevSlot.UseVisualStyleBackColor = true
        '
        'DialComm1
        '
        Me.DialComm1.BackColor = System.Drawing.Color.White
        Me.DialComm1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DialComm1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DialComm1.Location = New System.Drawing.Point(344, 464)
        Me.DialComm1.Name = "DialComm1"
        Me.DialComm1.Size = New System.Drawing.Size(96, 16)
        Me.DialComm1.TabIndex = 107
        Me.DialComm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialComm2
        '
        Me.DialComm2.BackColor = System.Drawing.Color.White
        Me.DialComm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DialComm2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DialComm2.Location = New System.Drawing.Point(448, 464)
        Me.DialComm2.Name = "DialComm2"
        Me.DialComm2.Size = New System.Drawing.Size(44, 16)
        Me.DialComm2.TabIndex = 108
        Me.DialComm2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialComm3
        '
        Me.DialComm3.BackColor = System.Drawing.Color.White
        Me.DialComm3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DialComm3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DialComm3.Location = New System.Drawing.Point(500, 464)
        Me.DialComm3.Name = "DialComm3"
        Me.DialComm3.Size = New System.Drawing.Size(44, 16)
        Me.DialComm3.TabIndex = 109
        Me.DialComm3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialComm4
        '
        Me.DialComm4.BackColor = System.Drawing.Color.White
        Me.DialComm4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DialComm4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DialComm4.Location = New System.Drawing.Point(552, 464)
        Me.DialComm4.Name = "DialComm4"
        Me.DialComm4.Size = New System.Drawing.Size(44, 16)
        Me.DialComm4.TabIndex = 110
        Me.DialComm4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialComm5
        '
        Me.DialComm5.BackColor = System.Drawing.Color.White
        Me.DialComm5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DialComm5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DialComm5.Location = New System.Drawing.Point(604, 464)
        Me.DialComm5.Name = "DialComm5"
        Me.DialComm5.Size = New System.Drawing.Size(44, 16)
        Me.DialComm5.TabIndex = 111
        Me.DialComm5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxDevCh
        '
        Me.TxDevCh.Location = New System.Drawing.Point(444, 488)
        Me.TxDevCh.Name = "TxDevCh"
        Me.TxDevCh.Size = New System.Drawing.Size(48, 24)
        Me.TxDevCh.TabIndex = 112
        Me.TxDevCh.Text = "Chan"
        Me.TxDevCh.UseVisualStyleBackColor = true
        '
        'TxDevData
        '
        Me.TxDevData.Location = New System.Drawing.Point(500, 488)
        Me.TxDevData.Name = "TxDevData"
        Me.TxDevData.Size = New System.Drawing.Size(44, 24)
        Me.TxDevData.TabIndex = 113
        Me.TxDevData.Text = "Data"
        Me.TxDevData.UseVisualStyleBackColor = true
        '
        'Tbr6Mode
        '
        Me.Tbr6Mode.Location = New System.Drawing.Point(348, 520)
        Me.Tbr6Mode.Name = "Tbr6Mode"
        Me.Tbr6Mode.Size = New System.Drawing.Size(88, 24)
        Me.Tbr6Mode.TabIndex = 114
        Me.Tbr6Mode.Text = "TBR6 Mode"
        Me.Tbr6Mode.UseVisualStyleBackColor = true
        '
        'Tbr6Ant
        '
        Me.Tbr6Ant.Location = New System.Drawing.Point(500, 520)
        Me.Tbr6Ant.Name = "Tbr6Ant"
        Me.Tbr6Ant.Size = New System.Drawing.Size(44, 24)
        Me.Tbr6Ant.TabIndex = 115
        Me.Tbr6Ant.Text = "Ant"
        Me.Tbr6Ant.UseVisualStyleBackColor = true
        '
        'Tbr6Slot
        '
        Me.Tbr6Slot.Location = New System.Drawing.Point(444, 520)
        Me.Tbr6Slot.Name = "Tbr6Slot"
        Me.Tbr6Slot.Size = New System.Drawing.Size(48, 24)
        Me.Tbr6Slot.TabIndex = 116
        Me.Tbr6Slot.Text = "Slot"
        Me.Tbr6Slot.UseVisualStyleBackColor = true
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = true
        Me.CheckBox1.Checked = true
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(344, 140)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 117
        Me.CheckBox1.UseVisualStyleBackColor = true
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GroupBox5.Controls.Add(Me.RegCheckBox)
        Me.GroupBox5.Controls.Add(Me.AdjCheckBox)
        Me.GroupBox5.Controls.Add(Me.Nation1)
        Me.GroupBox5.Controls.Add(Me.Nation2)
        Me.GroupBox5.Controls.Add(Me.Nation0)
        Me.GroupBox5.Location = New System.Drawing.Point(428, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(145, 80)
        Me.GroupBox5.TabIndex = 118
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "HS Setting"
        '
        'RegCheckBox
        '
        Me.RegCheckBox.AutoSize = true
        Me.RegCheckBox.Location = New System.Drawing.Point(8, 36)
        Me.RegCheckBox.Name = "RegCheckBox"
        Me.RegCheckBox.Size = New System.Drawing.Size(98, 16)
        Me.RegCheckBox.TabIndex = 95
        Me.RegCheckBox.Text = "Regist = Clear"
        Me.RegCheckBox.UseVisualStyleBackColor = true
        '
        'FwReadButton
        '
        Me.FwReadButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.FwReadButton.Location = New System.Drawing.Point(336, 320)
        Me.FwReadButton.Name = "FwReadButton"
        Me.FwReadButton.Size = New System.Drawing.Size(76, 52)
        Me.FwReadButton.TabIndex = 119
        Me.FwReadButton.Text = "FW READ"
        Me.FwReadButton.UseVisualStyleBackColor = false
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Log3)
        Me.GroupBox6.Controls.Add(Me.Log2)
        Me.GroupBox6.Controls.Add(Me.Log1)
        Me.GroupBox6.Controls.Add(Me.DumpName)
        Me.GroupBox6.Controls.Add(Me.StaAdr)
        Me.GroupBox6.Controls.Add(Me.EndAdr)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Location = New System.Drawing.Point(416, 316)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(268, 56)
        Me.GroupBox6.TabIndex = 143
        Me.GroupBox6.TabStop = false
        '
        'Log3
        '
        Me.Log3.AutoSize = true
        Me.Log3.Location = New System.Drawing.Point(180, 32)
        Me.Log3.Name = "Log3"
        Me.Log3.Size = New System.Drawing.Size(43, 16)
        Me.Log3.TabIndex = 140
        Me.Log3.TabStop = true
        Me.Log3.Text = "ALL"
        Me.Log3.UseVisualStyleBackColor = true
        '
        'Log2
        '
        Me.Log2.AutoSize = true
        Me.Log2.Location = New System.Drawing.Point(92, 32)
        Me.Log2.Name = "Log2"
        Me.Log2.Size = New System.Drawing.Size(51, 16)
        Me.Log2.TabIndex = 139
        Me.Log2.TabStop = true
        Me.Log2.Text = "LOG2"
        Me.Log2.UseVisualStyleBackColor = true
        '
        'Log1
        '
        Me.Log1.AutoSize = true
        Me.Log1.Location = New System.Drawing.Point(8, 32)
        Me.Log1.Name = "Log1"
        Me.Log1.Size = New System.Drawing.Size(51, 16)
        Me.Log1.TabIndex = 138
        Me.Log1.TabStop = true
        Me.Log1.Text = "LOG1"
        Me.Log1.UseVisualStyleBackColor = true
        '
        'DumpName
        '
        Me.DumpName.Location = New System.Drawing.Point(4, 8)
        Me.DumpName.Name = "DumpName"
        Me.DumpName.Size = New System.Drawing.Size(100, 21)
        Me.DumpName.TabIndex = 133
        Me.DumpName.Text = "DUMP.TXT"
        '
        'StaAdr
        '
        Me.StaAdr.Location = New System.Drawing.Point(140, 8)
        Me.StaAdr.Name = "StaAdr"
        Me.StaAdr.Size = New System.Drawing.Size(52, 21)
        Me.StaAdr.TabIndex = 134
        Me.StaAdr.Text = "700000"
        Me.StaAdr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EndAdr
        '
        Me.EndAdr.Location = New System.Drawing.Point(208, 8)
        Me.EndAdr.Name = "EndAdr"
        Me.EndAdr.Size = New System.Drawing.Size(52, 21)
        Me.EndAdr.TabIndex = 135
        Me.EndAdr.Text = "2000"
        Me.EndAdr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(196, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 14)
        Me.Label10.TabIndex = 136
        Me.Label10.Text = "-"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(112, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 14)
        Me.Label11.TabIndex = 137
        Me.Label11.Text = "Adr"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(692, 696)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.FwReadButton)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Tbr6Slot)
        Me.Controls.Add(Me.Tbr6Ant)
        Me.Controls.Add(Me.Tbr6Mode)
        Me.Controls.Add(Me.TxDevData)
        Me.Controls.Add(Me.TxDevCh)
        Me.Controls.Add(Me.DialComm5)
        Me.Controls.Add(Me.DialComm4)
        Me.Controls.Add(Me.DialComm3)
        Me.Controls.Add(Me.DialComm2)
        Me.Controls.Add(Me.DialComm1)
        Me.Controls.Add(Me.TxDevSlot)
        Me.Controls.Add(Me.TxDevAnt)
        Me.Controls.Add(Me.TxDevTest)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.EU_HS)
        Me.Controls.Add(Me.US_HS)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.RfIdLabel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.DummyButton)
        Me.Controls.Add(Me.USEU)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.IncrCheckBox)
        Me.Controls.Add(Me.IdTextBox)
        Me.Controls.Add(Me.IdCheckBox)
        Me.Controls.Add(Me.AutoDetCheck)
        Me.Controls.Add(Me.FwOnlyCheck)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nvCombo)
        Me.Controls.Add(Me.fwCombo)
        Me.Controls.Add(Me.mainButton)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.NvReadButton)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.NvSendButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FwSendButton)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.NvFileName)
        Me.Controls.Add(Me.FwFileName)
        Me.Controls.Add(Me.rdNvData)
        Me.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximumSize = New System.Drawing.Size(698, 728)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "QuattroWriter36"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
