<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Language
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextVocestarted = New System.Windows.Forms.TextBox()
        Me.TextConfirmphrase = New System.Windows.Forms.TextBox()
        Me.TextMuteonphrase = New System.Windows.Forms.TextBox()
        Me.TextMuteoffphrase = New System.Windows.Forms.TextBox()
        Me.TextRateupstr = New System.Windows.Forms.TextBox()
        Me.TextVolumedownstr = New System.Windows.Forms.TextBox()
        Me.TextVolumeupstr = New System.Windows.Forms.TextBox()
        Me.TextMuteoffwarning = New System.Windows.Forms.TextBox()
        Me.TextBatterywarning = New System.Windows.Forms.TextBox()
        Me.TextRatedownstr = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextDisconnectstr = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextWrmstr = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.SlateGray
        Me.Label25.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Location = New System.Drawing.Point(210, 214)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(302, 20)
        Me.Label25.TabIndex = 46
        Me.Label25.Tag = "RATEUPSTR"
        Me.Label25.Text = "Label25"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.SlateGray
        Me.Label26.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Location = New System.Drawing.Point(40, 214)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(171, 20)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "RATEUPSTR"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.SlateGray
        Me.Label28.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label28.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label28.Location = New System.Drawing.Point(210, 189)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(302, 20)
        Me.Label28.TabIndex = 43
        Me.Label28.Tag = "VOLUMEDOWNSTR"
        Me.Label28.Text = "Label28"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.SlateGray
        Me.Label29.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label29.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label29.Location = New System.Drawing.Point(40, 189)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(171, 20)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "VOLUMEDOWNSTR"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.SlateGray
        Me.Label31.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label31.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label31.Location = New System.Drawing.Point(210, 164)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(302, 20)
        Me.Label31.TabIndex = 40
        Me.Label31.Tag = "VOLUMEUPSTR"
        Me.Label31.Text = "Label31"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.SlateGray
        Me.Label32.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.Location = New System.Drawing.Point(40, 164)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(171, 20)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "VOLUMEUPSTR"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SlateGray
        Me.Label34.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label34.Location = New System.Drawing.Point(210, 139)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(302, 20)
        Me.Label34.TabIndex = 37
        Me.Label34.Tag = "MUTEOFFWARNING"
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
        Me.Label35.TabIndex = 36
        Me.Label35.Text = "MUTEOFFWARNING"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.SlateGray
        Me.Label37.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label37.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label37.Location = New System.Drawing.Point(210, 114)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(302, 20)
        Me.Label37.TabIndex = 34
        Me.Label37.Tag = "MUTEONPHRASE"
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
        Me.Label38.TabIndex = 33
        Me.Label38.Text = "MUTEONPHRASE"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.SlateGray
        Me.Label40.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label40.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label40.Location = New System.Drawing.Point(210, 89)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(302, 20)
        Me.Label40.TabIndex = 31
        Me.Label40.Tag = "MUTEOFFPHRASE"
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
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "MUTEOFFPHRASE"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.SlateGray
        Me.Label43.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label43.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label43.Location = New System.Drawing.Point(210, 64)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(302, 20)
        Me.Label43.TabIndex = 28
        Me.Label43.Tag = "CONFIRMPHRASE"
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
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "CONFIRMPHRASE"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.SlateGray
        Me.Label46.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label46.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label46.Location = New System.Drawing.Point(210, 40)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(302, 20)
        Me.Label46.TabIndex = 25
        Me.Label46.Tag = "VOCESTARTED"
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
        Me.Label1.TabIndex = 24
        Me.Label1.Tag = ""
        Me.Label1.Text = "VOCESTARTED"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(210, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(302, 20)
        Me.Label3.TabIndex = 52
        Me.Label3.Tag = "BATTERYWARNING"
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(40, 264)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 20)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "BATTERYWARNING"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(210, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 20)
        Me.Label6.TabIndex = 49
        Me.Label6.Tag = "RATEDOWNSTR"
        Me.Label6.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SlateGray
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(40, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(171, 20)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "RATEDOWNSTR"
        '
        'TextVocestarted
        '
        Me.TextVocestarted.BackColor = System.Drawing.Color.SlateGray
        Me.TextVocestarted.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVocestarted.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVocestarted.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVocestarted.Location = New System.Drawing.Point(512, 40)
        Me.TextVocestarted.Name = "TextVocestarted"
        Me.TextVocestarted.Size = New System.Drawing.Size(228, 20)
        Me.TextVocestarted.TabIndex = 1
        Me.TextVocestarted.Tag = "[LANGUAGE]|VOCESTARTED"
        '
        'TextConfirmphrase
        '
        Me.TextConfirmphrase.BackColor = System.Drawing.Color.SlateGray
        Me.TextConfirmphrase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConfirmphrase.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextConfirmphrase.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextConfirmphrase.Location = New System.Drawing.Point(512, 64)
        Me.TextConfirmphrase.Name = "TextConfirmphrase"
        Me.TextConfirmphrase.Size = New System.Drawing.Size(228, 20)
        Me.TextConfirmphrase.TabIndex = 2
        Me.TextConfirmphrase.Tag = "[LANGUAGE]|CONFIRMPHRASE"
        '
        'TextMuteonphrase
        '
        Me.TextMuteonphrase.BackColor = System.Drawing.Color.SlateGray
        Me.TextMuteonphrase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMuteonphrase.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMuteonphrase.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMuteonphrase.Location = New System.Drawing.Point(512, 114)
        Me.TextMuteonphrase.Name = "TextMuteonphrase"
        Me.TextMuteonphrase.Size = New System.Drawing.Size(228, 20)
        Me.TextMuteonphrase.TabIndex = 4
        Me.TextMuteonphrase.Tag = "[LANGUAGE]|MUTEONPHRASE"
        '
        'TextMuteoffphrase
        '
        Me.TextMuteoffphrase.BackColor = System.Drawing.Color.SlateGray
        Me.TextMuteoffphrase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMuteoffphrase.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMuteoffphrase.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMuteoffphrase.Location = New System.Drawing.Point(512, 89)
        Me.TextMuteoffphrase.Name = "TextMuteoffphrase"
        Me.TextMuteoffphrase.Size = New System.Drawing.Size(228, 20)
        Me.TextMuteoffphrase.TabIndex = 3
        Me.TextMuteoffphrase.Tag = "[LANGUAGE]|MUTEOFFPHRASE"
        '
        'TextRateupstr
        '
        Me.TextRateupstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextRateupstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRateupstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRateupstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRateupstr.Location = New System.Drawing.Point(512, 214)
        Me.TextRateupstr.Name = "TextRateupstr"
        Me.TextRateupstr.Size = New System.Drawing.Size(228, 20)
        Me.TextRateupstr.TabIndex = 8
        Me.TextRateupstr.Tag = "[LANGUAGE]|RATEUPSTR"
        '
        'TextVolumedownstr
        '
        Me.TextVolumedownstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextVolumedownstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVolumedownstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVolumedownstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVolumedownstr.Location = New System.Drawing.Point(512, 189)
        Me.TextVolumedownstr.Name = "TextVolumedownstr"
        Me.TextVolumedownstr.Size = New System.Drawing.Size(228, 20)
        Me.TextVolumedownstr.TabIndex = 7
        Me.TextVolumedownstr.Tag = "[LANGUAGE]|VOLUMEDOWNSTR"
        '
        'TextVolumeupstr
        '
        Me.TextVolumeupstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextVolumeupstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVolumeupstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVolumeupstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVolumeupstr.Location = New System.Drawing.Point(512, 164)
        Me.TextVolumeupstr.Name = "TextVolumeupstr"
        Me.TextVolumeupstr.Size = New System.Drawing.Size(228, 20)
        Me.TextVolumeupstr.TabIndex = 6
        Me.TextVolumeupstr.Tag = "[LANGUAGE]|VOLUMEUPSTR"
        '
        'TextMuteoffwarning
        '
        Me.TextMuteoffwarning.BackColor = System.Drawing.Color.SlateGray
        Me.TextMuteoffwarning.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMuteoffwarning.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMuteoffwarning.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMuteoffwarning.Location = New System.Drawing.Point(512, 139)
        Me.TextMuteoffwarning.Name = "TextMuteoffwarning"
        Me.TextMuteoffwarning.Size = New System.Drawing.Size(228, 20)
        Me.TextMuteoffwarning.TabIndex = 5
        Me.TextMuteoffwarning.Tag = "[LANGUAGE]|MUTEOFFWARNING"
        '
        'TextBatterywarning
        '
        Me.TextBatterywarning.BackColor = System.Drawing.Color.SlateGray
        Me.TextBatterywarning.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBatterywarning.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextBatterywarning.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextBatterywarning.Location = New System.Drawing.Point(512, 264)
        Me.TextBatterywarning.Name = "TextBatterywarning"
        Me.TextBatterywarning.Size = New System.Drawing.Size(228, 20)
        Me.TextBatterywarning.TabIndex = 10
        Me.TextBatterywarning.Tag = "[LANGUAGE]|BATTERYWARNING"
        '
        'TextRatedownstr
        '
        Me.TextRatedownstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextRatedownstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextRatedownstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextRatedownstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextRatedownstr.Location = New System.Drawing.Point(512, 239)
        Me.TextRatedownstr.Name = "TextRatedownstr"
        Me.TextRatedownstr.Size = New System.Drawing.Size(228, 20)
        Me.TextRatedownstr.TabIndex = 9
        Me.TextRatedownstr.Tag = "[LANGUAGE]|RATEDOWNSTR"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(20, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(753, 393)
        Me.Label5.TabIndex = 131
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(210, 289)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(302, 20)
        Me.Label8.TabIndex = 134
        Me.Label8.Tag = "DISCONNECTSTR"
        Me.Label8.Text = "Label8"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SlateGray
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(40, 289)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(171, 20)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "DISCONNECTSTR"
        '
        'TextDisconnectstr
        '
        Me.TextDisconnectstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextDisconnectstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextDisconnectstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextDisconnectstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextDisconnectstr.Location = New System.Drawing.Point(512, 289)
        Me.TextDisconnectstr.Name = "TextDisconnectstr"
        Me.TextDisconnectstr.Size = New System.Drawing.Size(228, 20)
        Me.TextDisconnectstr.TabIndex = 11
        Me.TextDisconnectstr.Tag = "[LANGUAGE]|DISCONNECTSTR"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.SlateGray
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(210, 314)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(302, 20)
        Me.Label10.TabIndex = 137
        Me.Label10.Tag = "WRMSTR"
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
        Me.Label11.TabIndex = 136
        Me.Label11.Text = "WRMSTR"
        '
        'TextWrmstr
        '
        Me.TextWrmstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextWrmstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextWrmstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextWrmstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextWrmstr.Location = New System.Drawing.Point(512, 314)
        Me.TextWrmstr.Name = "TextWrmstr"
        Me.TextWrmstr.Size = New System.Drawing.Size(228, 20)
        Me.TextWrmstr.TabIndex = 12
        Me.TextWrmstr.Tag = "[LANGUAGE]|WRMSTR"
        '
        'Language
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextWrmstr)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextDisconnectstr)
        Me.Controls.Add(Me.TextRatedownstr)
        Me.Controls.Add(Me.TextRateupstr)
        Me.Controls.Add(Me.TextVolumedownstr)
        Me.Controls.Add(Me.TextVolumeupstr)
        Me.Controls.Add(Me.TextMuteoffwarning)
        Me.Controls.Add(Me.TextMuteonphrase)
        Me.Controls.Add(Me.TextMuteoffphrase)
        Me.Controls.Add(Me.TextConfirmphrase)
        Me.Controls.Add(Me.TextVocestarted)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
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
        Me.Controls.Add(Me.TextBatterywarning)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Language"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextVocestarted As System.Windows.Forms.TextBox
    Friend WithEvents TextConfirmphrase As System.Windows.Forms.TextBox
    Friend WithEvents TextMuteonphrase As System.Windows.Forms.TextBox
    Friend WithEvents TextMuteoffphrase As System.Windows.Forms.TextBox
    Friend WithEvents TextRateupstr As System.Windows.Forms.TextBox
    Friend WithEvents TextVolumedownstr As System.Windows.Forms.TextBox
    Friend WithEvents TextVolumeupstr As System.Windows.Forms.TextBox
    Friend WithEvents TextMuteoffwarning As System.Windows.Forms.TextBox
    Friend WithEvents TextBatterywarning As System.Windows.Forms.TextBox
    Friend WithEvents TextRatedownstr As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextDisconnectstr As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextWrmstr As System.Windows.Forms.TextBox
End Class
