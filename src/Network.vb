''' <summary>
''' The form of the project's [NETWORK] group. The files name no fields of it beyond CODEPAGE and
''' E2ATABLE, which Grammar binds, so init shows the group's other entries as they stand in the
''' project's vo-CE.ini, each as a label and a text box tagged "[NETWORK]|NAME" for EngineControlli.
''' </summary>
Public Class Network
    Inherits FormBase

    Private ReadOnly mBoundByGrammar As String() = {"CODEPAGE", "E2ATABLE"}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        BackColor = Color.LightSlateGray
        Dock = DockStyle.Fill
        AutoScroll = True
    End Sub

    Public Overrides Sub init()
        Try
            Controls.Clear()
            Dim gruppo As itemsFileIni = Configurazione.Instance.GetGroup("[NETWORK]")
            If gruppo Is Nothing Then Exit Sub
            Dim tp As New ToolTip()
            Dim obj As RootXML = SerializazionSupport.Deserialize()
            Dim gradino As Integer = 0
            For Each item As itemFileIni In gruppo.Items
                If Array.IndexOf(mBoundByGrammar, item.Nome.ToUpper) < 0 Then
                    Dim etichetta As New Label With {.Text = item.Nome, .Location = New Point(40, 30 + gradino * 30),
                                                     .Size = New Size(220, 23), .ForeColor = Color.White, .Font = New Font("Calibri", 9.75!)}
                    Dim valore As New TextBox With {.Name = item.Nome, .Tag = "[NETWORK]|" & item.Nome, .Text = item.Valore,
                                                    .Location = New Point(270, 30 + gradino * 30), .Size = New Size(220, 23),
                                                    .Font = New Font("Calibri", 9.75!)}
                    AddHandler valore.TextChanged, AddressOf cambiaStatoProgetto
                    Controls.Add(etichetta)
                    Controls.Add(valore)
                    If obj IsNot Nothing Then
                        For i As Integer = 0 To obj.network.Items.Count - 1
                            If obj.network.Items(i).name = item.Nome Then tp.SetToolTip(etichetta, obj.network.Items(i).tooltip)
                        Next
                    End If
                    gradino += 1
                End If
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Network")
        End Try
    End Sub
End Class
