''' <summary>
''' Shown modally after a project is saved: its bar fills and the dialog closes itself.
''' </summary>
Public Class SaveBar
    Inherits Form

    Private ReadOnly barra As New ProgressBar With {.Dock = DockStyle.Fill, .Maximum = 10}
    Private WithEvents tmrAvanza As New Timer With {.Interval = 50}

    Public Sub New()
        Text = "Saving..."
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        ControlBox = False
        ClientSize = New Size(300, 30)
        Controls.Add(barra)
    End Sub

    Private Sub SaveBar_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Reset so that showing the same instance again starts from an empty bar.
        barra.Value = 0
        tmrAvanza.Start()
    End Sub

    Private Sub tmrAvanza_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAvanza.Tick
        If barra.Value < barra.Maximum Then
            barra.Value += 1
        Else
            ' With Maximum 10 and a 50 ms interval, ten ticks fill the bar and the eleventh
            ' reaches this branch, so the form closes about half a second after it is shown; the
            ' timer is stopped first so no tick runs after Close.
            tmrAvanza.Stop()
            Close()
        End If
    End Sub
End Class
