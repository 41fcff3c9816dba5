<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IPDevices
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IPDevices))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.iconSelDesAll = New System.Windows.Forms.PictureBox
        Me.IconMark = New System.Windows.Forms.PictureBox
        Me.iconOk = New System.Windows.Forms.PictureBox
        Me.iconWarning = New System.Windows.Forms.PictureBox
        Me.IconDel = New System.Windows.Forms.PictureBox
        Me.IconOpen = New System.Windows.Forms.PictureBox
        Me.DescList = New System.Windows.Forms.ListBox
        Me.IPList = New System.Windows.Forms.ListBox
        Me.IconDownload = New System.Windows.Forms.PictureBox
        CType(Me.iconSelDesAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconMark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'iconSelDesAll
        '
        Me.iconSelDesAll.Image = CType(resources.GetObject("iconSelDesAll.Image"), System.Drawing.Image)
        Me.iconSelDesAll.Location = New System.Drawing.Point(41, 289)
        Me.iconSelDesAll.Name = "iconSelDesAll"
        Me.iconSelDesAll.Size = New System.Drawing.Size(23, 24)
        Me.iconSelDesAll.TabIndex = 145
        Me.iconSelDesAll.TabStop = False
        Me.iconSelDesAll.Visible = False
        '
        'IconMark
        '
        Me.IconMark.Image = CType(resources.GetObject("IconMark.Image"), System.Drawing.Image)
        Me.IconMark.Location = New System.Drawing.Point(12, 290)
        Me.IconMark.Name = "IconMark"
        Me.IconMark.Size = New System.Drawing.Size(23, 26)
        Me.IconMark.TabIndex = 144
        Me.IconMark.TabStop = False
        Me.IconMark.Visible = False
        '
        'iconOk
        '
        Me.iconOk.BackColor = System.Drawing.Color.SlateGray
        Me.iconOk.Image = CType(resources.GetObject("iconOk.Image"), System.Drawing.Image)
        Me.iconOk.Location = New System.Drawing.Point(147, 289)
        Me.iconOk.Name = "iconOk"
        Me.iconOk.Size = New System.Drawing.Size(33, 23)
        Me.iconOk.TabIndex = 143
        Me.iconOk.TabStop = False
        Me.iconOk.Visible = False
        '
        'iconWarning
        '
        Me.iconWarning.Image = CType(resources.GetObject("iconWarning.Image"), System.Drawing.Image)
        Me.iconWarning.Location = New System.Drawing.Point(107, 289)
        Me.iconWarning.Name = "iconWarning"
        Me.iconWarning.Size = New System.Drawing.Size(20, 20)
        Me.iconWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.iconWarning.TabIndex = 142
        Me.iconWarning.TabStop = False
        Me.iconWarning.Visible = False
        '
        'IconDel
        '
        Me.IconDel.Image = CType(resources.GetObject("IconDel.Image"), System.Drawing.Image)
        Me.IconDel.Location = New System.Drawing.Point(72, 289)
        Me.IconDel.Name = "IconDel"
        Me.IconDel.Size = New System.Drawing.Size(20, 20)
        Me.IconDel.TabIndex = 141
        Me.IconDel.TabStop = False
        Me.IconDel.Visible = False
        '
        'IconOpen
        '
        Me.IconOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconOpen.Image = CType(resources.GetObject("IconOpen.Image"), System.Drawing.Image)
        Me.IconOpen.Location = New System.Drawing.Point(195, 289)
        Me.IconOpen.Name = "IconOpen"
        Me.IconOpen.Size = New System.Drawing.Size(22, 22)
        Me.IconOpen.TabIndex = 140
        Me.IconOpen.TabStop = False
        Me.IconOpen.Visible = False
        '
        'DescList
        '
        Me.DescList.FormattingEnabled = True
        Me.DescList.Location = New System.Drawing.Point(110, 322)
        Me.DescList.Name = "DescList"
        Me.DescList.Size = New System.Drawing.Size(96, 95)
        Me.DescList.TabIndex = 139
        Me.DescList.Visible = False
        '
        'IPList
        '
        Me.IPList.FormattingEnabled = True
        Me.IPList.Location = New System.Drawing.Point(12, 322)
        Me.IPList.Name = "IPList"
        Me.IPList.Size = New System.Drawing.Size(69, 95)
        Me.IPList.TabIndex = 138
        Me.IPList.Visible = False
        '
        'IconDownload
        '
        Me.IconDownload.Image = CType(resources.GetObject("IconDownload.Image"), System.Drawing.Image)
        Me.IconDownload.Location = New System.Drawing.Point(223, 289)
        Me.IconDownload.Name = "IconDownload"
        Me.IconDownload.Size = New System.Drawing.Size(20, 18)
        Me.IconDownload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconDownload.TabIndex = 206
        Me.IconDownload.TabStop = False
        Me.IconDownload.Visible = False
        '
        'IPDevices
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(426, 433)
        Me.Controls.Add(Me.IconDownload)
        Me.Controls.Add(Me.iconSelDesAll)
        Me.Controls.Add(Me.IconMark)
        Me.Controls.Add(Me.iconOk)
        Me.Controls.Add(Me.iconWarning)
        Me.Controls.Add(Me.IconDel)
        Me.Controls.Add(Me.IconOpen)
        Me.Controls.Add(Me.DescList)
        Me.Controls.Add(Me.IPList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "IPDevices"
        Me.Text = "IPDevices"
        CType(Me.iconSelDesAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconMark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents iconSelDesAll As System.Windows.Forms.PictureBox
    Friend WithEvents IconMark As System.Windows.Forms.PictureBox
    Friend WithEvents iconOk As System.Windows.Forms.PictureBox
    Friend WithEvents iconWarning As System.Windows.Forms.PictureBox
    Friend WithEvents IconDel As System.Windows.Forms.PictureBox
    Friend WithEvents IconOpen As System.Windows.Forms.PictureBox
    Friend WithEvents DescList As System.Windows.Forms.ListBox
    Friend WithEvents IPList As System.Windows.Forms.ListBox
    Friend WithEvents IconDownload As System.Windows.Forms.PictureBox
End Class
