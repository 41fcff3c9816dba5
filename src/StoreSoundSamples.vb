''' <summary>
''' Sends a sound sample (.raw file) picked by the user to each device marked in its device list
''' (FormIPDevStoSouSam).
''' </summary>
Public Class StoreSoundSamples
    Inherits FormInvio

    Private Shared mFolder As String = ""
    ''' <summary>The folder the last sound sample was picked from, where OpenProject starts.</summary>
    Public Shared Property Folder() As String
        Get
            Return mFolder
        End Get
        Set(ByVal value As String)
            mFolder = value
        End Set
    End Property

    Friend WithEvents SampleTxt As New TextBox
    Friend WithEvents SelectBut As New VistaButtonTest.VistaButton
    Friend WithEvents SendBut As New VistaButtonTest.VistaButton

    Public Sub New()
        MyBase.New(TipoForm.StoreSoundSamples)
        Dim etichetta As New Label With {.Text = "Sound sample (*.raw)", .Location = New Point(447, 20), .AutoSize = True, .ForeColor = Color.White,
                                         .Font = New Font("Calibri", 11.25!, FontStyle.Bold)}
        SampleTxt.SetBounds(450, 42, 320, 23)
        SampleTxt.ReadOnly = True
        Bottoni.Stile(SelectBut, "Select", 450, 80, 40)
        Bottoni.Stile(SendBut, "Send", 560, 80, 40)
        Controls.AddRange(New Control() {etichetta, SampleTxt, SelectBut, SendBut})
        FineLayout()
    End Sub

    Private Sub SelectBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectBut.Click
        OpenProject.OpenType = OpenProject.TipoApertura.RawFile
        OpenProject.ShowDialog()
        If OpenProject.OutDir = "" Then Exit Sub
        SampleTxt.Text = OpenProject.OutDir
        Folder = IO.Path.GetDirectoryName(OpenProject.OutDir)
    End Sub

    Private Sub SendBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendBut.Click
        If SampleTxt.Text = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Select the sound sample to send.")
            Exit Sub
        End If
        ' One character a byte, so the sample's bytes reach the device as they are.
        Invia(RibbonMenu.FormIPDevStoSouSam, System.Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(SampleTxt.Text)))
    End Sub
End Class
