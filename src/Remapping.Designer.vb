<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Remapping
    Inherits FormBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Remapping))
        Me.TextBeepwav = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CheckRemapfirstmatch = New System.Windows.Forms.CheckBox
        Me.CheckRecognizeonlyfirstutterance = New System.Windows.Forms.CheckBox
        Me.CheckAutoenter = New System.Windows.Forms.CheckBox
        Me.CheckBeep = New System.Windows.Forms.CheckBox
        Me.IconDel2 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.IconDel = New System.Windows.Forms.PictureBox
        Me.IconSpecKey = New System.Windows.Forms.PictureBox
        Me.iconWarning = New System.Windows.Forms.PictureBox
        Me.iconOk = New System.Windows.Forms.PictureBox
        Me.IconOpen = New System.Windows.Forms.PictureBox
        CType(Me.IconDel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconSpecKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBeepwav
        '
        Me.TextBeepwav.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextBeepwav.Location = New System.Drawing.Point(518, 217)
        Me.TextBeepwav.Name = "TextBeepwav"
        Me.TextBeepwav.Size = New System.Drawing.Size(186, 23)
        Me.TextBeepwav.TabIndex = 54
        Me.TextBeepwav.Tag = "[REMAPPING]|BEEPWAV"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(446, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 19)
        Me.Label6.TabIndex = 43
        Me.Label6.Tag = ""
        Me.Label6.Text = "Beep file"
        '
        'CheckRemapfirstmatch
        '
        Me.CheckRemapfirstmatch.AutoSize = True
        Me.CheckRemapfirstmatch.BackColor = System.Drawing.Color.SlateGray
        Me.CheckRemapfirstmatch.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckRemapfirstmatch.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRemapfirstmatch.Location = New System.Drawing.Point(450, 40)
        Me.CheckRemapfirstmatch.Name = "CheckRemapfirstmatch"
        Me.CheckRemapfirstmatch.Size = New System.Drawing.Size(219, 23)
        Me.CheckRemapfirstmatch.TabIndex = 50
        Me.CheckRemapfirstmatch.Tag = "[REMAPPING]|REMAPFIRSTMATCH"
        Me.CheckRemapfirstmatch.Text = "Stop remapping at first match"
        Me.CheckRemapfirstmatch.UseVisualStyleBackColor = False
        '
        'CheckRecognizeonlyfirstutterance
        '
        Me.CheckRecognizeonlyfirstutterance.AutoSize = True
        Me.CheckRecognizeonlyfirstutterance.BackColor = System.Drawing.Color.SlateGray
        Me.CheckRecognizeonlyfirstutterance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckRecognizeonlyfirstutterance.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRecognizeonlyfirstutterance.Location = New System.Drawing.Point(450, 69)
        Me.CheckRecognizeonlyfirstutterance.Name = "CheckRecognizeonlyfirstutterance"
        Me.CheckRecognizeonlyfirstutterance.Size = New System.Drawing.Size(227, 23)
        Me.CheckRecognizeonlyfirstutterance.TabIndex = 51
        Me.CheckRecognizeonlyfirstutterance.Tag = "[REMAPPING]|RECOGNIZEONLYFIRSTUTTERANCE"
        Me.CheckRecognizeonlyfirstutterance.Text = "Stop recognize after first result"
        Me.CheckRecognizeonlyfirstutterance.UseVisualStyleBackColor = False
        '
        'CheckAutoenter
        '
        Me.CheckAutoenter.AutoSize = True
        Me.CheckAutoenter.BackColor = System.Drawing.Color.SlateGray
        Me.CheckAutoenter.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckAutoenter.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckAutoenter.Location = New System.Drawing.Point(450, 98)
        Me.CheckAutoenter.Name = "CheckAutoenter"
        Me.CheckAutoenter.Size = New System.Drawing.Size(303, 23)
        Me.CheckAutoenter.TabIndex = 52
        Me.CheckAutoenter.Tag = "[REMAPPING]|AUTOENTER"
        Me.CheckAutoenter.Text = "Automatically add ENTER after each result"
        Me.CheckAutoenter.UseVisualStyleBackColor = False
        '
        'CheckBeep
        '
        Me.CheckBeep.AutoSize = True
        Me.CheckBeep.BackColor = System.Drawing.Color.SlateGray
        Me.CheckBeep.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.CheckBeep.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBeep.Location = New System.Drawing.Point(450, 182)
        Me.CheckBeep.Name = "CheckBeep"
        Me.CheckBeep.Size = New System.Drawing.Size(61, 23)
        Me.CheckBeep.TabIndex = 53
        Me.CheckBeep.Tag = "[REMAPPING]|BEEP"
        Me.CheckBeep.Text = "Beep"
        Me.CheckBeep.UseVisualStyleBackColor = False
        '
        'IconDel2
        '
        Me.IconDel2.Location = New System.Drawing.Point(0, 0)
        Me.IconDel2.Name = "IconDel2"
        Me.IconDel2.Size = New System.Drawing.Size(100, 50)
        Me.IconDel2.TabIndex = 0
        Me.IconDel2.TabStop = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.SlateGray
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(430, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(343, 122)
        Me.Label19.TabIndex = 98
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(430, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(343, 104)
        Me.Label1.TabIndex = 99
        '
        'IconDel
        '
        Me.IconDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.IconDel.Image = CType(resources.GetObject("IconDel.Image"), System.Drawing.Image)
        Me.IconDel.Location = New System.Drawing.Point(560, 384)
        Me.IconDel.Name = "IconDel"
        Me.IconDel.Size = New System.Drawing.Size(20, 20)
        Me.IconDel.TabIndex = 103
        Me.IconDel.TabStop = False
        Me.IconDel.Visible = False
        '
        'IconSpecKey
        '
        Me.IconSpecKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.IconSpecKey.Image = CType(resources.GetObject("IconSpecKey.Image"), System.Drawing.Image)
        Me.IconSpecKey.Location = New System.Drawing.Point(531, 385)
        Me.IconSpecKey.Name = "IconSpecKey"
        Me.IconSpecKey.Size = New System.Drawing.Size(23, 19)
        Me.IconSpecKey.TabIndex = 104
        Me.IconSpecKey.TabStop = False
        Me.IconSpecKey.Visible = False
        '
        'iconWarning
        '
        Me.iconWarning.Image = CType(resources.GetObject("iconWarning.Image"), System.Drawing.Image)
        Me.iconWarning.Location = New System.Drawing.Point(635, 387)
        Me.iconWarning.Name = "iconWarning"
        Me.iconWarning.Size = New System.Drawing.Size(20, 20)
        Me.iconWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.iconWarning.TabIndex = 105
        Me.iconWarning.TabStop = False
        Me.iconWarning.Visible = False
        '
        'iconOk
        '
        Me.iconOk.BackColor = System.Drawing.Color.SlateGray
        Me.iconOk.Image = CType(resources.GetObject("iconOk.Image"), System.Drawing.Image)
        Me.iconOk.Location = New System.Drawing.Point(661, 385)
        Me.iconOk.Name = "iconOk"
        Me.iconOk.Size = New System.Drawing.Size(33, 23)
        Me.iconOk.TabIndex = 106
        Me.iconOk.TabStop = False
        Me.iconOk.Visible = False
        '
        'IconOpen
        '
        Me.IconOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconOpen.Image = CType(resources.GetObject("IconOpen.Image"), System.Drawing.Image)
        Me.IconOpen.Location = New System.Drawing.Point(503, 385)
        Me.IconOpen.Name = "IconOpen"
        Me.IconOpen.Size = New System.Drawing.Size(22, 22)
        Me.IconOpen.TabIndex = 107
        Me.IconOpen.TabStop = False
        Me.IconOpen.Visible = False
        '
        'Remapping
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.IconOpen)
        Me.Controls.Add(Me.iconOk)
        Me.Controls.Add(Me.iconWarning)
        Me.Controls.Add(Me.IconSpecKey)
        Me.Controls.Add(Me.IconDel)
        Me.Controls.Add(Me.CheckBeep)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CheckRecognizeonlyfirstutterance)
        Me.Controls.Add(Me.TextBeepwav)
        Me.Controls.Add(Me.CheckRemapfirstmatch)
        Me.Controls.Add(Me.CheckAutoenter)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Remapping"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Form2"
        CType(Me.IconDel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconSpecKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBeepwav As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckRemapfirstmatch As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRecognizeonlyfirstutterance As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAutoenter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBeep As System.Windows.Forms.CheckBox
    Friend WithEvents IconDel2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IconDel As System.Windows.Forms.PictureBox
    Friend WithEvents IconSpecKey As System.Windows.Forms.PictureBox
    Friend WithEvents iconWarning As System.Windows.Forms.PictureBox
    Friend WithEvents iconOk As System.Windows.Forms.PictureBox
    Friend WithEvents IconOpen As System.Windows.Forms.PictureBox
End Class
