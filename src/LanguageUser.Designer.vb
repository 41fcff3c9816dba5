<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguageUser
    Inherits nordeRen.FormBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextRepeatstr = New System.Windows.Forms.TextBox
        Me.TextMutestr = New System.Windows.Forms.TextBox
        Me.TextRepeatanswerno = New System.Windows.Forms.TextBox
        Me.TextRepeatansweryes = New System.Windows.Forms.TextBox
        Me.TextRatedowncmd = New System.Windows.Forms.TextBox
        Me.TextRateupcmd = New System.Windows.Forms.TextBox
        Me.TextVolumedowncmd = New System.Windows.Forms.TextBox
        Me.TextVolumeupcmd = New System.Windows.Forms.TextBox
        Me.TextWhatcanisay = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextMicstroff = New System.Windows.Forms.TextBox
        Me.TextMicstron = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextWrmcmd = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextWrmcmdask = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextRepeatstr
        '
        Me.TextRepeatstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextRepeatstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRepeatstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRepeatstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRepeatstr.Location = New System.Drawing.Point(512, 189)
        Me.TextRepeatstr.Name = "TextRepeatstr"
        Me.TextRepeatstr.Size = New System.Drawing.Size(228, 20)
        Me.TextRepeatstr.TabIndex = 7
        Me.TextRepeatstr.Tag = "[LANGUAGE]|REPEATSTR"
        '
        'TextMutestr
        '
        Me.TextMutestr.BackColor = System.Drawing.Color.SlateGray
        Me.TextMutestr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMutestr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMutestr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMutestr.Location = New System.Drawing.Point(512, 164)
        Me.TextMutestr.Name = "TextMutestr"
        Me.TextMutestr.Size = New System.Drawing.Size(228, 20)
        Me.TextMutestr.TabIndex = 6
        Me.TextMutestr.Tag = "[LANGUAGE]|MUTESTR"
        '
        'TextRepeatanswerno
        '
        Me.TextRepeatanswerno.BackColor = System.Drawing.Color.SlateGray
        Me.TextRepeatanswerno.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRepeatanswerno.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRepeatanswerno.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRepeatanswerno.Location = New System.Drawing.Point(512, 239)
        Me.TextRepeatanswerno.Name = "TextRepeatanswerno"
        Me.TextRepeatanswerno.Size = New System.Drawing.Size(228, 20)
        Me.TextRepeatanswerno.TabIndex = 9
        Me.TextRepeatanswerno.Tag = "[LANGUAGE]|REPEATANSWERNO"
        '
        'TextRepeatansweryes
        '
        Me.TextRepeatansweryes.BackColor = System.Drawing.Color.SlateGray
        Me.TextRepeatansweryes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRepeatansweryes.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRepeatansweryes.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRepeatansweryes.Location = New System.Drawing.Point(512, 214)
        Me.TextRepeatansweryes.Name = "TextRepeatansweryes"
        Me.TextRepeatansweryes.Size = New System.Drawing.Size(228, 20)
        Me.TextRepeatansweryes.TabIndex = 8
        Me.TextRepeatansweryes.Tag = "[LANGUAGE]|REPEATANSWERYES"
        '
        'TextRatedowncmd
        '
        Me.TextRatedowncmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextRatedowncmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRatedowncmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRatedowncmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRatedowncmd.Location = New System.Drawing.Point(512, 139)
        Me.TextRatedowncmd.Name = "TextRatedowncmd"
        Me.TextRatedowncmd.Size = New System.Drawing.Size(228, 20)
        Me.TextRatedowncmd.TabIndex = 5
        Me.TextRatedowncmd.Tag = "[LANGUAGE]|RATEDOWNCMD"
        '
        'TextRateupcmd
        '
        Me.TextRateupcmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextRateupcmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRateupcmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRateupcmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRateupcmd.Location = New System.Drawing.Point(512, 114)
        Me.TextRateupcmd.Name = "TextRateupcmd"
        Me.TextRateupcmd.Size = New System.Drawing.Size(228, 20)
        Me.TextRateupcmd.TabIndex = 4
        Me.TextRateupcmd.Tag = "[LANGUAGE]|RATEUPCMD"
        '
        'TextVolumedowncmd
        '
        Me.TextVolumedowncmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextVolumedowncmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVolumedowncmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVolumedowncmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVolumedowncmd.Location = New System.Drawing.Point(512, 89)
        Me.TextVolumedowncmd.Name = "TextVolumedowncmd"
        Me.TextVolumedowncmd.Size = New System.Drawing.Size(228, 20)
        Me.TextVolumedowncmd.TabIndex = 3
        Me.TextVolumedowncmd.Tag = "[LANGUAGE]|VOLUMEDOWNCMD"
        '
        'TextVolumeupcmd
        '
        Me.TextVolumeupcmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextVolumeupcmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVolumeupcmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVolumeupcmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVolumeupcmd.Location = New System.Drawing.Point(512, 64)
        Me.TextVolumeupcmd.Name = "TextVolumeupcmd"
        Me.TextVolumeupcmd.Size = New System.Drawing.Size(228, 20)
        Me.TextVolumeupcmd.TabIndex = 2
        Me.TextVolumeupcmd.Tag = "[LANGUAGE]|VOLUMEUPCMD"
        '
        'TextWhatcanisay
        '
        Me.TextWhatcanisay.BackColor = System.Drawing.Color.SlateGray
        Me.TextWhatcanisay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextWhatcanisay.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextWhatcanisay.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextWhatcanisay.Location = New System.Drawing.Point(512, 40)
        Me.TextWhatcanisay.Name = "TextWhatcanisay"
        Me.TextWhatcanisay.Size = New System.Drawing.Size(228, 20)
        Me.TextWhatcanisay.TabIndex = 1
        Me.TextWhatcanisay.Tag = "[LANGUAGE]|WHATCANISAY"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.SlateGray
        Me.Label46.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label46.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label46.Location = New System.Drawing.Point(210, 40)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(302, 20)
        Me.Label46.TabIndex = 70
        Me.Label46.Tag = "WHATCANISAY"
        Me.Label46.Text = "Label46"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(40, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 20)
        Me.Label1.TabIndex = 69
        Me.Label1.Tag = ""
        Me.Label1.Text = "WHATCANISAY"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(210, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 20)
        Me.Label6.TabIndex = 86
        Me.Label6.Tag = "REPEATSTR"
        Me.Label6.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SlateGray
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(40, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(171, 20)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "REPEATSTR"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.SlateGray
        Me.Label25.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Location = New System.Drawing.Point(210, 164)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(302, 20)
        Me.Label25.TabIndex = 84
        Me.Label25.Tag = "MUTESTR"
        Me.Label25.Text = "Label25"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.SlateGray
        Me.Label26.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Location = New System.Drawing.Point(40, 164)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(171, 20)
        Me.Label26.TabIndex = 83
        Me.Label26.Text = "MUTESTR"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.SlateGray
        Me.Label28.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label28.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label28.Location = New System.Drawing.Point(210, 239)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(302, 20)
        Me.Label28.TabIndex = 82
        Me.Label28.Tag = "REPEATANSWERNO"
        Me.Label28.Text = "Label28"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.SlateGray
        Me.Label29.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label29.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label29.Location = New System.Drawing.Point(40, 239)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(171, 20)
        Me.Label29.TabIndex = 81
        Me.Label29.Text = "REPEATANSWERNO"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.SlateGray
        Me.Label31.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label31.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label31.Location = New System.Drawing.Point(210, 214)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(302, 20)
        Me.Label31.TabIndex = 80
        Me.Label31.Tag = "REPEATANSWERYES"
        Me.Label31.Text = "Label31"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.SlateGray
        Me.Label32.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.Location = New System.Drawing.Point(40, 214)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(171, 20)
        Me.Label32.TabIndex = 79
        Me.Label32.Text = "REPEATANSWERYES"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SlateGray
        Me.Label34.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label34.Location = New System.Drawing.Point(210, 139)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(302, 20)
        Me.Label34.TabIndex = 78
        Me.Label34.Tag = "RATEDOWNCMD"
        Me.Label34.Text = "Label34"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.SlateGray
        Me.Label35.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label35.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Location = New System.Drawing.Point(40, 139)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(171, 20)
        Me.Label35.TabIndex = 77
        Me.Label35.Text = "RATEDOWNCMD"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.SlateGray
        Me.Label37.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label37.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label37.Location = New System.Drawing.Point(210, 114)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(302, 20)
        Me.Label37.TabIndex = 76
        Me.Label37.Tag = "RATEUPCMD"
        Me.Label37.Text = "Label37"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.SlateGray
        Me.Label38.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label38.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label38.Location = New System.Drawing.Point(40, 114)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(171, 20)
        Me.Label38.TabIndex = 75
        Me.Label38.Text = "RATEUPCMD"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.SlateGray
        Me.Label40.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label40.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label40.Location = New System.Drawing.Point(210, 89)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(302, 20)
        Me.Label40.TabIndex = 74
        Me.Label40.Tag = "VOLUMEDOWNCMD"
        Me.Label40.Text = "Label40"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.SlateGray
        Me.Label41.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label41.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label41.Location = New System.Drawing.Point(40, 89)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(171, 20)
        Me.Label41.TabIndex = 73
        Me.Label41.Text = "VOLUMEDOWNCMD"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.SlateGray
        Me.Label43.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label43.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label43.Location = New System.Drawing.Point(210, 64)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(302, 20)
        Me.Label43.TabIndex = 72
        Me.Label43.Tag = "VOLUMEUPCMD"
        Me.Label43.Text = "Label43"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(40, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 20)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "VOLUMEUPCMD"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(753, 393)
        Me.Label3.TabIndex = 130
        '
        'TextMicstroff
        '
        Me.TextMicstroff.BackColor = System.Drawing.Color.SlateGray
        Me.TextMicstroff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMicstroff.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMicstroff.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMicstroff.Location = New System.Drawing.Point(512, 289)
        Me.TextMicstroff.Name = "TextMicstroff"
        Me.TextMicstroff.Size = New System.Drawing.Size(228, 20)
        Me.TextMicstroff.TabIndex = 11
        Me.TextMicstroff.Tag = "[LANGUAGE]|MICSTROFF"
        '
        'TextMicstron
        '
        Me.TextMicstron.BackColor = System.Drawing.Color.SlateGray
        Me.TextMicstron.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMicstron.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMicstron.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMicstron.Location = New System.Drawing.Point(512, 264)
        Me.TextMicstron.Name = "TextMicstron"
        Me.TextMicstron.Size = New System.Drawing.Size(228, 20)
        Me.TextMicstron.TabIndex = 10
        Me.TextMicstron.Tag = "[LANGUAGE]|MICSTRON"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(210, 289)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(302, 20)
        Me.Label4.TabIndex = 136
        Me.Label4.Tag = "MICSTROFF"
        Me.Label4.Text = "Label4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(40, 289)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(171, 20)
        Me.Label5.TabIndex = 135
        Me.Label5.Text = "MICSTROFF"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(210, 264)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(302, 20)
        Me.Label8.TabIndex = 134
        Me.Label8.Tag = "MICSTRON"
        Me.Label8.Text = "Label8"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SlateGray
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(40, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(171, 20)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "MICSTRON"
        '
        'TextWrmcmd
        '
        Me.TextWrmcmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextWrmcmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextWrmcmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextWrmcmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextWrmcmd.Location = New System.Drawing.Point(512, 314)
        Me.TextWrmcmd.Name = "TextWrmcmd"
        Me.TextWrmcmd.Size = New System.Drawing.Size(228, 20)
        Me.TextWrmcmd.TabIndex = 12
        Me.TextWrmcmd.Tag = "[LANGUAGE]|WRMCMD"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.SlateGray
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(210, 314)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(302, 20)
        Me.Label10.TabIndex = 139
        Me.Label10.Tag = "WRMCMD"
        Me.Label10.Text = "Label10"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.SlateGray
        Me.Label11.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Location = New System.Drawing.Point(40, 314)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(171, 20)
        Me.Label11.TabIndex = 138
        Me.Label11.Text = "WRMCMD"
        '
        'TextWrmcmdask
        '
        Me.TextWrmcmdask.BackColor = System.Drawing.Color.SlateGray
        Me.TextWrmcmdask.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextWrmcmdask.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextWrmcmdask.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextWrmcmdask.Location = New System.Drawing.Point(512, 339)
        Me.TextWrmcmdask.Name = "TextWrmcmdask"
        Me.TextWrmcmdask.Size = New System.Drawing.Size(228, 20)
        Me.TextWrmcmdask.TabIndex = 13
        Me.TextWrmcmdask.Tag = "[LANGUAGE]|WRMCMDASK"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.SlateGray
        Me.Label12.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(210, 339)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(302, 20)
        Me.Label12.TabIndex = 142
        Me.Label12.Tag = "WRMCMDASK"
        Me.Label12.Text = "Label12"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.SlateGray
        Me.Label13.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Location = New System.Drawing.Point(40, 339)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(171, 20)
        Me.Label13.TabIndex = 141
        Me.Label13.Text = "WRMCMDASK"
        '
        'LanguageUser
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.TextWrmcmdask)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextWrmcmd)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextMicstroff)
        Me.Controls.Add(Me.TextMicstron)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextRepeatstr)
        Me.Controls.Add(Me.TextMutestr)
        Me.Controls.Add(Me.TextRepeatanswerno)
        Me.Controls.Add(Me.TextRepeatansweryes)
        Me.Controls.Add(Me.TextRatedowncmd)
        Me.Controls.Add(Me.TextRateupcmd)
        Me.Controls.Add(Me.TextVolumedowncmd)
        Me.Controls.Add(Me.TextVolumeupcmd)
        Me.Controls.Add(Me.TextWhatcanisay)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LanguageUser"
        Me.Text = "LanguageUser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextRepeatstr As System.Windows.Forms.TextBox
    Friend WithEvents TextMutestr As System.Windows.Forms.TextBox
    Friend WithEvents TextRepeatanswerno As System.Windows.Forms.TextBox
    Friend WithEvents TextRepeatansweryes As System.Windows.Forms.TextBox
    Friend WithEvents TextRatedowncmd As System.Windows.Forms.TextBox
    Friend WithEvents TextRateupcmd As System.Windows.Forms.TextBox
    Friend WithEvents TextVolumedowncmd As System.Windows.Forms.TextBox
    Friend WithEvents TextVolumeupcmd As System.Windows.Forms.TextBox
    Friend WithEvents TextWhatcanisay As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextMicstroff As System.Windows.Forms.TextBox
    Friend WithEvents TextMicstron As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextWrmcmd As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextWrmcmdask As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
