<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogAcquire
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogAcquire))
        Me.iconSelDesAll = New System.Windows.Forms.PictureBox
        Me.IconMark = New System.Windows.Forms.PictureBox
        Me.iconOk = New System.Windows.Forms.PictureBox
        Me.iconWarning = New System.Windows.Forms.PictureBox
        Me.IconDel = New System.Windows.Forms.PictureBox
        Me.IconOpen = New System.Windows.Forms.PictureBox
        Me.DescList = New System.Windows.Forms.ListBox
        Me.IPList = New System.Windows.Forms.ListBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DownloadBut = New VistaButtonTest.VistaButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.StatusBox1 = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DisconnectBut = New VistaButtonTest.VistaButton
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
        'iconSelDesAll
        '
        Me.iconSelDesAll.Image = CType(resources.GetObject("iconSelDesAll.Image"), System.Drawing.Image)
        Me.iconSelDesAll.Location = New System.Drawing.Point(41, 286)
        Me.iconSelDesAll.Name = "iconSelDesAll"
        Me.iconSelDesAll.Size = New System.Drawing.Size(23, 24)
        Me.iconSelDesAll.TabIndex = 145
        Me.iconSelDesAll.TabStop = False
        Me.iconSelDesAll.Visible = False
        '
        'IconMark
        '
        Me.IconMark.Image = CType(resources.GetObject("IconMark.Image"), System.Drawing.Image)
        Me.IconMark.Location = New System.Drawing.Point(12, 287)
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
        Me.iconOk.Location = New System.Drawing.Point(133, 286)
        Me.iconOk.Name = "iconOk"
        Me.iconOk.Size = New System.Drawing.Size(20, 20)
        Me.iconOk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.iconOk.TabIndex = 143
        Me.iconOk.TabStop = False
        Me.iconOk.Visible = False
        '
        'iconWarning
        '
        Me.iconWarning.Image = CType(resources.GetObject("iconWarning.Image"), System.Drawing.Image)
        Me.iconWarning.Location = New System.Drawing.Point(107, 286)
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
        Me.IconDel.Location = New System.Drawing.Point(72, 286)
        Me.IconDel.Name = "IconDel"
        Me.IconDel.Size = New System.Drawing.Size(20, 20)
        Me.IconDel.TabIndex = 141
        Me.IconDel.TabStop = False
        Me.IconDel.Visible = False
        '
        'IconOpen
        '
        Me.IconOpen.Image = CType(resources.GetObject("IconOpen.Image"), System.Drawing.Image)
        Me.IconOpen.Location = New System.Drawing.Point(195, 286)
        Me.IconOpen.Name = "IconOpen"
        Me.IconOpen.Size = New System.Drawing.Size(22, 22)
        Me.IconOpen.TabIndex = 140
        Me.IconOpen.TabStop = False
        Me.IconOpen.Visible = False
        '
        'DescList
        '
        Me.DescList.FormattingEnabled = True
        Me.DescList.Location = New System.Drawing.Point(110, 319)
        Me.DescList.Name = "DescList"
        Me.DescList.Size = New System.Drawing.Size(96, 95)
        Me.DescList.TabIndex = 139
        Me.DescList.Visible = False
        '
        'IPList
        '
        Me.IPList.FormattingEnabled = True
        Me.IPList.Location = New System.Drawing.Point(12, 319)
        Me.IPList.Name = "IPList"
        Me.IPList.Size = New System.Drawing.Size(69, 95)
        Me.IPList.TabIndex = 138
        Me.IPList.Visible = False
        '
        'DownloadBut
        '
        Me.DownloadBut.BackColor = System.Drawing.Color.Transparent
        Me.DownloadBut.BaseColor = System.Drawing.Color.DimGray
        Me.DownloadBut.ButtonColor = System.Drawing.Color.DimGray
        Me.DownloadBut.ButtonText = "Download"
        Me.DownloadBut.CornerRadius = 3
        Me.DownloadBut.GlowColor = System.Drawing.Color.White
        Me.DownloadBut.Location = New System.Drawing.Point(450, 52)
        Me.DownloadBut.Name = "DownloadBut"
        Me.DownloadBut.Size = New System.Drawing.Size(104, 17)
        Me.DownloadBut.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(447, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 16)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "Communication Status:"
        '
        'StatusBox1
        '
        Me.StatusBox1.BackColor = System.Drawing.Color.SlateGray
        Me.StatusBox1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.StatusBox1.FormattingEnabled = True
        Me.StatusBox1.Location = New System.Drawing.Point(450, 183)
        Me.StatusBox1.Name = "StatusBox1"
        Me.StatusBox1.Size = New System.Drawing.Size(307, 212)
        Me.StatusBox1.TabIndex = 150
        Me.StatusBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(447, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 16)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Press button to download Log file "
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SlateGray
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(432, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(341, 393)
        Me.Label8.TabIndex = 148
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(447, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(202, 16)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Press button to disconnect devices"
        '
        'DisconnectBut
        '
        Me.DisconnectBut.BackColor = System.Drawing.Color.Transparent
        Me.DisconnectBut.BaseColor = System.Drawing.Color.DimGray
        Me.DisconnectBut.ButtonColor = System.Drawing.Color.DimGray
        Me.DisconnectBut.ButtonText = "Disconnect"
        Me.DisconnectBut.CornerRadius = 3
        Me.DisconnectBut.GlowColor = System.Drawing.Color.White
        Me.DisconnectBut.Location = New System.Drawing.Point(450, 119)
        Me.DisconnectBut.Name = "DisconnectBut"
        Me.DisconnectBut.Size = New System.Drawing.Size(104, 17)
        Me.DisconnectBut.TabIndex = 2
        '
        'IconDownload
        '
        Me.IconDownload.Image = CType(resources.GetObject("IconDownload.Image"), System.Drawing.Image)
        Me.IconDownload.Location = New System.Drawing.Point(169, 286)
        Me.IconDownload.Name = "IconDownload"
        Me.IconDownload.Size = New System.Drawing.Size(20, 18)
        Me.IconDownload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconDownload.TabIndex = 205
        Me.IconDownload.TabStop = False
        Me.IconDownload.Visible = False
        '
        'LogAcquire
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.IconDownload)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DisconnectBut)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StatusBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DownloadBut)
        Me.Controls.Add(Me.iconSelDesAll)
        Me.Controls.Add(Me.IconMark)
        Me.Controls.Add(Me.iconOk)
        Me.Controls.Add(Me.iconWarning)
        Me.Controls.Add(Me.IconDel)
        Me.Controls.Add(Me.IconOpen)
        Me.Controls.Add(Me.DescList)
        Me.Controls.Add(Me.IPList)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LogAcquire"
        Me.Text = "LogToFile"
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
    Friend WithEvents iconSelDesAll As System.Windows.Forms.PictureBox
    Friend WithEvents IconMark As System.Windows.Forms.PictureBox
    Friend WithEvents iconOk As System.Windows.Forms.PictureBox
    Friend WithEvents iconWarning As System.Windows.Forms.PictureBox
    Friend WithEvents IconDel As System.Windows.Forms.PictureBox
    Friend WithEvents IconOpen As System.Windows.Forms.PictureBox
    Friend WithEvents DescList As System.Windows.Forms.ListBox
    Friend WithEvents IPList As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DownloadBut As VistaButtonTest.VistaButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StatusBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DisconnectBut As VistaButtonTest.VistaButton
    Friend WithEvents IconDownload As System.Windows.Forms.PictureBox
End Class
