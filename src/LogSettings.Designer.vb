<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogSettings
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogSettings))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtLocPort = New System.Windows.Forms.TextBox()
        Me.TxtRemIp = New System.Windows.Forms.TextBox()
        Me.TxtRemPort = New System.Windows.Forms.TextBox()
        Me.CancelBut = New VistaButtonTest.VistaButton()
        Me.SaveBut = New VistaButtonTest.VistaButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(22, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Remote IP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(22, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Local Port:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 15)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "TCP/IP Configuration "
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(15, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(440, 97)
        Me.Label8.TabIndex = 70
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(22, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Remote Port"
        '
        'TxtLocPort
        '
        Me.TxtLocPort.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtLocPort.Location = New System.Drawing.Point(118, 44)
        Me.TxtLocPort.Name = "TxtLocPort"
        Me.TxtLocPort.Size = New System.Drawing.Size(109, 23)
        Me.TxtLocPort.TabIndex = 1
        Me.TxtLocPort.Text = "24"
        '
        'TxtRemIp
        '
        Me.TxtRemIp.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtRemIp.Location = New System.Drawing.Point(118, 73)
        Me.TxtRemIp.Name = "TxtRemIp"
        Me.TxtRemIp.Size = New System.Drawing.Size(109, 23)
        Me.TxtRemIp.TabIndex = 2
        Me.TxtRemIp.Text = "172.16.25.59"
        '
        'TxtRemPort
        '
        Me.TxtRemPort.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TxtRemPort.Location = New System.Drawing.Point(118, 100)
        Me.TxtRemPort.Name = "TxtRemPort"
        Me.TxtRemPort.Size = New System.Drawing.Size(109, 23)
        Me.TxtRemPort.TabIndex = 3
        Me.TxtRemPort.Text = "1236"
        '
        'CancelBut
        '
        Me.CancelBut.BackColor = System.Drawing.Color.Transparent
        Me.CancelBut.BaseColor = System.Drawing.Color.DimGray
        Me.CancelBut.ButtonColor = System.Drawing.Color.DimGray
        Me.CancelBut.ButtonText = "Cancel"
        Me.CancelBut.CornerRadius = 3
        Me.CancelBut.GlowColor = System.Drawing.Color.White
        Me.CancelBut.Location = New System.Drawing.Point(365, 150)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(90, 17)
        Me.CancelBut.TabIndex = 4
        '
        'SaveBut
        '
        Me.SaveBut.BackColor = System.Drawing.Color.Transparent
        Me.SaveBut.BaseColor = System.Drawing.Color.DimGray
        Me.SaveBut.ButtonColor = System.Drawing.Color.DimGray
        Me.SaveBut.ButtonText = "Save"
        Me.SaveBut.CornerRadius = 3
        Me.SaveBut.GlowColor = System.Drawing.Color.White
        Me.SaveBut.Location = New System.Drawing.Point(254, 150)
        Me.SaveBut.Name = "SaveBut"
        Me.SaveBut.Size = New System.Drawing.Size(90, 17)
        Me.SaveBut.TabIndex = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'LogSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(470, 177)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.SaveBut)
        Me.Controls.Add(Me.TxtRemPort)
        Me.Controls.Add(Me.TxtRemIp)
        Me.Controls.Add(Me.TxtLocPort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LogSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtLocPort As System.Windows.Forms.TextBox
    Friend WithEvents TxtRemIp As System.Windows.Forms.TextBox
    Friend WithEvents TxtRemPort As System.Windows.Forms.TextBox
    Friend WithEvents CancelBut As VistaButtonTest.VistaButton
    Friend WithEvents SaveBut As VistaButtonTest.VistaButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
