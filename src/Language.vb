''' <summary>
''' Localizes the form from a deserialized language table and gives row and focus highlighting. On
''' load, each table item is matched against the form's direct child controls. A control whose Text
''' equals the item's name gets the item's tooltip. A control whose Tag equals the name has its Text
''' replaced by the item's description. The mouse and focus handlers only recolor controls. Hovering
''' highlights the hovered control's row, leaving the form resets every color, and focused text
''' boxes are drawn DarkGray.
''' </summary>
Public Class Language
    Private Sub Language_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub
    Public Overrides Sub init()
        Try
            ' Any exception here, from deserializing or from reading an item, lands in the single
            ' catch below. Controls already updated before the failure keep their new text and
            ' tooltips.
            Dim root As RootXML = SerializazionSupport.Deserialize()
            For ie = 0 To root.language.Items.Count - 1
                ' Only top-level controls are scanned, so controls inside a container are never
                ' matched.
                For Each c As Control In Me.Controls
                    If Not String.IsNullOrEmpty(c.Text) Then
                        If c.Text = root.language.Items(ie).name Then
                            Dim tip = New ToolTip
                            tip.SetToolTip(c, root.language.Items(ie).tooltip)
                        End If
                    End If
                    ' The Tag match replaces the visible text. For example, a label tagged with an
                    ' item's name ends up showing that item's description.
                    If Not String.IsNullOrEmpty(c.Tag) Then
                        If c.Tag = root.language.Items(ie).name Then
                            c.Text = root.language.Items(ie).description
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Language vo-CE)")
        End Try
    End Sub

    Private Sub Label_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label7.MouseMove, Label6.MouseMove, Label46.MouseMove, Label43.MouseMove, Label41.MouseMove, Label40.MouseMove, Label4.MouseMove, Label38.MouseMove, Label37.MouseMove, Label35.MouseMove, Label34.MouseMove, Label32.MouseMove, Label31.MouseMove, Label29.MouseMove, Label28.MouseMove, Label26.MouseMove, Label25.MouseMove, Label2.MouseMove, Label1.MouseMove, Label11.MouseMove, Label10.MouseMove, Label9.MouseMove, Label8.MouseMove, TextConfirmphrase.MouseMove, Label3.MouseMove, TextVocestarted.MouseMove, TextMuteonphrase.MouseMove, TextMuteoffphrase.MouseMove, TextRateupstr.MouseMove, TextVolumedownstr.MouseMove, TextVolumeupstr.MouseMove, TextMuteoffwarning.MouseMove, TextBatterywarning.MouseMove, TextRatedownstr.MouseMove, TextDisconnectstr.MouseMove, TextWrmstr.MouseMove
        ' A row is identified by the exact Y coordinate. Hovering a label at Y=40 darkens every
        ' visible control whose top is at Y=40, such as the text box beside it.
        Dim y = CType(sender, Control).Location.Y
        For Each c As Control In Me.Controls
            If c.Location.Y = y And c.Visible = True Then
                c.BackColor = Color.DimGray
            ElseIf (Not c.Focused) Then
                c.BackColor = Color.SlateGray
            End If
        Next
    End Sub
    Private Sub Label_MouseLeave(sender As Object, e As System.EventArgs) Handles Label7.MouseLeave, Label6.MouseLeave, Label46.MouseLeave, Label43.MouseLeave, Label40.MouseLeave, Label41.MouseLeave, Label4.MouseLeave, Label38.MouseLeave, Label37.MouseLeave, Label35.MouseLeave, Label34.MouseLeave, Label32.MouseLeave, Label31.MouseLeave, Label29.MouseLeave, Label28.MouseLeave, Label26.MouseLeave, Label25.MouseLeave, Label2.MouseLeave, Label1.MouseLeave, Label11.MouseLeave, Label10.MouseLeave, Label9.MouseLeave, Label8.MouseLeave, TextConfirmphrase.MouseLeave, Label3.MouseLeave, TextVocestarted.MouseLeave, TextMuteonphrase.MouseLeave, TextMuteoffphrase.MouseLeave, TextRateupstr.MouseLeave, TextVolumedownstr.MouseLeave, TextVolumeupstr.MouseLeave, TextMuteoffwarning.MouseLeave, TextBatterywarning.MouseLeave, TextRatedownstr.MouseLeave, TextDisconnectstr.MouseLeave, TextWrmstr.MouseLeave
        ' This also clears the focused text box's DarkGray. Moving over Label5 (Sfondo_MouseMove)
        ' restores it.
        For Each c As Control In Me.Controls
            c.BackColor = Color.SlateGray
        Next
    End Sub

    Private Sub Label_Leave(sender As Object, e As System.EventArgs) Handles TextRatedownstr.Leave, TextBatterywarning.Leave, TextMuteoffwarning.Leave, TextVolumeupstr.Leave, TextVolumedownstr.Leave, TextRateupstr.Leave, TextMuteoffphrase.Leave, TextMuteonphrase.Leave, TextConfirmphrase.Leave, TextVocestarted.Leave, TextDisconnectstr.Leave, TextDisconnectstr.Leave, TextWrmstr.Leave
        ' The cast assumes the sender is a TextBox, which holds because this handler is wired only
        ' to text boxes.
        CType(sender, TextBox).BackColor = Color.SlateGray
    End Sub
    Private Sub Label_Enter(sender As Object, e As System.EventArgs) Handles TextRatedownstr.Enter, TextBatterywarning.Enter, TextMuteoffwarning.Enter, TextVolumeupstr.Enter, TextVolumedownstr.Enter, TextRateupstr.Enter, TextMuteoffphrase.Enter, TextMuteonphrase.Enter, TextConfirmphrase.Enter, TextVocestarted.Enter, TextDisconnectstr.Enter, TextDisconnectstr.Enter, TextWrmstr.Enter
        CType(sender, TextBox).BackColor = Color.DarkGray
    End Sub
    Private Sub Sfondo_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseMove
        For Each c As Control In Me.Controls
            ' The exact type comparison skips controls of types derived from TextBox.
            If c.GetType Is GetType(TextBox) Then
                If CType(c, TextBox).Focused Then
                    CType(c, TextBox).BackColor = Color.DarkGray
                End If
            End If
        Next
    End Sub
End Class
