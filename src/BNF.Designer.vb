<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BNF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BNF))
        Me.IconDel = New System.Windows.Forms.PictureBox
        Me.IconEdit = New System.Windows.Forms.PictureBox
        Me.IconComp = New System.Windows.Forms.PictureBox
        Me.IconSaveAs = New System.Windows.Forms.PictureBox
        Me.PannelloEdit = New System.Windows.Forms.Panel
        Me.SaveBut = New VistaButtonTest.VistaButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextCurFile = New System.Windows.Forms.TextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.IconOpen = New System.Windows.Forms.PictureBox
        Me.IconRefresh = New System.Windows.Forms.PictureBox
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconSaveAs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PannelloEdit.SuspendLayout()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IconDel
        '
        Me.IconDel.Image = CType(resources.GetObject("IconDel.Image"), System.Drawing.Image)
        Me.IconDel.Location = New System.Drawing.Point(103, 407)
        Me.IconDel.Name = "IconDel"
        Me.IconDel.Size = New System.Drawing.Size(20, 20)
        Me.IconDel.TabIndex = 104
        Me.IconDel.TabStop = False
        '
        'IconEdit
        '
        Me.IconEdit.Image = CType(resources.GetObject("IconEdit.Image"), System.Drawing.Image)
        Me.IconEdit.Location = New System.Drawing.Point(73, 407)
        Me.IconEdit.Name = "IconEdit"
        Me.IconEdit.Size = New System.Drawing.Size(24, 24)
        Me.IconEdit.TabIndex = 105
        Me.IconEdit.TabStop = False
        '
        'IconComp
        '
        Me.IconComp.Image = CType(resources.GetObject("IconComp.Image"), System.Drawing.Image)
        Me.IconComp.Location = New System.Drawing.Point(47, 407)
        Me.IconComp.Name = "IconComp"
        Me.IconComp.Size = New System.Drawing.Size(20, 17)
        Me.IconComp.TabIndex = 106
        Me.IconComp.TabStop = False
        '
        'IconSaveAs
        '
        Me.IconSaveAs.Image = CType(resources.GetObject("IconSaveAs.Image"), System.Drawing.Image)
        Me.IconSaveAs.Location = New System.Drawing.Point(18, 410)
        Me.IconSaveAs.Name = "IconSaveAs"
        Me.IconSaveAs.Size = New System.Drawing.Size(23, 21)
        Me.IconSaveAs.TabIndex = 107
        Me.IconSaveAs.TabStop = False
        '
        'PannelloEdit
        '
        Me.PannelloEdit.BackColor = System.Drawing.Color.SlateGray
        Me.PannelloEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PannelloEdit.Controls.Add(Me.SaveBut)
        Me.PannelloEdit.Controls.Add(Me.Label1)
        Me.PannelloEdit.Controls.Add(Me.TextCurFile)
        Me.PannelloEdit.Controls.Add(Me.RichTextBox1)
        Me.PannelloEdit.Location = New System.Drawing.Point(360, 20)
        Me.PannelloEdit.Name = "PannelloEdit"
        Me.PannelloEdit.Size = New System.Drawing.Size(413, 392)
        Me.PannelloEdit.TabIndex = 108
        '
        'SaveBut
        '
        Me.SaveBut.BackColor = System.Drawing.Color.Transparent
        Me.SaveBut.BaseColor = System.Drawing.Color.DimGray
        Me.SaveBut.ButtonColor = System.Drawing.Color.DimGray
        Me.SaveBut.ButtonText = "Save"
        Me.SaveBut.CornerRadius = 3
        Me.SaveBut.GlowColor = System.Drawing.Color.White
        Me.SaveBut.Location = New System.Drawing.Point(301, 352)
        Me.SaveBut.Name = "SaveBut"
        Me.SaveBut.Size = New System.Drawing.Size(90, 17)
        Me.SaveBut.TabIndex = 180
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "Current BNF:"
        '
        'TextCurFile
        '
        Me.TextCurFile.BackColor = System.Drawing.Color.SlateGray
        Me.TextCurFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextCurFile.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.TextCurFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextCurFile.Location = New System.Drawing.Point(99, 20)
        Me.TextCurFile.Name = "TextCurFile"
        Me.TextCurFile.ReadOnly = True
        Me.TextCurFile.Size = New System.Drawing.Size(259, 16)
        Me.TextCurFile.TabIndex = 110
        Me.TextCurFile.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RichTextBox1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RichTextBox1.Location = New System.Drawing.Point(20, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(371, 297)
        Me.RichTextBox1.TabIndex = 109
        Me.RichTextBox1.Text = ""
        '
        'IconOpen
        '
        Me.IconOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconOpen.Image = CType(resources.GetObject("IconOpen.Image"), System.Drawing.Image)
        Me.IconOpen.Location = New System.Drawing.Point(129, 405)
        Me.IconOpen.Name = "IconOpen"
        Me.IconOpen.Size = New System.Drawing.Size(22, 22)
        Me.IconOpen.TabIndex = 109
        Me.IconOpen.TabStop = False
        Me.IconOpen.Visible = False
        '
        'IconRefresh
        '
        Me.IconRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconRefresh.Image = CType(resources.GetObject("IconRefresh.Image"), System.Drawing.Image)
        Me.IconRefresh.Location = New System.Drawing.Point(157, 405)
        Me.IconRefresh.Name = "IconRefresh"
        Me.IconRefresh.Size = New System.Drawing.Size(20, 20)
        Me.IconRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconRefresh.TabIndex = 110
        Me.IconRefresh.TabStop = False
        Me.IconRefresh.Visible = False
        '
        'BNF
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.IconRefresh)
        Me.Controls.Add(Me.IconOpen)
        Me.Controls.Add(Me.PannelloEdit)
        Me.Controls.Add(Me.IconSaveAs)
        Me.Controls.Add(Me.IconComp)
        Me.Controls.Add(Me.IconEdit)
        Me.Controls.Add(Me.IconDel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BNF"
        Me.Text = "BNF"
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconSaveAs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PannelloEdit.ResumeLayout(False)
        Me.PannelloEdit.PerformLayout()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IconDel As System.Windows.Forms.PictureBox
    Friend WithEvents IconEdit As System.Windows.Forms.PictureBox
    Friend WithEvents IconComp As System.Windows.Forms.PictureBox
    Friend WithEvents IconSaveAs As System.Windows.Forms.PictureBox
    Friend WithEvents PannelloEdit As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveBut As VistaButtonTest.VistaButton
    Friend WithEvents TextCurFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IconOpen As System.Windows.Forms.PictureBox
    Friend WithEvents IconRefresh As System.Windows.Forms.PictureBox
End Class
