<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguageTrain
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
        Me.TextTrainingstart = New System.Windows.Forms.TextBox
        Me.TextTrainingsyword = New System.Windows.Forms.TextBox
        Me.TextTrainingpleaserepeat = New System.Windows.Forms.TextBox
        Me.TextTrainingendword = New System.Windows.Forms.TextBox
        Me.TextTrainingend = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextTrainingstart
        '
        Me.TextTrainingstart.BackColor = System.Drawing.Color.SlateGray
        Me.TextTrainingstart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTrainingstart.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextTrainingstart.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextTrainingstart.Location = New System.Drawing.Point(512, 40)
        Me.TextTrainingstart.Name = "TextTrainingstart"
        Me.TextTrainingstart.Size = New System.Drawing.Size(228, 20)
        Me.TextTrainingstart.TabIndex = 1
        Me.TextTrainingstart.Tag = "[LANGUAGE]|TRAININGSTART"
        '
        'TextTrainingsyword
        '
        Me.TextTrainingsyword.BackColor = System.Drawing.Color.SlateGray
        Me.TextTrainingsyword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTrainingsyword.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextTrainingsyword.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextTrainingsyword.Location = New System.Drawing.Point(512, 139)
        Me.TextTrainingsyword.Name = "TextTrainingsyword"
        Me.TextTrainingsyword.Size = New System.Drawing.Size(228, 20)
        Me.TextTrainingsyword.TabIndex = 5
        Me.TextTrainingsyword.Tag = "[LANGUAGE]|TRAININGSAYWORD"
        '
        'TextTrainingpleaserepeat
        '
        Me.TextTrainingpleaserepeat.BackColor = System.Drawing.Color.SlateGray
        Me.TextTrainingpleaserepeat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTrainingpleaserepeat.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextTrainingpleaserepeat.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextTrainingpleaserepeat.Location = New System.Drawing.Point(512, 114)
        Me.TextTrainingpleaserepeat.Name = "TextTrainingpleaserepeat"
        Me.TextTrainingpleaserepeat.Size = New System.Drawing.Size(228, 20)
        Me.TextTrainingpleaserepeat.TabIndex = 4
        Me.TextTrainingpleaserepeat.Tag = "[LANGUAGE]|TRAININGPLEASEREPEAT"
        '
        'TextTrainingendword
        '
        Me.TextTrainingendword.BackColor = System.Drawing.Color.SlateGray
        Me.TextTrainingendword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTrainingendword.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextTrainingendword.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextTrainingendword.Location = New System.Drawing.Point(512, 89)
        Me.TextTrainingendword.Name = "TextTrainingendword"
        Me.TextTrainingendword.Size = New System.Drawing.Size(228, 20)
        Me.TextTrainingendword.TabIndex = 3
        Me.TextTrainingendword.Tag = "[LANGUAGE]|TRAININGENDWORD"
        '
        'TextTrainingend
        '
        Me.TextTrainingend.BackColor = System.Drawing.Color.SlateGray
        Me.TextTrainingend.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTrainingend.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.TextTrainingend.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextTrainingend.Location = New System.Drawing.Point(512, 65)
        Me.TextTrainingend.Name = "TextTrainingend"
        Me.TextTrainingend.Size = New System.Drawing.Size(228, 20)
        Me.TextTrainingend.TabIndex = 2
        Me.TextTrainingend.Tag = "[LANGUAGE]|TRAININGEND"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.SlateGray
        Me.Label46.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label46.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label46.Location = New System.Drawing.Point(210, 65)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(302, 20)
        Me.Label46.TabIndex = 105
        Me.Label46.Tag = "TRAININGEND"
        Me.Label46.Text = "Label46"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(40, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.TabIndex = 104
        Me.Label1.Tag = ""
        Me.Label1.Text = "TRAININGEND"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SlateGray
        Me.Label34.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label34.Location = New System.Drawing.Point(210, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(302, 20)
        Me.Label34.TabIndex = 113
        Me.Label34.Tag = "TRAININGSTART"
        Me.Label34.Text = "Label34"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.SlateGray
        Me.Label35.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label35.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Location = New System.Drawing.Point(40, 40)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(170, 20)
        Me.Label35.TabIndex = 112
        Me.Label35.Text = "TRAININGSTART"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.SlateGray
        Me.Label37.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label37.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label37.Location = New System.Drawing.Point(210, 139)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(302, 20)
        Me.Label37.TabIndex = 111
        Me.Label37.Tag = "TRAININGSAYWORD"
        Me.Label37.Text = "Label37"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.SlateGray
        Me.Label38.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label38.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label38.Location = New System.Drawing.Point(40, 139)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(170, 20)
        Me.Label38.TabIndex = 110
        Me.Label38.Text = "TRAININGSAYWORD"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.SlateGray
        Me.Label40.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label40.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label40.Location = New System.Drawing.Point(210, 114)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(302, 20)
        Me.Label40.TabIndex = 109
        Me.Label40.Tag = "TRAININGPLEASEREPEAT"
        Me.Label40.Text = "Label40"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.SlateGray
        Me.Label41.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label41.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label41.Location = New System.Drawing.Point(40, 114)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(170, 20)
        Me.Label41.TabIndex = 108
        Me.Label41.Text = "TRAININGPLEASEREPEAT"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.SlateGray
        Me.Label43.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label43.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label43.Location = New System.Drawing.Point(210, 89)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(302, 20)
        Me.Label43.TabIndex = 107
        Me.Label43.Tag = "TRAININGENDWORD"
        Me.Label43.Text = "Label43"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(40, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "TRAININGENDWORD"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(20, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(753, 393)
        Me.Label8.TabIndex = 129
        '
        'LanguageTrain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.TextTrainingstart)
        Me.Controls.Add(Me.TextTrainingsyword)
        Me.Controls.Add(Me.TextTrainingpleaserepeat)
        Me.Controls.Add(Me.TextTrainingendword)
        Me.Controls.Add(Me.TextTrainingend)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LanguageTrain"
        Me.Text = "LanguageTrain"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextTrainingstart As System.Windows.Forms.TextBox
    Friend WithEvents TextTrainingsyword As System.Windows.Forms.TextBox
    Friend WithEvents TextTrainingpleaserepeat As System.Windows.Forms.TextBox
    Friend WithEvents TextTrainingendword As System.Windows.Forms.TextBox
    Friend WithEvents TextTrainingend As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
