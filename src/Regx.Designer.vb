<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Regx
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Regx))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.iconOk = New System.Windows.Forms.PictureBox()
        Me.iconWarning = New System.Windows.Forms.PictureBox()
        Me.IconDel = New System.Windows.Forms.PictureBox()
        Me.IconMod = New System.Windows.Forms.PictureBox()
        Me.IconOpen = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.iconOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconMod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iconOk
        '
        Me.iconOk.Image = CType(resources.GetObject("iconOk.Image"), System.Drawing.Image)
        Me.iconOk.Location = New System.Drawing.Point(720, 128)
        Me.iconOk.Name = "iconOk"
        Me.iconOk.Size = New System.Drawing.Size(25, 24)
        Me.iconOk.TabStop = False
        Me.iconOk.Visible = False
        '
        'iconWarning
        '
        Me.iconWarning.Image = CType(resources.GetObject("iconWarning.Image"), System.Drawing.Image)
        Me.iconWarning.Location = New System.Drawing.Point(694, 130)
        Me.iconWarning.Name = "iconWarning"
        Me.iconWarning.Size = New System.Drawing.Size(20, 22)
        Me.iconWarning.TabStop = False
        Me.iconWarning.Visible = False
        '
        'IconDel
        '
        Me.IconDel.Image = CType(resources.GetObject("IconDel.Image"), System.Drawing.Image)
        Me.IconDel.Location = New System.Drawing.Point(720, 160)
        Me.IconDel.Name = "IconDel"
        Me.IconDel.Size = New System.Drawing.Size(20, 20)
        Me.IconDel.TabStop = False
        Me.IconDel.Visible = False
        '
        'IconMod
        '
        Me.IconMod.Image = CType(resources.GetObject("IconMod.Image"), System.Drawing.Image)
        Me.IconMod.Location = New System.Drawing.Point(694, 160)
        Me.IconMod.Name = "IconMod"
        Me.IconMod.Size = New System.Drawing.Size(20, 20)
        Me.IconMod.TabStop = False
        Me.IconMod.Visible = False
        '
        'IconOpen
        '
        Me.IconOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconOpen.Image = CType(resources.GetObject("IconOpen.Image"), System.Drawing.Image)
        Me.IconOpen.Location = New System.Drawing.Point(694, 186)
        Me.IconOpen.Name = "IconOpen"
        Me.IconOpen.Size = New System.Drawing.Size(22, 22)
        Me.IconOpen.TabStop = False
        Me.IconOpen.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(65, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(190, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Rule"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(315, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Regular expression"
        '
        'Regx
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.IconOpen)
        Me.Controls.Add(Me.iconOk)
        Me.Controls.Add(Me.iconWarning)
        Me.Controls.Add(Me.IconDel)
        Me.Controls.Add(Me.IconMod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Regx"
        Me.Text = "Regx"
        CType(Me.iconOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconMod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents iconOk As System.Windows.Forms.PictureBox
    Friend WithEvents iconWarning As System.Windows.Forms.PictureBox
    Friend WithEvents IconDel As System.Windows.Forms.PictureBox
    Friend WithEvents IconMod As System.Windows.Forms.PictureBox
    Friend WithEvents IconOpen As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
