<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguageVoip
    Inherits FormBase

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
        Me.TextVoipstrrealm = New System.Windows.Forms.TextBox
        Me.TextVoipfileconfig = New System.Windows.Forms.TextBox
        Me.TextMakecallcmd = New System.Windows.Forms.TextBox
        Me.TextDiallcmd = New System.Windows.Forms.TextBox
        Me.TextCancelcallcmd = New System.Windows.Forms.TextBox
        Me.TextAskfornumberstr = New System.Windows.Forms.TextBox
        Me.TextAnswercallstr = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextErrorVoip = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextHangupstr = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextVoipstrrealm
        '
        Me.TextVoipstrrealm.BackColor = System.Drawing.Color.SlateGray
        Me.TextVoipstrrealm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVoipstrrealm.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVoipstrrealm.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVoipstrrealm.Location = New System.Drawing.Point(512, 239)
        Me.TextVoipstrrealm.Name = "TextVoipstrrealm"
        Me.TextVoipstrrealm.Size = New System.Drawing.Size(228, 20)
        Me.TextVoipstrrealm.TabIndex = 9
        Me.TextVoipstrrealm.Tag = "[LANGUAGE]|VOIPSTRREALM"
        '
        'TextVoipfileconfig
        '
        Me.TextVoipfileconfig.BackColor = System.Drawing.Color.SlateGray
        Me.TextVoipfileconfig.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextVoipfileconfig.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextVoipfileconfig.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextVoipfileconfig.Location = New System.Drawing.Point(512, 214)
        Me.TextVoipfileconfig.Name = "TextVoipfileconfig"
        Me.TextVoipfileconfig.Size = New System.Drawing.Size(228, 20)
        Me.TextVoipfileconfig.TabIndex = 8
        Me.TextVoipfileconfig.Tag = "[LANGUAGE]|VOIPFILECONFIG"
        '
        'TextMakecallcmd
        '
        Me.TextMakecallcmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextMakecallcmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextMakecallcmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextMakecallcmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextMakecallcmd.Location = New System.Drawing.Point(512, 189)
        Me.TextMakecallcmd.Name = "TextMakecallcmd"
        Me.TextMakecallcmd.Size = New System.Drawing.Size(228, 20)
        Me.TextMakecallcmd.TabIndex = 7
        Me.TextMakecallcmd.Tag = "[LANGUAGE]|MAKECALLCMD"
        '
        'TextDiallcmd
        '
        Me.TextDiallcmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextDiallcmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextDiallcmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextDiallcmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextDiallcmd.Location = New System.Drawing.Point(512, 114)
        Me.TextDiallcmd.Name = "TextDiallcmd"
        Me.TextDiallcmd.Size = New System.Drawing.Size(228, 20)
        Me.TextDiallcmd.TabIndex = 4
        Me.TextDiallcmd.Tag = "[LANGUAGE]|DIALLCMD"
        '
        'TextCancelcallcmd
        '
        Me.TextCancelcallcmd.BackColor = System.Drawing.Color.SlateGray
        Me.TextCancelcallcmd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextCancelcallcmd.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextCancelcallcmd.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextCancelcallcmd.Location = New System.Drawing.Point(512, 89)
        Me.TextCancelcallcmd.Name = "TextCancelcallcmd"
        Me.TextCancelcallcmd.Size = New System.Drawing.Size(228, 20)
        Me.TextCancelcallcmd.TabIndex = 3
        Me.TextCancelcallcmd.Tag = "[LANGUAGE]|CANCELCALLCMD"
        '
        'TextAskfornumberstr
        '
        Me.TextAskfornumberstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextAskfornumberstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextAskfornumberstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextAskfornumberstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextAskfornumberstr.Location = New System.Drawing.Point(512, 64)
        Me.TextAskfornumberstr.Name = "TextAskfornumberstr"
        Me.TextAskfornumberstr.Size = New System.Drawing.Size(228, 20)
        Me.TextAskfornumberstr.TabIndex = 2
        Me.TextAskfornumberstr.Tag = "[LANGUAGE]|ASKFORNUMBERSTR"
        '
        'TextAnswercallstr
        '
        Me.TextAnswercallstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextAnswercallstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextAnswercallstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextAnswercallstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextAnswercallstr.Location = New System.Drawing.Point(512, 40)
        Me.TextAnswercallstr.Name = "TextAnswercallstr"
        Me.TextAnswercallstr.Size = New System.Drawing.Size(228, 20)
        Me.TextAnswercallstr.TabIndex = 1
        Me.TextAnswercallstr.Tag = "[LANGUAGE]|ANSWERCALLSTR"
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
        Me.Label46.Tag = "ANSWERCALLSTR"
        Me.Label46.Text = "Label46"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(40, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.TabIndex = 69
        Me.Label1.Tag = ""
        Me.Label1.Text = "ANSWERCALLSTR"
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
        Me.Label28.Tag = "VOIPSTRREALM"
        Me.Label28.Text = "Label28"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.SlateGray
        Me.Label29.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label29.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label29.Location = New System.Drawing.Point(40, 239)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(170, 20)
        Me.Label29.TabIndex = 81
        Me.Label29.Text = "VOIPSTRREALM"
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
        Me.Label31.Tag = "VOIPFILECONFIG"
        Me.Label31.Text = "Label31"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.SlateGray
        Me.Label32.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.Location = New System.Drawing.Point(40, 214)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(170, 20)
        Me.Label32.TabIndex = 79
        Me.Label32.Text = "VOIPFILECONFIG"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SlateGray
        Me.Label34.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label34.Location = New System.Drawing.Point(210, 189)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(302, 20)
        Me.Label34.TabIndex = 78
        Me.Label34.Tag = "MAKECALLCMD"
        Me.Label34.Text = "Label34"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.SlateGray
        Me.Label35.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label35.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Location = New System.Drawing.Point(40, 189)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(170, 20)
        Me.Label35.TabIndex = 77
        Me.Label35.Text = "MAKECALLCMD"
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
        Me.Label37.Tag = "DIALLCMD"
        Me.Label37.Text = "Label37"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.SlateGray
        Me.Label38.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label38.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label38.Location = New System.Drawing.Point(40, 114)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(170, 20)
        Me.Label38.TabIndex = 75
        Me.Label38.Text = "DIALLCMD"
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
        Me.Label40.Tag = "CANCELCALLCMD"
        Me.Label40.Text = "Label40"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.SlateGray
        Me.Label41.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label41.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label41.Location = New System.Drawing.Point(40, 89)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(170, 20)
        Me.Label41.TabIndex = 73
        Me.Label41.Text = "CANCELCALLCMD"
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
        Me.Label43.Tag = "ASKFORNUMBERSTR"
        Me.Label43.Text = "Label43"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(40, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "ASKFORNUMBERSTR"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(20, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(753, 393)
        Me.Label5.TabIndex = 132
        '
        'TextErrorVoip
        '
        Me.TextErrorVoip.BackColor = System.Drawing.Color.SlateGray
        Me.TextErrorVoip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextErrorVoip.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextErrorVoip.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextErrorVoip.Location = New System.Drawing.Point(512, 139)
        Me.TextErrorVoip.Name = "TextErrorVoip"
        Me.TextErrorVoip.Size = New System.Drawing.Size(228, 20)
        Me.TextErrorVoip.TabIndex = 5
        Me.TextErrorVoip.Tag = "[LANGUAGE]|ERRORVOIP"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(210, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(302, 20)
        Me.Label3.TabIndex = 135
        Me.Label3.Tag = "ERRORVOIP"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(40, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 20)
        Me.Label4.TabIndex = 134
        Me.Label4.Text = "ERRORVOIP"
        '
        'TextHangupstr
        '
        Me.TextHangupstr.BackColor = System.Drawing.Color.SlateGray
        Me.TextHangupstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextHangupstr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextHangupstr.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextHangupstr.Location = New System.Drawing.Point(512, 164)
        Me.TextHangupstr.Name = "TextHangupstr"
        Me.TextHangupstr.Size = New System.Drawing.Size(228, 20)
        Me.TextHangupstr.TabIndex = 6
        Me.TextHangupstr.Tag = "[LANGUAGE]|HANGUPSTR"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(210, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 20)
        Me.Label6.TabIndex = 138
        Me.Label6.Tag = "HANGUPSTR"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SlateGray
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(40, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 20)
        Me.Label7.TabIndex = 137
        Me.Label7.Text = "HANGUPSTR"
        '
        'LanguageVoip
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.TextHangupstr)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextErrorVoip)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextVoipstrrealm)
        Me.Controls.Add(Me.TextVoipfileconfig)
        Me.Controls.Add(Me.TextMakecallcmd)
        Me.Controls.Add(Me.TextDiallcmd)
        Me.Controls.Add(Me.TextCancelcallcmd)
        Me.Controls.Add(Me.TextAskfornumberstr)
        Me.Controls.Add(Me.TextAnswercallstr)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label1)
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
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LanguageVoip"
        Me.Text = "LanguageVoip"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextVoipstrrealm As System.Windows.Forms.TextBox
    Friend WithEvents TextVoipfileconfig As System.Windows.Forms.TextBox
    Friend WithEvents TextMakecallcmd As System.Windows.Forms.TextBox
    Friend WithEvents TextDiallcmd As System.Windows.Forms.TextBox
    Friend WithEvents TextCancelcallcmd As System.Windows.Forms.TextBox
    Friend WithEvents TextAskfornumberstr As System.Windows.Forms.TextBox
    Friend WithEvents TextAnswercallstr As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextErrorVoip As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextHangupstr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
