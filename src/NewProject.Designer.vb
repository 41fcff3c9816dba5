<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewProject))
        Me.CancelBut = New VistaButtonTest.VistaButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PrjNameTxt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CreateBut = New VistaButtonTest.VistaButton()
        Me.pannelloFold = New System.Windows.Forms.Panel()
        Me.ExpTree = New ExpTreeLib.ExpTree()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FolderTxt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.pannelloFold.SuspendLayout()
        Me.SuspendLayout()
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
        Me.CancelBut.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(45, 327)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Project name (folder)"
        '
        'PrjNameTxt
        '
        Me.PrjNameTxt.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.PrjNameTxt.Location = New System.Drawing.Point(48, 345)
        Me.PrjNameTxt.Name = "PrjNameTxt"
        Me.PrjNameTxt.Size = New System.Drawing.Size(202, 23)
        Me.PrjNameTxt.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 15)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Current folder"
        '
        'CreateBut
        '
        Me.CreateBut.BackColor = System.Drawing.Color.Transparent
        Me.CreateBut.BaseColor = System.Drawing.Color.DimGray
        Me.CreateBut.ButtonColor = System.Drawing.Color.DimGray
        Me.CreateBut.ButtonText = "Create"
        Me.CreateBut.CornerRadius = 3
        Me.CreateBut.GlowColor = System.Drawing.Color.White
        Me.CreateBut.Location = New System.Drawing.Point(357, 398)
        Me.CreateBut.Name = "CreateBut"
        Me.CreateBut.Size = New System.Drawing.Size(90, 17)
        Me.CreateBut.TabIndex = 7
        '
        'pannelloFold
        '
        Me.pannelloFold.BackColor = System.Drawing.Color.SlateGray
        Me.pannelloFold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pannelloFold.Controls.Add(Me.ExpTree)
        Me.pannelloFold.Location = New System.Drawing.Point(10, 25)
        Me.pannelloFold.Name = "pannelloFold"
        Me.pannelloFold.Size = New System.Drawing.Size(209, 279)
        Me.pannelloFold.TabIndex = 102
        '
        'ExpTree
        '
        Me.ExpTree.AllowDrop = True
        Me.ExpTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExpTree.Location = New System.Drawing.Point(3, 3)
        Me.ExpTree.Name = "ExpTree"
        Me.ExpTree.ShowRootLines = False
        Me.ExpTree.Size = New System.Drawing.Size(201, 271)
        Me.ExpTree.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SlateGray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(212, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 36)
        Me.Label4.TabIndex = 101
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(304, 327)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 15)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Project language"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Location = New System.Drawing.Point(218, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 34)
        Me.Label3.TabIndex = 106
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SlateGray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(10, 314)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(546, 69)
        Me.Label6.TabIndex = 107
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(234, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 125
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
        Me.lv1.TabIndex = 3
        Me.lv1.TileSize = New System.Drawing.Size(1, 1)
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Netherlands.png")
        Me.ImageList.Images.SetKeyName(1, "England.png")
        Me.ImageList.Images.SetKeyName(2, "UnitedStates.png")
        Me.ImageList.Images.SetKeyName(3, "France.png")
        Me.ImageList.Images.SetKeyName(4, "Germany.png")
        Me.ImageList.Images.SetKeyName(5, "Italy.png")
        Me.ImageList.Images.SetKeyName(6, "China.png")
        Me.ImageList.Images.SetKeyName(7, "Poland.png")
        Me.ImageList.Images.SetKeyName(8, "Brazil.png")
        Me.ImageList.Images.SetKeyName(9, "Portugal.png")
        Me.ImageList.Images.SetKeyName(10, "Russia.png")
        Me.ImageList.Images.SetKeyName(11, "Spain.png")
        Me.ImageList.Images.SetKeyName(12, "Sweden.png")
        Me.ImageList.Images.SetKeyName(13, "Turkey.png")
        '
        'NewProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(568, 425)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pannelloFold)
        Me.Controls.Add(Me.FolderTxt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CreateBut)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PrjNameTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "NewProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New vo-CE Project"
        Me.pannelloFold.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelBut As VistaButtonTest.VistaButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrjNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CreateBut As VistaButtonTest.VistaButton
    Friend WithEvents pannelloFold As System.Windows.Forms.Panel
    Friend WithEvents ExpTree As ExpTreeLib.ExpTree
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FolderTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
End Class
