<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Listener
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
        Me.SocketList = New System.Windows.Forms.ListBox
        Me.TrainedWordList = New System.Windows.Forms.ListBox
        Me.SocketAppList = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.VistaButton6 = New VistaButtonTest.VistaButton
        Me.ListSelectableWordsResume = New System.Windows.Forms.ListBox
        Me.GRPLabel2 = New System.Windows.Forms.Label
        Me.GRPLabel1 = New System.Windows.Forms.Label
        Me.GRPLabel3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'SocketList
        '
        Me.SocketList.FormattingEnabled = True
        Me.SocketList.Location = New System.Drawing.Point(20, 240)
        Me.SocketList.Name = "SocketList"
        Me.SocketList.Size = New System.Drawing.Size(753, 173)
        Me.SocketList.TabIndex = 102
        Me.SocketList.Visible = False
        '
        'TrainedWordList
        '
        Me.TrainedWordList.FormattingEnabled = True
        Me.TrainedWordList.Location = New System.Drawing.Point(563, 185)
        Me.TrainedWordList.Name = "TrainedWordList"
        Me.TrainedWordList.Size = New System.Drawing.Size(96, 30)
        Me.TrainedWordList.TabIndex = 103
        Me.TrainedWordList.Visible = False
        '
        'SocketAppList
        '
        Me.SocketAppList.FormattingEnabled = True
        Me.SocketAppList.Location = New System.Drawing.Point(679, 185)
        Me.SocketAppList.Name = "SocketAppList"
        Me.SocketAppList.Size = New System.Drawing.Size(88, 30)
        Me.SocketAppList.TabIndex = 104
        Me.SocketAppList.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(43, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 15)
        Me.Label6.TabIndex = 116
        Me.Label6.Text = "Iterations:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(43, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 15)
        Me.Label5.TabIndex = 115
        Me.Label5.Text = "BNF:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(43, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 15)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(209, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Selected Words"
        '
        'VistaButton6
        '
        Me.VistaButton6.BackColor = System.Drawing.Color.Transparent
        Me.VistaButton6.BaseColor = System.Drawing.Color.DimGray
        Me.VistaButton6.ButtonColor = System.Drawing.Color.DimGray
        Me.VistaButton6.ButtonText = "Create and compile training files"
        Me.VistaButton6.CornerRadius = 3
        Me.VistaButton6.GlowColor = System.Drawing.Color.White
        Me.VistaButton6.Location = New System.Drawing.Point(46, 144)
        Me.VistaButton6.Name = "VistaButton6"
        Me.VistaButton6.Size = New System.Drawing.Size(98, 56)
        Me.VistaButton6.TabIndex = 111
        '
        'ListSelectableWordsResume
        '
        Me.ListSelectableWordsResume.BackColor = System.Drawing.Color.SlateGray
        Me.ListSelectableWordsResume.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ListSelectableWordsResume.FormattingEnabled = True
        Me.ListSelectableWordsResume.Location = New System.Drawing.Point(212, 79)
        Me.ListSelectableWordsResume.Name = "ListSelectableWordsResume"
        Me.ListSelectableWordsResume.Size = New System.Drawing.Size(170, 121)
        Me.ListSelectableWordsResume.Sorted = True
        Me.ListSelectableWordsResume.TabIndex = 110
        '
        'GRPLabel2
        '
        Me.GRPLabel2.AutoSize = True
        Me.GRPLabel2.BackColor = System.Drawing.Color.SlateGray
        Me.GRPLabel2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GRPLabel2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GRPLabel2.Location = New System.Drawing.Point(73, 89)
        Me.GRPLabel2.Name = "GRPLabel2"
        Me.GRPLabel2.Size = New System.Drawing.Size(0, 15)
        Me.GRPLabel2.TabIndex = 109
        '
        'GRPLabel1
        '
        Me.GRPLabel1.AutoSize = True
        Me.GRPLabel1.BackColor = System.Drawing.Color.SlateGray
        Me.GRPLabel1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GRPLabel1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GRPLabel1.Location = New System.Drawing.Point(84, 60)
        Me.GRPLabel1.Name = "GRPLabel1"
        Me.GRPLabel1.Size = New System.Drawing.Size(0, 15)
        Me.GRPLabel1.TabIndex = 108
        '
        'GRPLabel3
        '
        Me.GRPLabel3.AutoSize = True
        Me.GRPLabel3.BackColor = System.Drawing.Color.SlateGray
        Me.GRPLabel3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GRPLabel3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GRPLabel3.Location = New System.Drawing.Point(104, 115)
        Me.GRPLabel3.Name = "GRPLabel3"
        Me.GRPLabel3.Size = New System.Drawing.Size(0, 15)
        Me.GRPLabel3.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(20, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(377, 175)
        Me.Label2.TabIndex = 112
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 15)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Current Settings"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(147, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 15)
        Me.Label7.TabIndex = 137
        Me.Label7.Text = "Project has no profile"
        Me.Label7.Visible = False
        '
        'Listener
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.VistaButton6)
        Me.Controls.Add(Me.ListSelectableWordsResume)
        Me.Controls.Add(Me.GRPLabel2)
        Me.Controls.Add(Me.GRPLabel1)
        Me.Controls.Add(Me.GRPLabel3)
        Me.Controls.Add(Me.SocketAppList)
        Me.Controls.Add(Me.TrainedWordList)
        Me.Controls.Add(Me.SocketList)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Listener"
        Me.Text = "TrainListener"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SocketList As System.Windows.Forms.ListBox
    Friend WithEvents TrainedWordList As System.Windows.Forms.ListBox
    Friend WithEvents SocketAppList As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents VistaButton6 As VistaButtonTest.VistaButton
    Friend WithEvents ListSelectableWordsResume As System.Windows.Forms.ListBox
    Friend WithEvents GRPLabel2 As System.Windows.Forms.Label
    Friend WithEvents GRPLabel1 As System.Windows.Forms.Label
    Friend WithEvents GRPLabel3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
