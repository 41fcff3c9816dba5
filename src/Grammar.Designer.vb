<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Grammar
    Inherits FormBase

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
        Me.CheckRuletoregex = New System.Windows.Forms.CheckBox()
        Me.CheckStrted = New System.Windows.Forms.CheckBox()
        Me.TextStartingrule = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextDatfile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextStartingregex = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextConfidence = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckNosplitstream = New System.Windows.Forms.CheckBox()
        Me.CheckRegexaddspecial = New System.Windows.Forms.CheckBox()
        Me.TextBonusvalue = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HScrollBonusvalue = New System.Windows.Forms.HScrollBar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.HScrollConfidence = New System.Windows.Forms.HScrollBar()
        Me.CheckDontallowonlynumber = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextE2atable = New System.Windows.Forms.TextBox()
        Me.TextCodepage = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CheckRuletoregex
        '
        Me.CheckRuletoregex.AutoSize = True
        Me.CheckRuletoregex.BackColor = System.Drawing.Color.SlateGray
        Me.CheckRuletoregex.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckRuletoregex.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRuletoregex.Location = New System.Drawing.Point(421, 98)
        Me.CheckRuletoregex.Name = "CheckRuletoregex"
        Me.CheckRuletoregex.Size = New System.Drawing.Size(282, 23)
        Me.CheckRuletoregex.TabIndex = 9
        Me.CheckRuletoregex.Tag = "[GRAMMAR]|RULETOREGEX"
        Me.CheckRuletoregex.Text = "Convert RULE change to REGEX change"
        Me.CheckRuletoregex.UseVisualStyleBackColor = False
        '
        'CheckStrted
        '
        Me.CheckStrted.AutoSize = True
        Me.CheckStrted.BackColor = System.Drawing.Color.SlateGray
        Me.CheckStrted.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckStrted.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckStrted.Location = New System.Drawing.Point(421, 127)
        Me.CheckStrted.Name = "CheckStrted"
        Me.CheckStrted.Size = New System.Drawing.Size(287, 23)
        Me.CheckStrted.TabIndex = 10
        Me.CheckStrted.Tag = "[GRAMMAR]|STRTED"
        Me.CheckStrted.Text = "ASR automatically started at connection"
        Me.CheckStrted.UseVisualStyleBackColor = False
        '
        'TextStartingrule
        '
        Me.TextStartingrule.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextStartingrule.Location = New System.Drawing.Point(180, 217)
        Me.TextStartingrule.Name = "TextStartingrule"
        Me.TextStartingrule.Size = New System.Drawing.Size(156, 23)
        Me.TextStartingrule.TabIndex = 5
        Me.TextStartingrule.Tag = "[GRAMMAR]|STARTINGRULE"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(40, 219)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 19)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Starting rule"
        '
        'TextDatfile
        '
        Me.TextDatfile.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextDatfile.Location = New System.Drawing.Point(180, 153)
        Me.TextDatfile.Name = "TextDatfile"
        Me.TextDatfile.Size = New System.Drawing.Size(156, 23)
        Me.TextDatfile.TabIndex = 3
        Me.TextDatfile.Tag = "[GRAMMAR]|DATFILE"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(40, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 19)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "ASR database name"
        '
        'TextStartingregex
        '
        Me.TextStartingregex.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextStartingregex.Location = New System.Drawing.Point(180, 249)
        Me.TextStartingregex.Name = "TextStartingregex"
        Me.TextStartingregex.Size = New System.Drawing.Size(156, 23)
        Me.TextStartingregex.TabIndex = 6
        Me.TextStartingregex.Tag = "[GRAMMAR]|STARTINGREGEX"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(40, 251)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 19)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Starting regex"
        '
        'TextConfidence
        '
        Me.TextConfidence.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextConfidence.Location = New System.Drawing.Point(291, 40)
        Me.TextConfidence.Name = "TextConfidence"
        Me.TextConfidence.Size = New System.Drawing.Size(45, 23)
        Me.TextConfidence.TabIndex = 1
        Me.TextConfidence.Tag = "[GRAMMAR]|CONFIDENCE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(40, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 19)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Confidence"
        '
        'CheckNosplitstream
        '
        Me.CheckNosplitstream.AutoSize = True
        Me.CheckNosplitstream.BackColor = System.Drawing.Color.SlateGray
        Me.CheckNosplitstream.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckNosplitstream.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckNosplitstream.Location = New System.Drawing.Point(421, 69)
        Me.CheckNosplitstream.Name = "CheckNosplitstream"
        Me.CheckNosplitstream.Size = New System.Drawing.Size(127, 23)
        Me.CheckNosplitstream.TabIndex = 8
        Me.CheckNosplitstream.Tag = "[GRAMMAR]|NOSPLITSTREAM"
        Me.CheckNosplitstream.Text = "No split stream"
        Me.CheckNosplitstream.UseVisualStyleBackColor = False
        '
        'CheckRegexaddspecial
        '
        Me.CheckRegexaddspecial.AutoSize = True
        Me.CheckRegexaddspecial.BackColor = System.Drawing.Color.SlateGray
        Me.CheckRegexaddspecial.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckRegexaddspecial.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRegexaddspecial.Location = New System.Drawing.Point(421, 40)
        Me.CheckRegexaddspecial.Name = "CheckRegexaddspecial"
        Me.CheckRegexaddspecial.Size = New System.Drawing.Size(234, 23)
        Me.CheckRegexaddspecial.TabIndex = 7
        Me.CheckRegexaddspecial.Tag = "[GRAMMAR]|REGEXADDSPECIAL"
        Me.CheckRegexaddspecial.Text = "Add special commands to regex"
        Me.CheckRegexaddspecial.UseVisualStyleBackColor = False
        '
        'TextBonusvalue
        '
        Me.TextBonusvalue.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextBonusvalue.Location = New System.Drawing.Point(291, 72)
        Me.TextBonusvalue.Name = "TextBonusvalue"
        Me.TextBonusvalue.Size = New System.Drawing.Size(45, 23)
        Me.TextBonusvalue.TabIndex = 2
        Me.TextBonusvalue.Tag = "[GRAMMAR]|BONUSVALUE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(40, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 19)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Check enhancement"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(40, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 19)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Context filename"
        '
        'HScrollBonusvalue
        '
        Me.HScrollBonusvalue.Location = New System.Drawing.Point(180, 76)
        Me.HScrollBonusvalue.Name = "HScrollBonusvalue"
        Me.HScrollBonusvalue.Size = New System.Drawing.Size(102, 15)
        Me.HScrollBonusvalue.TabIndex = 47
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.SlateGray
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(20, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(361, 95)
        Me.Label15.TabIndex = 57
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SlateGray
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(20, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(361, 176)
        Me.Label7.TabIndex = 58
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(401, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(372, 176)
        Me.Label8.TabIndex = 59
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(180, 185)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(156, 23)
        Me.ComboBox1.TabIndex = 4
        Me.ComboBox1.Tag = "[GRAMMAR]|CONTEXTNAME"
        '
        'HScrollConfidence
        '
        Me.HScrollConfidence.Location = New System.Drawing.Point(180, 44)
        Me.HScrollConfidence.Name = "HScrollConfidence"
        Me.HScrollConfidence.Size = New System.Drawing.Size(102, 15)
        Me.HScrollConfidence.TabIndex = 61
        '
        'CheckDontallowonlynumber
        '
        Me.CheckDontallowonlynumber.AutoSize = True
        Me.CheckDontallowonlynumber.BackColor = System.Drawing.Color.SlateGray
        Me.CheckDontallowonlynumber.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckDontallowonlynumber.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckDontallowonlynumber.Location = New System.Drawing.Point(421, 156)
        Me.CheckDontallowonlynumber.Name = "CheckDontallowonlynumber"
        Me.CheckDontallowonlynumber.Size = New System.Drawing.Size(186, 23)
        Me.CheckDontallowonlynumber.TabIndex = 62
        Me.CheckDontallowonlynumber.Tag = "[GRAMMAR]|DONTALLOWONLYNUMBER"
        Me.CheckDontallowonlynumber.Text = "Don't allow only number"
        Me.CheckDontallowonlynumber.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.SlateGray
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(421, 264)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 19)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "Ebcdic codepage"
        '
        'TextE2atable
        '
        Me.TextE2atable.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextE2atable.Location = New System.Drawing.Point(570, 264)
        Me.TextE2atable.Name = "TextE2atable"
        Me.TextE2atable.Size = New System.Drawing.Size(140, 23)
        Me.TextE2atable.TabIndex = 64
        Me.TextE2atable.Tag = "[NETWORK]|E2ATABLE"
        '
        'TextCodepage
        '
        Me.TextCodepage.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextCodepage.Location = New System.Drawing.Point(570, 232)
        Me.TextCodepage.Name = "TextCodepage"
        Me.TextCodepage.Size = New System.Drawing.Size(140, 23)
        Me.TextCodepage.TabIndex = 63
        Me.TextCodepage.Tag = "[NETWORK]|CODEPAGE"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.SlateGray
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(421, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 19)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "Unicode codepage"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.SlateGray
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(401, 207)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(372, 104)
        Me.Label16.TabIndex = 67
        '
        'Grammar
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextE2atable)
        Me.Controls.Add(Me.TextCodepage)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CheckDontallowonlynumber)
        Me.Controls.Add(Me.HScrollConfidence)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.HScrollBonusvalue)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBonusvalue)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckRegexaddspecial)
        Me.Controls.Add(Me.CheckNosplitstream)
        Me.Controls.Add(Me.TextConfidence)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextStartingregex)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextDatfile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextStartingrule)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckStrted)
        Me.Controls.Add(Me.CheckRuletoregex)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Grammar"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckRuletoregex As System.Windows.Forms.CheckBox
    Friend WithEvents CheckStrted As System.Windows.Forms.CheckBox
    Friend WithEvents TextStartingrule As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextDatfile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextStartingregex As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextConfidence As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckNosplitstream As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRegexaddspecial As System.Windows.Forms.CheckBox
    Friend WithEvents TextBonusvalue As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HScrollBonusvalue As System.Windows.Forms.HScrollBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents HScrollConfidence As System.Windows.Forms.HScrollBar
    Friend WithEvents CheckDontallowonlynumber As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextE2atable As System.Windows.Forms.TextBox
    Friend WithEvents TextCodepage As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
