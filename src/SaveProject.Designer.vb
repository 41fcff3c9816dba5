<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveProject
    Inherits System.Windows.Forms.Form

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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaveProject))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pannelloFold = New System.Windows.Forms.Panel()
        Me.ExpTree = New ExpTreeLib.ExpTree()
        Me.FolderTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveBut = New VistaButtonTest.VistaButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PrjNameTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CancelBut = New VistaButtonTest.VistaButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckClearStream = New System.Windows.Forms.CheckBox()
        Me.pannelloFold.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Location = New System.Drawing.Point(218, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 34)
        Me.Label3.TabIndex = 117
        '
        'pannelloFold
        '
        Me.pannelloFold.BackColor = System.Drawing.Color.SlateGray
        Me.pannelloFold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pannelloFold.Controls.Add(Me.ExpTree)
        Me.pannelloFold.Location = New System.Drawing.Point(10, 25)
        Me.pannelloFold.Name = "pannelloFold"
        Me.pannelloFold.Size = New System.Drawing.Size(209, 279)
        Me.pannelloFold.TabIndex = 113
        '
        'ExpTree
        '
        Me.ExpTree.AllowDrop = True
        Me.ExpTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExpTree.Location = New System.Drawing.Point(3, 3)
        Me.ExpTree.Name = "ExpTree"
        Me.ExpTree.ShowRootLines = False
        Me.ExpTree.Size = New System.Drawing.Size(201, 271)
        Me.ExpTree.StartUpDirectory = ExpTreeLib.ExpTree.StartDir.Desktop
        Me.ExpTree.TabIndex = 1
        '
        'FolderTxt
        '
        Me.FolderTxt.BackColor = System.Drawing.Color.SlateGray
        Me.FolderTxt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FolderTxt.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.FolderTxt.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FolderTxt.Location = New System.Drawing.Point(237, 35)
        Me.FolderTxt.Name = "FolderTxt"
        Me.FolderTxt.Size = New System.Drawing.Size(297, 16)
        Me.FolderTxt.TabIndex = 2
        Me.FolderTxt.Text = "Textbox1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(212, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 36)
        Me.Label4.TabIndex = 112
        '
        'SaveBut
        '
        Me.SaveBut.BackColor = System.Drawing.Color.Transparent
        Me.SaveBut.BaseColor = System.Drawing.Color.DimGray
        Me.SaveBut.ButtonColor = System.Drawing.Color.DimGray
        Me.SaveBut.ButtonText = "Save"
        Me.SaveBut.CornerRadius = 3
        Me.SaveBut.GlowColor = System.Drawing.Color.White
        Me.SaveBut.Location = New System.Drawing.Point(361, 398)
        Me.SaveBut.Name = "SaveBut"
        Me.SaveBut.Size = New System.Drawing.Size(90, 17)
        Me.SaveBut.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 109
        Me.Label1.Text = "Current Folder"
        '
        'PrjNameTxt
        '
        Me.PrjNameTxt.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.PrjNameTxt.Location = New System.Drawing.Point(250, 345)
        Me.PrjNameTxt.Name = "PrjNameTxt"
        Me.PrjNameTxt.Size = New System.Drawing.Size(195, 23)
        Me.PrjNameTxt.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(247, 327)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 15)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "Project Name (folder)"
        '
        'CancelBut
        '
        Me.CancelBut.BackColor = System.Drawing.Color.Transparent
        Me.CancelBut.BaseColor = System.Drawing.Color.DimGray
        Me.CancelBut.ButtonColor = System.Drawing.Color.DimGray
        Me.CancelBut.ButtonText = "Cancel"
        Me.CancelBut.CornerRadius = 3
        Me.CancelBut.GlowColor = System.Drawing.Color.White
        Me.CancelBut.Location = New System.Drawing.Point(466, 398)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(90, 17)
        Me.CancelBut.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(234, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 127
        Me.Label7.Text = "Current files"
        '
        'lv1
        '
        Me.lv1.BackColor = System.Drawing.Color.SlateGray
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lv1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lv1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lv1.Location = New System.Drawing.Point(233, 99)
        Me.lv1.MultiSelect = False
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(323, 205)
        Me.lv1.TabIndex = 126
        Me.lv1.TileSize = New System.Drawing.Size(1, 1)
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(233, 314)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(323, 69)
        Me.Label6.TabIndex = 128
        '
        'CheckClearStream
        '
        Me.CheckClearStream.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CheckClearStream.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CheckClearStream.Location = New System.Drawing.Point(34, 337)
        Me.CheckClearStream.Name = "CheckClearStream"
        Me.CheckClearStream.Size = New System.Drawing.Size(154, 38)
        Me.CheckClearStream.TabIndex = 129
        Me.CheckClearStream.Text = "Clean the stream after closing the window"
        Me.CheckClearStream.UseVisualStyleBackColor = True
        Me.CheckClearStream.Visible = False
        '
        'SaveProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(568, 425)
        Me.Controls.Add(Me.CheckClearStream)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pannelloFold)
        Me.Controls.Add(Me.FolderTxt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SaveBut)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PrjNameTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SaveProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save As"
        Me.pannelloFold.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pannelloFold As System.Windows.Forms.Panel
    Friend WithEvents ExpTree As ExpTreeLib.ExpTree
    Friend WithEvents FolderTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SaveBut As VistaButtonTest.VistaButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrjNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CancelBut As VistaButtonTest.VistaButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckClearStream As System.Windows.Forms.CheckBox
End Class
