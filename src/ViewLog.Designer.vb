<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewLog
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
        Me.lstViewLog = New System.Windows.Forms.ListView()
        Me.Line = New System.Windows.Forms.ColumnHeader()
        Me.Direction = New System.Windows.Forms.ColumnHeader()
        Me.Time = New System.Windows.Forms.ColumnHeader()
        Me.ASCII = New System.Windows.Forms.ColumnHeader()
        Me.ListExplane = New System.Windows.Forms.ListView()
        Me.Codes = New System.Windows.Forms.ColumnHeader()
        Me.Strings = New System.Windows.Forms.ColumnHeader()
        Me.sockClient = New Winsock_Orcas.Winsock()
        Me.sockServer = New Winsock_Orcas.Winsock()
        Me.TcplogCli = New Winsock_Orcas.Winsock()
        Me.lstShadow = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstViewLog
        '
        Me.lstViewLog.BackColor = System.Drawing.Color.SlateGray
        Me.lstViewLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstViewLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Line, Me.Direction, Me.Time, Me.ASCII})
        Me.lstViewLog.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstViewLog.FullRowSelect = True
        Me.lstViewLog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lstViewLog.Location = New System.Drawing.Point(20, 20)
        Me.lstViewLog.MultiSelect = False
        Me.lstViewLog.Name = "lstViewLog"
        Me.lstViewLog.Size = New System.Drawing.Size(751, 392)
        Me.lstViewLog.TabIndex = 0
        Me.lstViewLog.TabStop = False
        Me.lstViewLog.UseCompatibleStateImageBehavior = False
        Me.lstViewLog.View = System.Windows.Forms.View.Details
        '
        'Line
        '
        Me.Line.Text = "Line"
        Me.Line.Width = 40
        '
        'Direction
        '
        Me.Direction.Text = "Direction"
        Me.Direction.Width = 70
        '
        'Time
        '
        Me.Time.Text = "Time"
        Me.Time.Width = 140
        '
        'ASCII
        '
        Me.ASCII.Text = "ASCII"
        Me.ASCII.Width = 1600
        '
        'ListExplane
        '
        Me.ListExplane.BackColor = System.Drawing.Color.SlateGray
        Me.ListExplane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListExplane.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Codes, Me.Strings})
        Me.ListExplane.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ListExplane.FullRowSelect = True
        Me.ListExplane.Location = New System.Drawing.Point(20, 311)
        Me.ListExplane.MultiSelect = False
        Me.ListExplane.Name = "ListExplane"
        Me.ListExplane.Size = New System.Drawing.Size(751, 101)
        Me.ListExplane.TabIndex = 1
        Me.ListExplane.UseCompatibleStateImageBehavior = False
        Me.ListExplane.View = System.Windows.Forms.View.Details
        '
        'Codes
        '
        Me.Codes.Text = "Codes"
        Me.Codes.Width = 324
        '
        'Strings
        '
        Me.Strings.Text = "Strings"
        Me.Strings.Width = 390
        '
        'sockClient
        '
        Me.sockClient.BufferSize = 8192
        Me.sockClient.LegacySupport = True
        Me.sockClient.LocalPort = 8080
        Me.sockClient.MaxPendingConnections = 1
        Me.sockClient.Protocol = Winsock_Orcas.WinsockProtocol.TCP
        Me.sockClient.RemoteHost = "localhost"
        Me.sockClient.RemotePort = 8080
        '
        'sockServer
        '
        Me.sockServer.BufferSize = 8192
        Me.sockServer.LegacySupport = True
        Me.sockServer.LocalPort = 8080
        Me.sockServer.MaxPendingConnections = 1
        Me.sockServer.Protocol = Winsock_Orcas.WinsockProtocol.TCP
        Me.sockServer.RemoteHost = "localhost"
        Me.sockServer.RemotePort = 8080
        '
        'TcplogCli
        '
        Me.TcplogCli.BufferSize = 8192
        Me.TcplogCli.LegacySupport = True
        Me.TcplogCli.LocalPort = 8080
        Me.TcplogCli.MaxPendingConnections = 1
        Me.TcplogCli.Protocol = Winsock_Orcas.WinsockProtocol.TCP
        Me.TcplogCli.RemoteHost = "localhost"
        Me.TcplogCli.RemotePort = 8080
        '
        'lstShadow
        '
        Me.lstShadow.BackColor = System.Drawing.Color.White
        Me.lstShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstShadow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstShadow.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lstShadow.FullRowSelect = True
        Me.lstShadow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lstShadow.Location = New System.Drawing.Point(544, 2)
        Me.lstShadow.MultiSelect = False
        Me.lstShadow.Name = "lstShadow"
        Me.lstShadow.Size = New System.Drawing.Size(248, 144)
        Me.lstShadow.TabIndex = 114
        Me.lstShadow.UseCompatibleStateImageBehavior = False
        Me.lstShadow.View = System.Windows.Forms.View.Details
        Me.lstShadow.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Line"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Direction"
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Time"
        Me.ColumnHeader3.Width = 140
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "ASCII"
        Me.ColumnHeader4.Width = 1600
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(103, 26)
        '
        'ViewLog
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(793, 433)
        Me.Controls.Add(Me.ListExplane)
        Me.Controls.Add(Me.lstViewLog)
        Me.Controls.Add(Me.lstShadow)
        Me.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ViewLog"
        Me.Text = "OpenLog"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstViewLog As System.Windows.Forms.ListView
    Friend WithEvents ListExplane As System.Windows.Forms.ListView
    Friend WithEvents Direction As System.Windows.Forms.ColumnHeader
    Friend WithEvents Time As System.Windows.Forms.ColumnHeader
    Friend WithEvents ASCII As System.Windows.Forms.ColumnHeader
    Friend WithEvents Codes As System.Windows.Forms.ColumnHeader
    Friend WithEvents Strings As System.Windows.Forms.ColumnHeader
    Friend WithEvents sockClient As Winsock_Orcas.Winsock
    Friend WithEvents sockServer As Winsock_Orcas.Winsock
    Friend WithEvents TcplogCli As Winsock_Orcas.Winsock
    Friend WithEvents Line As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstShadow As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
End Class
