<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpenProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpenProject))
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pannelloFold = New System.Windows.Forms.Panel()
        Me.ExpTree = New ExpTreeLib.ExpTree()
        Me.FolderTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CancelBut = New VistaButtonTest.VistaButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pannelloFold.SuspendLayout()
        Me.SuspendLayout()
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.Location = New System.Drawing.Point(217, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 34)
        Me.Label3.TabIndex = 122
        '
        'pannelloFold
        '
        Me.pannelloFold.BackColor = System.Drawing.Color.SlateGray
        Me.pannelloFold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pannelloFold.Controls.Add(Me.ExpTree)
        Me.pannelloFold.Location = New System.Drawing.Point(10, 25)
        Me.pannelloFold.Name = "pannelloFold"
        Me.pannelloFold.Size = New System.Drawing.Size(209, 279)
        Me.pannelloFold.TabIndex = 118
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
        Me.Label4.TabIndex = 117
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 15)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "Current folder"
        '
        'CancelBut
        '
        Me.CancelBut.BackColor = System.Drawing.Color.Transparent
        Me.CancelBut.BaseColor = System.Drawing.Color.DimGray
        Me.CancelBut.ButtonColor = System.Drawing.Color.DimGray
        Me.CancelBut.ButtonText = "Cancel"
        Me.CancelBut.CornerRadius = 3
        Me.CancelBut.GlowColor = System.Drawing.Color.White
        Me.CancelBut.Location = New System.Drawing.Point(466, 326)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(90, 17)
        Me.CancelBut.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(234, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 15)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Select a vo-CE project ( *.ini)"
        '
        'OpenProject
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(568, 353)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pannelloFold)
        Me.Controls.Add(Me.FolderTxt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CancelBut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "OpenProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Open vo-CE Project"
        Me.pannelloFold.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pannelloFold As System.Windows.Forms.Panel
    Friend WithEvents ExpTree As ExpTreeLib.ExpTree
    Friend WithEvents FolderTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CancelBut As VistaButtonTest.VistaButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
