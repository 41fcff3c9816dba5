''' <summary>
''' Shown modally while vo-CE Tools loads; it closes itself after a moment.
''' </summary>
Public Class SplashScreen
    Inherits Form

    Private WithEvents tmrChiudi As New Timer With {.Interval = 1500}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        BackColor = Color.LightSlateGray
        ClientSize = New Size(360, 140)
        Dim titolo As New Label With {.Text = "vo-CE Tools", .Dock = DockStyle.Fill, .ForeColor = Color.White,
                                      .Font = New Font("Calibri", 20.0!, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter}
        Dim versione As New Label With {.Text = "Version " & Application.ProductVersion, .Dock = DockStyle.Bottom,
                                        .ForeColor = Color.WhiteSmoke, .TextAlign = ContentAlignment.MiddleCenter}
        ' Order matters: docking runs from the back of the z-order, so the version label takes the
        ' bottom strip first and the Fill title gets the rest.
        Controls.Add(titolo)
        Controls.Add(versione)
    End Sub

    Private Sub SplashScreen_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Started on Shown, not in the constructor, so the 1.5 seconds count from when the splash
        ' appears.
        tmrChiudi.Start()
    End Sub

    Private Sub tmrChiudi_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrChiudi.Tick
        ' Stopped before Close so the tick fires only once.
        tmrChiudi.Stop()
        Close()
    End Sub
End Class
