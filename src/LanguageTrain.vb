''' <summary>
''' Translates the form's controls from the deserialized settings and gives its rows a hover and
''' focus colour effect. On load, init goes through each language item and sets the tooltip of any
''' control whose text matches the item's name, and replaces the text of any control whose tag
''' matches it. Moving the mouse over a label or text box shades every visible control on the same
''' row. Leaving the control resets all shading, and moving over Label8 restores the shade of the
''' focused text box.
''' </summary>
Public Class LanguageTrain
    ''' <summary>The tooltips that init gives the controls, one for the whole form.</summary>
    Private suggerimenti As New ToolTip

#Region "Initialize aspect and behaviors"

    Public Overrides Sub init()
        ' Any failure, in deserializing or in the loop, shows one error dialog, and changes
        ' already made to controls are kept.
        Try
            Dim Settings As RootXML = SerializazionSupport.Deserialize
            For i = 0 To Settings.language.Items.Count - 1
                For Each ctrl As Control In Me.Controls
                    ' The text match happens before the tag match, so an earlier item's
                    ' description written into a control can match a later item's name.
                    If Not String.IsNullOrEmpty(ctrl.Text) Then
                        If ctrl.Text = Settings.language.Items(i).name Then
                            suggerimenti.SetToolTip(ctrl, Settings.language.Items(i).tooltip)
                        End If
                    End If
                    If Not String.IsNullOrEmpty(ctrl.Tag) Then
                        If ctrl.Tag = Settings.language.Items(i).name Then ctrl.Text = Settings.language.Items(i).description
                    End If
                Next
            Next
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Language Training)")
        End Try
    End Sub

    Private Sub LanguageTrain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.init()
    End Sub

#End Region

#Region "Textbox animation"

    Private Sub Label_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextTrainingend.MouseMove, Label46.MouseMove, Label41.MouseMove, Label40.MouseMove, Label38.MouseMove, Label37.MouseMove, Label35.MouseMove, Label34.MouseMove, Label43.MouseMove, Label2.MouseMove, Label1.MouseMove, TextTrainingstart.MouseMove, TextTrainingsyword.MouseMove, TextTrainingpleaserepeat.MouseMove, TextTrainingendword.MouseMove
        ' A row is every control whose Y coordinate is exactly the same as the sender's.
        Dim posY As Integer = CType(sender, Control).Location.Y
        For Each ctrl As Control In Me.Controls
            If ctrl.Location.Y = posY And ctrl.Visible = True Then
                ctrl.BackColor = Color.DimGray
            ElseIf ctrl.Focused = False Then
                ctrl.BackColor = Color.SlateGray
            End If
        Next
    End Sub

    Private Sub Label_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTrainingend.MouseLeave, Label46.MouseLeave, Label41.MouseLeave, Label40.MouseLeave, Label38.MouseLeave, Label37.MouseLeave, Label35.MouseLeave, Label34.MouseLeave, Label43.MouseLeave, Label2.MouseLeave, Label1.MouseLeave, TextTrainingpleaserepeat.MouseLeave, TextTrainingsyword.MouseLeave, TextTrainingstart.MouseLeave, TextTrainingendword.MouseLeave
        ' This also resets the focused text box, which Sfondo_MouseMove shades again.
        For Each ctrl As Control In Me.Controls
            ctrl.BackColor = Color.SlateGray
        Next
    End Sub

    Private Sub Label_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTrainingend.Leave, TextTrainingpleaserepeat.Leave, TextTrainingsyword.Leave, TextTrainingstart.Leave, TextTrainingendword.Leave
        CType(sender, TextBox).BackColor = Color.SlateGray
    End Sub


    Private Sub Label_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTrainingend.Enter, TextTrainingpleaserepeat.Enter, TextTrainingsyword.Enter, TextTrainingstart.Enter, TextTrainingendword.Enter
        CType(sender, TextBox).BackColor = Color.DarkGray
    End Sub

    Private Sub Sfondo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label8.MouseMove
        For Each ctrl As Control In Me.Controls
            ' Only direct children of the form whose type is exactly TextBox are checked.
            If ctrl.GetType Is GetType(TextBox) Then
                If CType(ctrl, TextBox).Focused = True Then
                    CType(ctrl, TextBox).BackColor = Color.DarkGray
                End If
            End If
        Next
    End Sub

#End Region

End Class
