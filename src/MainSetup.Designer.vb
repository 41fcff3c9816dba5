<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainSetup
    Inherits nordeRen.FormBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextVolume = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBatterylevel = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckFullduplex = New System.Windows.Forms.CheckBox
        Me.TextRate = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.StartTagModTxt = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.EndTagModTxt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TTSModTxt = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CheckKeybuffer = New System.Windows.Forms.CheckBox
        Me.CheckEBCDIC = New System.Windows.Forms.CheckBox
        Me.CheckHTTP = New System.Windows.Forms.CheckBox
        Me.HScrollRate = New System.Windows.Forms.HScrollBar
        Me.HScrollBatterylevel = New System.Windows.Forms.HScrollBar
        Me.HScrollVolume = New System.Windows.Forms.HScrollBar
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TTSTxt = New System.Windows.Forms.TextBox
        Me.StartTagTxt = New System.Windows.Forms.TextBox
        Me.EndTagTxt = New System.Windows.Forms.TextBox
        Me.CheckLandscape = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextMinRate = New System.Windows.Forms.TextBox
        Me.TextMaxRate = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextShellParameter = New System.Windows.Forms.TextBox
        Me.TextShellProgram = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextWrmParameter = New System.Windows.Forms.TextBox
        Me.TextWrmProgram = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextTimeout = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextNumOfBuffer = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextDisconnectRepeat = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.CheckRDP = New System.Windows.Forms.CheckBox
        Me.CheckRunAsrAtStartup = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'TextVolume
        '
        Me.TextVolume.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextVolume.Location = New System.Drawing.Point(223, 61)
        Me.TextVolume.Name = "TextVolume"
        Me.TextVolume.Size = New System.Drawing.Size(35, 23)
        Me.TextVolume.TabIndex = 1
        Me.TextVolume.Tag = "[MAIN]|VOLUME"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(15, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 19)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Volume"
        '
        'TextBatterylevel
        '
        Me.TextBatterylevel.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBatterylevel.Location = New System.Drawing.Point(223, 216)
        Me.TextBatterylevel.Name = "TextBatterylevel"
        Me.TextBatterylevel.Size = New System.Drawing.Size(35, 23)
        Me.TextBatterylevel.TabIndex = 3
        Me.TextBatterylevel.Tag = "[MAIN]|BATTERYLEVEL"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(15, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 19)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Battery level"
        '
        'CheckFullduplex
        '
        Me.CheckFullduplex.AutoSize = True
        Me.CheckFullduplex.BackColor = System.Drawing.Color.SlateGray
        Me.CheckFullduplex.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFullduplex.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFullduplex.Location = New System.Drawing.Point(289, 140)
        Me.CheckFullduplex.Name = "CheckFullduplex"
        Me.CheckFullduplex.Size = New System.Drawing.Size(98, 23)
        Me.CheckFullduplex.TabIndex = 7
        Me.CheckFullduplex.Tag = "[MAIN]|FULLDUPLEX"
        Me.CheckFullduplex.Text = "Full duplex"
        Me.CheckFullduplex.UseVisualStyleBackColor = False
        '
        'TextRate
        '
        Me.TextRate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextRate.Location = New System.Drawing.Point(223, 98)
        Me.TextRate.Name = "TextRate"
        Me.TextRate.Size = New System.Drawing.Size(35, 23)
        Me.TextRate.TabIndex = 2
        Me.TextRate.Tag = "[MAIN]|RATE"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(15, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 19)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Rate"
        '
        'StartTagModTxt
        '
        Me.StartTagModTxt.BackColor = System.Drawing.Color.SlateGray
        Me.StartTagModTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartTagModTxt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTagModTxt.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.StartTagModTxt.Location = New System.Drawing.Point(198, 290)
        Me.StartTagModTxt.Name = "StartTagModTxt"
        Me.StartTagModTxt.ReadOnly = True
        Me.StartTagModTxt.Size = New System.Drawing.Size(60, 23)
        Me.StartTagModTxt.TabIndex = 28
        Me.StartTagModTxt.TabStop = False
        Me.StartTagModTxt.Tag = "[MAIN]|STARTSPEAK"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.SlateGray
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(15, 290)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 19)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Starting tag"
        '
        'EndTagModTxt
        '
        Me.EndTagModTxt.BackColor = System.Drawing.Color.SlateGray
        Me.EndTagModTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndTagModTxt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTagModTxt.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.EndTagModTxt.Location = New System.Drawing.Point(198, 328)
        Me.EndTagModTxt.Name = "EndTagModTxt"
        Me.EndTagModTxt.ReadOnly = True
        Me.EndTagModTxt.Size = New System.Drawing.Size(60, 23)
        Me.EndTagModTxt.TabIndex = 30
        Me.EndTagModTxt.TabStop = False
        Me.EndTagModTxt.Tag = "[MAIN]|STOPSPEAK"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(16, 327)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 19)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Ending tag"
        '
        'TTSModTxt
        '
        Me.TTSModTxt.BackColor = System.Drawing.Color.SlateGray
        Me.TTSModTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TTSModTxt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTSModTxt.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TTSModTxt.Location = New System.Drawing.Point(198, 364)
        Me.TTSModTxt.Name = "TTSModTxt"
        Me.TTSModTxt.ReadOnly = True
        Me.TTSModTxt.Size = New System.Drawing.Size(60, 23)
        Me.TTSModTxt.TabIndex = 32
        Me.TTSModTxt.TabStop = False
        Me.TTSModTxt.Tag = "[MAIN]|TTSESC"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.SlateGray
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(16, 364)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 19)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Esc For TTS remapping"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.SlateGray
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(285, 290)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 19)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Log to network"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.ComboBox1.Location = New System.Drawing.Point(398, 289)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(40, 23)
        Me.ComboBox1.TabIndex = 11
        Me.ComboBox1.Tag = "[MAIN]|TCPLOG"
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6"})
        Me.ComboBox2.Location = New System.Drawing.Point(398, 327)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(40, 23)
        Me.ComboBox2.TabIndex = 12
        Me.ComboBox2.Tag = "[MAIN]|LOGTOFILE"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.SlateGray
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Location = New System.Drawing.Point(285, 327)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 19)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Log to disk"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.SlateGray
        Me.CheckBox1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox1.Location = New System.Drawing.Point(289, 168)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(132, 23)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Tag = "[MAIN]|SPELLINGNUMBER"
        Me.CheckBox1.Text = "Spelling number"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(398, 364)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(40, 23)
        Me.TextBox8.TabIndex = 13
        Me.TextBox8.Tag = "[MAIN]|TLW"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.SlateGray
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(285, 363)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 19)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Language"
        '
        'CheckKeybuffer
        '
        Me.CheckKeybuffer.AutoSize = True
        Me.CheckKeybuffer.BackColor = System.Drawing.Color.SlateGray
        Me.CheckKeybuffer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckKeybuffer.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckKeybuffer.Location = New System.Drawing.Point(289, 112)
        Me.CheckKeybuffer.Name = "CheckKeybuffer"
        Me.CheckKeybuffer.Size = New System.Drawing.Size(130, 23)
        Me.CheckKeybuffer.TabIndex = 6
        Me.CheckKeybuffer.Tag = "[MAIN]|KEYBBUF"
        Me.CheckKeybuffer.Text = "Keyboard buffer"
        Me.CheckKeybuffer.UseVisualStyleBackColor = False
        '
        'CheckEBCDIC
        '
        Me.CheckEBCDIC.AutoSize = True
        Me.CheckEBCDIC.BackColor = System.Drawing.Color.SlateGray
        Me.CheckEBCDIC.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEBCDIC.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckEBCDIC.Location = New System.Drawing.Point(289, 84)
        Me.CheckEBCDIC.Name = "CheckEBCDIC"
        Me.CheckEBCDIC.Size = New System.Drawing.Size(68, 23)
        Me.CheckEBCDIC.TabIndex = 5
        Me.CheckEBCDIC.Tag = "[MAIN]|EBCDIC"
        Me.CheckEBCDIC.Text = "AS400"
        Me.CheckEBCDIC.UseVisualStyleBackColor = False
        '
        'CheckHTTP
        '
        Me.CheckHTTP.AutoSize = True
        Me.CheckHTTP.BackColor = System.Drawing.Color.SlateGray
        Me.CheckHTTP.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckHTTP.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckHTTP.Location = New System.Drawing.Point(289, 56)
        Me.CheckHTTP.Name = "CheckHTTP"
        Me.CheckHTTP.Size = New System.Drawing.Size(56, 23)
        Me.CheckHTTP.TabIndex = 4
        Me.CheckHTTP.Tag = "[MAIN]|HTTP"
        Me.CheckHTTP.Text = "Http"
        Me.CheckHTTP.UseVisualStyleBackColor = False
        '
        'HScrollRate
        '
        Me.HScrollRate.Location = New System.Drawing.Point(112, 102)
        Me.HScrollRate.Name = "HScrollRate"
        Me.HScrollRate.Size = New System.Drawing.Size(102, 15)
        Me.HScrollRate.TabIndex = 44
        '
        'HScrollBatterylevel
        '
        Me.HScrollBatterylevel.Location = New System.Drawing.Point(112, 220)
        Me.HScrollBatterylevel.Name = "HScrollBatterylevel"
        Me.HScrollBatterylevel.Size = New System.Drawing.Size(102, 15)
        Me.HScrollBatterylevel.TabIndex = 45
        '
        'HScrollVolume
        '
        Me.HScrollVolume.Location = New System.Drawing.Point(112, 65)
        Me.HScrollVolume.Name = "HScrollVolume"
        Me.HScrollVolume.Size = New System.Drawing.Size(102, 15)
        Me.HScrollVolume.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(278, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 228)
        Me.Label6.TabIndex = 49
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.SlateGray
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(278, 283)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 109)
        Me.Label13.TabIndex = 50
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(8, 261)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 131)
        Me.Label3.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 206)
        Me.Label2.TabIndex = 47
        '
        'TTSTxt
        '
        Me.TTSTxt.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TTSTxt.Location = New System.Drawing.Point(170, 364)
        Me.TTSTxt.Name = "TTSTxt"
        Me.TTSTxt.Size = New System.Drawing.Size(23, 23)
        Me.TTSTxt.TabIndex = 16
        '
        'StartTagTxt
        '
        Me.StartTagTxt.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.StartTagTxt.Location = New System.Drawing.Point(128, 290)
        Me.StartTagTxt.Name = "StartTagTxt"
        Me.StartTagTxt.Size = New System.Drawing.Size(65, 23)
        Me.StartTagTxt.TabIndex = 14
        '
        'EndTagTxt
        '
        Me.EndTagTxt.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.EndTagTxt.Location = New System.Drawing.Point(128, 327)
        Me.EndTagTxt.Name = "EndTagTxt"
        Me.EndTagTxt.Size = New System.Drawing.Size(65, 23)
        Me.EndTagTxt.TabIndex = 15
        '
        'CheckLandscape
        '
        Me.CheckLandscape.AutoSize = True
        Me.CheckLandscape.BackColor = System.Drawing.Color.SlateGray
        Me.CheckLandscape.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckLandscape.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckLandscape.Location = New System.Drawing.Point(289, 196)
        Me.CheckLandscape.Name = "CheckLandscape"
        Me.CheckLandscape.Size = New System.Drawing.Size(115, 23)
        Me.CheckLandscape.TabIndex = 10
        Me.CheckLandscape.Tag = "[MAIN]|LANDSCAPE"
        Me.CheckLandscape.Text = "Landscape UI"
        Me.CheckLandscape.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.SlateGray
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(15, 139)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 19)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Minimum Rate"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.SlateGray
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Location = New System.Drawing.Point(15, 177)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 19)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Maximum Rate"
        '
        'TextMinRate
        '
        Me.TextMinRate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMinRate.Location = New System.Drawing.Point(223, 139)
        Me.TextMinRate.Name = "TextMinRate"
        Me.TextMinRate.Size = New System.Drawing.Size(35, 23)
        Me.TextMinRate.TabIndex = 53
        Me.TextMinRate.Tag = "[MAIN]|RATEMINLEVEL"
        '
        'TextMaxRate
        '
        Me.TextMaxRate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMaxRate.Location = New System.Drawing.Point(223, 177)
        Me.TextMaxRate.Name = "TextMaxRate"
        Me.TextMaxRate.Size = New System.Drawing.Size(35, 23)
        Me.TextMaxRate.TabIndex = 54
        Me.TextMaxRate.Tag = "[MAIN]|RATEMAXLEVEL"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.SlateGray
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(454, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(327, 303)
        Me.Label16.TabIndex = 55
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.SlateGray
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(8, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(440, 34)
        Me.Label17.TabIndex = 56
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.SlateGray
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(454, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(327, 34)
        Me.Label18.TabIndex = 57
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.SlateGray
        Me.Label19.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label19.Location = New System.Drawing.Point(187, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 29)
        Me.Label19.TabIndex = 58
        Me.Label19.Text = "MAIN"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.SlateGray
        Me.Label20.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Location = New System.Drawing.Point(568, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 29)
        Me.Label20.TabIndex = 59
        Me.Label20.Text = "SYSTEM"
        '
        'TextShellParameter
        '
        Me.TextShellParameter.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextShellParameter.Location = New System.Drawing.Point(613, 105)
        Me.TextShellParameter.Name = "TextShellParameter"
        Me.TextShellParameter.Size = New System.Drawing.Size(148, 23)
        Me.TextShellParameter.TabIndex = 63
        Me.TextShellParameter.Tag = "[SYSTEM]|SHELLPARAMETER"
        '
        'TextShellProgram
        '
        Me.TextShellProgram.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextShellProgram.Location = New System.Drawing.Point(613, 67)
        Me.TextShellProgram.Name = "TextShellProgram"
        Me.TextShellProgram.Size = New System.Drawing.Size(148, 23)
        Me.TextShellProgram.TabIndex = 62
        Me.TextShellProgram.Tag = "[SYSTEM]|SHELLPROGRAM"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.SlateGray
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.Location = New System.Drawing.Point(459, 105)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(144, 19)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Auto start Parameter"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.SlateGray
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Location = New System.Drawing.Point(459, 67)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(135, 19)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Auto start program "
        '
        'TextWrmParameter
        '
        Me.TextWrmParameter.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextWrmParameter.Location = New System.Drawing.Point(613, 182)
        Me.TextWrmParameter.Name = "TextWrmParameter"
        Me.TextWrmParameter.Size = New System.Drawing.Size(148, 23)
        Me.TextWrmParameter.TabIndex = 67
        Me.TextWrmParameter.Tag = "[SYSTEM]|WRMPARAMETER"
        '
        'TextWrmProgram
        '
        Me.TextWrmProgram.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextWrmProgram.Location = New System.Drawing.Point(613, 144)
        Me.TextWrmProgram.Name = "TextWrmProgram"
        Me.TextWrmProgram.Size = New System.Drawing.Size(148, 23)
        Me.TextWrmProgram.TabIndex = 66
        Me.TextWrmProgram.Tag = "[SYSTEM]|WRMPROGRAM"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.SlateGray
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label23.Location = New System.Drawing.Point(459, 182)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(126, 19)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Reboot Parameter"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.SlateGray
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.Location = New System.Drawing.Point(459, 144)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(113, 19)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "Reboot Program"
        '
        'TextTimeout
        '
        Me.TextTimeout.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTimeout.Location = New System.Drawing.Point(726, 227)
        Me.TextTimeout.Name = "TextTimeout"
        Me.TextTimeout.Size = New System.Drawing.Size(35, 23)
        Me.TextTimeout.TabIndex = 69
        Me.TextTimeout.Tag = "[SYSTEM]|TIMEOUT"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.SlateGray
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Location = New System.Drawing.Point(466, 231)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(128, 19)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "Timeout (minutes)"
        '
        'TextNumOfBuffer
        '
        Me.TextNumOfBuffer.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNumOfBuffer.Location = New System.Drawing.Point(726, 314)
        Me.TextNumOfBuffer.Name = "TextNumOfBuffer"
        Me.TextNumOfBuffer.Size = New System.Drawing.Size(35, 23)
        Me.TextNumOfBuffer.TabIndex = 71
        Me.TextNumOfBuffer.Tag = "[SYSTEM]|NUMOFBUFFER"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.SlateGray
        Me.Label26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Location = New System.Drawing.Point(466, 318)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(99, 19)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "Num of Buffer"
        '
        'TextDisconnectRepeat
        '
        Me.TextDisconnectRepeat.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDisconnectRepeat.Location = New System.Drawing.Point(726, 271)
        Me.TextDisconnectRepeat.Name = "TextDisconnectRepeat"
        Me.TextDisconnectRepeat.Size = New System.Drawing.Size(35, 23)
        Me.TextDisconnectRepeat.TabIndex = 73
        Me.TextDisconnectRepeat.Tag = "[SYSTEM]|DISCONNECT_REPEAT_TIME"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.SlateGray
        Me.Label27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label27.Location = New System.Drawing.Point(466, 271)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(242, 19)
        Me.Label27.TabIndex = 72
        Me.Label27.Text = "Disconnect Warning Repeat Interval"
        '
        'CheckRDP
        '
        Me.CheckRDP.AutoSize = True
        Me.CheckRDP.BackColor = System.Drawing.Color.SlateGray
        Me.CheckRDP.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRDP.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRDP.Location = New System.Drawing.Point(289, 224)
        Me.CheckRDP.Name = "CheckRDP"
        Me.CheckRDP.Size = New System.Drawing.Size(135, 23)
        Me.CheckRDP.TabIndex = 74
        Me.CheckRDP.Tag = "[MAIN]|RDP"
        Me.CheckRDP.Text = "Remote Desktop"
        Me.CheckRDP.UseVisualStyleBackColor = False
        '
        'CheckRunAsrAtStartup
        '
        Me.CheckRunAsrAtStartup.AutoSize = True
        Me.CheckRunAsrAtStartup.BackColor = System.Drawing.Color.SlateGray
        Me.CheckRunAsrAtStartup.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRunAsrAtStartup.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRunAsrAtStartup.Location = New System.Drawing.Point(289, 252)
        Me.CheckRunAsrAtStartup.Name = "CheckRunAsrAtStartup"
        Me.CheckRunAsrAtStartup.Size = New System.Drawing.Size(146, 23)
        Me.CheckRunAsrAtStartup.TabIndex = 75
        Me.CheckRunAsrAtStartup.Tag = "[MAIN]|RUNASRATSTARTUP"
        Me.CheckRunAsrAtStartup.Text = "Run Asr At Startup"
        Me.CheckRunAsrAtStartup.UseVisualStyleBackColor = False
        '
        'MainSetup
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.CheckRunAsrAtStartup)
        Me.Controls.Add(Me.CheckRDP)
        Me.Controls.Add(Me.TextDisconnectRepeat)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextNumOfBuffer)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TextTimeout)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TextWrmParameter)
        Me.Controls.Add(Me.TextWrmProgram)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TextShellParameter)
        Me.Controls.Add(Me.TextShellProgram)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextMaxRate)
        Me.Controls.Add(Me.TextMinRate)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.CheckLandscape)
        Me.Controls.Add(Me.EndTagTxt)
        Me.Controls.Add(Me.StartTagTxt)
        Me.Controls.Add(Me.TTSTxt)
        Me.Controls.Add(Me.HScrollVolume)
        Me.Controls.Add(Me.HScrollBatterylevel)
        Me.Controls.Add(Me.HScrollRate)
        Me.Controls.Add(Me.CheckKeybuffer)
        Me.Controls.Add(Me.CheckEBCDIC)
        Me.Controls.Add(Me.CheckHTTP)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TTSModTxt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.EndTagModTxt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.StartTagModTxt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextRate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckFullduplex)
        Me.Controls.Add(Me.TextBatterylevel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextVolume)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MainSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBatterylevel As System.Windows.Forms.TextBox
    Friend WithEvents TextRate As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StartTagModTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents EndTagModTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TTSModTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckKeybuffer As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEBCDIC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHTTP As System.Windows.Forms.CheckBox
    Friend WithEvents HScrollRate As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBatterylevel As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollVolume As System.Windows.Forms.HScrollBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TTSTxt As System.Windows.Forms.TextBox
    Friend WithEvents StartTagTxt As System.Windows.Forms.TextBox
    Friend WithEvents EndTagTxt As System.Windows.Forms.TextBox
    Friend WithEvents CheckLandscape As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckFullduplex As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextMinRate As System.Windows.Forms.TextBox
    Friend WithEvents TextMaxRate As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextShellParameter As System.Windows.Forms.TextBox
    Friend WithEvents TextShellProgram As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextWrmParameter As System.Windows.Forms.TextBox
    Friend WithEvents TextWrmProgram As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextNumOfBuffer As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextDisconnectRepeat As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CheckRDP As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRunAsrAtStartup As System.Windows.Forms.CheckBox
End Class
