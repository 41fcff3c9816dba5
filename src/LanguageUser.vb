' Translates this form's controls and shades its rows as the mouse and focus move. On load, init
' takes the deserialized language table and compares each item against every direct child control.
' A control whose Text equals the item name gets the item's tooltip, and a control whose Tag
' equals the name gets the item's description as its Text. The mouse handlers treat controls
' sharing one top coordinate as a row. Enter and Leave shade the text box that has focus, so the
' mouse handlers leave focused boxes alone or restore their shade.
Imports System.Windows.Forms

Public Class LanguageUser : Inherits FormBase
    ''' <summary>The tooltips that init gives the controls, one for the whole form.</summary>
    Private suggerimenti As New ToolTip
    Private Sub LanguageUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub

    Public Overrides Sub init()
        Try
            ' The new instance is replaced at once by what Deserialize returns, and only that
            ' returned table is used.
            Dim RootXML = New RootXML
            RootXML = SerializazionSupport.Deserialize
            ' Items form the outer loop, so a control can match several items in turn. If an
            ' earlier item replaced a control's Text with its description, a later item whose name
            ' equals that description gives that control its tooltip.
            For i = 0 To RootXML.language.Items.Count - 1
                For Each ctrl As Control In Me.Controls
                    If Not String.IsNullOrEmpty(ctrl.Text) Then
                        If ctrl.Text = RootXML.language.Items.Item(i).name Then
                            suggerimenti.SetToolTip(ctrl, RootXML.language.Items.Item(i).tooltip)
                        End If
                    End If
                    ' Tag is compared as a string with the item name, which lets the designer key
                    ' a control to a table entry apart from its visible Text.
                    If Not String.IsNullOrEmpty(ctrl.Tag) Then
                        If ctrl.Tag = RootXML.language.Items.Item(i).name Then
                            ctrl.Text = RootXML.language.Items.Item(i).description
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any failure, from deserialization or from a single item, ends the loop with one
            ' dialog. Controls already updated keep their new text and tooltips.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Language User)")
        End Try
    End Sub

    Private Sub Label_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        TextRepeatstr.MouseMove, TextWhatcanisay.MouseMove, TextVolumeupcmd.MouseMove, TextVolumedowncmd.MouseMove, TextRateupcmd.MouseMove, _
        TextRatedowncmd.MouseMove, TextMutestr.MouseMove, TextRepeatanswerno.MouseMove, TextRepeatansweryes.MouseMove, _
         TextMicstroff.MouseMove, TextMicstron.MouseMove, TextWrmcmd.MouseMove, TextWrmcmdask.MouseMove, _
        Label1.MouseMove, Label2.MouseMove, Label4.MouseMove, Label5.MouseMove, Label6.MouseMove, Label7.MouseMove, Label8.MouseMove, Label9.MouseMove, _
        Label10.MouseMove, Label11.MouseMove, Label12.MouseMove, Label13.MouseMove, Label25.MouseMove, Label26.MouseMove, Label28.MouseMove, Label29.MouseMove, _
        Label31.MouseMove, Label32.MouseMove, Label34.MouseMove, Label35.MouseMove, Label37.MouseMove, Label38.MouseMove, Label40.MouseMove, Label41.MouseMove, _
        Label43.MouseMove, Label46.MouseMove

        ' The row is found by exact equality of the top edge, so a label and its text box
        ' highlight together only if their Y values match.
        Dim ypos As Integer = CType(sender, Control).Location.Y
        For Each ctrl As Control In Me.Controls
            ' Hidden controls at the same height fall to the else branch and are not shaded as
            ' part of the row.
            If ctrl.Location.Y = ypos And ctrl.Visible = True Then
                ctrl.BackColor = Color.DimGray
            Else
                ' A focused text box keeps the DarkGray set by Label_Enter instead of reverting.
                If ctrl.Focused = False Then
                    ctrl.BackColor = Color.SlateGray
                End If
            End If
        Next
    End Sub

    Private Sub Label_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextRepeatstr.MouseLeave, TextWhatcanisay.MouseLeave, TextVolumeupcmd.MouseLeave, TextVolumedowncmd.MouseLeave, TextRateupcmd.MouseLeave, _
        TextRatedowncmd.MouseLeave, TextMutestr.MouseLeave, TextRepeatanswerno.MouseLeave, TextRepeatansweryes.MouseLeave, _
        TextMicstroff.MouseLeave, TextMicstron.MouseLeave, TextWrmcmd.MouseLeave, TextWrmcmdask.MouseLeave, _
        Label1.MouseLeave, Label2.MouseLeave, Label4.MouseLeave, Label5.MouseLeave, Label6.MouseLeave, Label7.MouseLeave, Label8.MouseLeave, Label9.MouseLeave, _
        Label10.MouseLeave, Label11.MouseLeave, Label12.MouseLeave, Label13.MouseLeave, Label25.MouseLeave, Label26.MouseLeave, Label28.MouseLeave, Label29.MouseLeave, _
        Label31.MouseLeave, Label32.MouseLeave, Label34.MouseLeave, Label35.MouseLeave, Label37.MouseLeave, Label38.MouseLeave, Label40.MouseLeave, Label41.MouseLeave, _
        Label43.MouseLeave, Label46.MouseLeave

        ' Every control is reset, including a focused text box, which stays SlateGray until
        ' Sfondo_MouseMove or Enter shades it again.
        For Each ctrl As Control In Me.Controls
            ctrl.BackColor = Color.SlateGray
        Next
    End Sub

    Private Sub Label_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextRepeatstr.Leave, TextWhatcanisay.Leave, TextVolumeupcmd.Leave, TextVolumedowncmd.Leave, TextRateupcmd.Leave, _
        TextRatedowncmd.Leave, TextMutestr.Leave, TextRepeatanswerno.Leave, TextRepeatansweryes.Leave, _
        TextMicstroff.Leave, TextMicstron.Leave, TextWrmcmd.Leave, TextWrmcmdask.Leave, _
        TextMicstroff.Leave, TextMicstron.Leave

        CType(sender, TextBox).BackColor = Color.SlateGray
    End Sub

    Private Sub Label_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextRepeatstr.Enter, TextWhatcanisay.Enter, TextVolumeupcmd.Enter, TextVolumedowncmd.Enter, TextRateupcmd.Enter, _
        TextRatedowncmd.Enter, TextMutestr.Enter, TextRepeatanswerno.Enter, TextRepeatansweryes.Enter, _
        TextMicstroff.Enter, TextMicstron.Enter, TextWrmcmd.Enter, TextWrmcmdask.Enter, _
        TextMicstroff.Enter, TextMicstron.Enter

        CType(sender, TextBox).BackColor = Color.DarkGray
    End Sub

    Private Sub Sfondo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseMove
        For Each ctrl As Control In Me.Controls
            ' The exact type check skips controls derived from TextBox.
            If ctrl.GetType() Is GetType(TextBox) Then
                If CType(ctrl, TextBox).Focused() = True Then
                    CType(ctrl, TextBox).BackColor = Color.DarkGray
                End If
            End If
        Next
    End Sub

End Class
