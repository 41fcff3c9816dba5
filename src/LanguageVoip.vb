''' <summary>
''' Fills this VoIP settings form from the deserialized language data and paints a hover and focus
''' colour scheme on its controls. init runs on load: a control whose Text matches a language item's
''' name gets that item's tooltip, and a control whose Tag matches it gets the item's description as
''' its Text. The mouse and focus handlers use three colours: SlateGray at rest, DimGray for the row
''' under the pointer, and DarkGray for the focused TextBox. Leaving any hooked control repaints
''' every control SlateGray, so moving over Label5 puts DarkGray back on the focused TextBox.
''' </summary>
Public Class LanguageVoip
    Inherits FormBase
    ''' <summary>The tooltips that init gives the controls, one for the whole form.</summary>
    Private suggerimenti As New ToolTip

    Private Sub LanguageVoip_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        init()

    End Sub
    'Inizializza informazioni del form
    Public Overrides Sub init()
        Try
            ' If deserializing or matching fails, the Catch shows an error dialog, and controls
            ' not yet reached keep their designer text.
            Dim strtemp As RootXML = SerializazionSupport.Deserialize()

            ' Each item is tested against every control, so one item can serve several controls,
            ' and a control matched by several items keeps the last one's tooltip or text.
            For t As Integer = 0 To strtemp.language.Items.Count - 1
                For Each c As Control In Me.Controls

                    ' Cerca i controlli Label per name 
                    If Not String.IsNullOrEmpty(c.Text) Then
                        ' Aggiunge Tooltip al control
                        If c.Text = strtemp.language.Items(t).name Then
                            ' The match uses the control's current Text, so a label is found by
                            ' the caption it shows, not by its Name.
                            suggerimenti.SetToolTip(c, strtemp.language.Items(t).tooltip)
                        End If
                    End If
                    ' Cerca i controlli Textbox per tag
                    If Not String.IsNullOrEmpty(CType(c.Tag, String)) Then
                        If c.Tag = strtemp.language.Items(t).name Then
                            ' Controls matched by Tag have their Text replaced here, which is why
                            ' they cannot be found by Text like the labels.
                            c.Text = strtemp.language.Items(t).description
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Language Voip)")
        End Try
    End Sub
    Private Sub Label_MouseMove(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                    Handles TextVoipstrrealm.MouseMove, TextVoipfileconfig.MouseMove, Label46.MouseMove, _
                                TextMakecallcmd.MouseMove, TextDiallcmd.MouseMove, TextCancelcallcmd.MouseMove, _
                                TextAskfornumberstr.MouseMove, TextAnswercallstr.MouseMove, Label1.MouseMove, Label28.MouseMove, _
                                Label29.MouseMove, Label31.MouseMove, Label32.MouseMove, Label34.MouseMove, Label35.MouseMove, _
                                Label37.MouseMove, Label38.MouseMove, Label40.MouseMove, Label41.MouseMove, Label43.MouseMove, _
                                Label2.MouseMove, TextErrorVoip.MouseMove, Label3.MouseMove, Label4.MouseMove, TextHangupstr.MouseMove, _
                                Label6.MouseMove, Label7.MouseMove

        ' Every visible control whose Y equals the sender's is highlighted. For example, with the
        ' sender at Y = 40, a label and a text box both at Y = 40 turn DimGray while the others
        ' reset.
        Dim location As Integer = CType(sender, Control).Location.Y

        For Each c As Control In Me.Controls
            If c.Location.Y = location And c.Visible Then
                c.BackColor = Color.DimGray
            ElseIf Not c.Focused Then
                ' A focused control off the hovered row keeps its colour, so the DarkGray set by
                ' Label_Enter survives the hover.
                c.BackColor = Color.SlateGray
            End If

        Next
    End Sub
    Private Sub Label_MouseLeave(ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                    Handles TextVoipstrrealm.MouseLeave, TextVoipfileconfig.MouseLeave, Label46.MouseLeave, _
                    TextMakecallcmd.MouseLeave, TextDiallcmd.MouseLeave, TextCancelcallcmd.MouseLeave, _
                                TextAskfornumberstr.MouseLeave, TextAnswercallstr.MouseLeave, Label1.MouseLeave, Label28.MouseLeave, _
                                Label29.MouseLeave, Label31.MouseLeave, Label32.MouseLeave, Label34.MouseLeave, Label35.MouseLeave, _
                                Label37.MouseLeave, Label38.MouseLeave, Label40.MouseLeave, Label41.MouseLeave, Label43.MouseLeave, _
                                Label2.MouseLeave, TextErrorVoip.MouseLeave, Label3.MouseLeave, Label4.MouseLeave, TextHangupstr.MouseLeave, _
                                Label6.MouseLeave, Label7.MouseLeave

        ' This also resets the focused TextBox, and Sfondo_MouseMove restores its DarkGray.
        For Each c As Control In Me.Controls
            c.BackColor = Color.SlateGray
        Next

    End Sub
    Private Sub Label_Leave(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
        Handles TextVoipstrrealm.Leave, TextVoipfileconfig.Leave, TextMakecallcmd.Leave, TextDiallcmd.Leave, _
        TextCancelcallcmd.Leave, TextAskfornumberstr.Leave, TextAnswercallstr.Leave, TextErrorVoip.Leave, _
        TextHangupstr.Leave

        ' A sender that is not a TextBox makes this conversion throw an InvalidCastException.
        Dim name As TextBox = sender
        name.BackColor = Color.SlateGray

    End Sub

    Private Sub Label_Enter(ByVal sender As Object, _
                              ByVal e As System.EventArgs) _
        Handles TextVoipstrrealm.Enter, TextVoipfileconfig.Enter, TextMakecallcmd.Enter, TextDiallcmd.Enter, _
        TextCancelcallcmd.Enter, TextAskfornumberstr.Enter, TextAnswercallstr.Enter, TextErrorVoip.Enter, _
        TextHangupstr.Enter

        ' DarkGray marks focus, and Label_MouseMove leaves focused controls in this colour.
        Dim name As TextBox = sender
        name.BackColor = Color.DarkGray

    End Sub

    Private Sub Sfondo_MouseMove(ByVal sender As Object, _
                          ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles Label5.MouseMove

        For Each c As Control In Me.Controls
            ' The type comparison matches only exact TextBox instances, not subclasses.
            If c.GetType Is GetType(TextBox) Then
                If CType(c, TextBox).Focused Then
                    CType(c, TextBox).BackColor = Color.DarkGray
                End If

            End If
        Next
    End Sub
End Class
