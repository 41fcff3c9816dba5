''' <summary>
''' Form that edits two numeric grammar settings and picks a context name from the .lcf files in a
''' folder. Each setting is a text box paired with a horizontal slider. On load, init records the
''' boxes' starting numbers as fallbacks, lists the context files and attaches tooltips read from
''' the deserialized XML settings. Typing in a box checks the number and moves its slider; moving a
''' slider writes its value back into the box, which runs the text handler again. The shared reset
''' flag stops that round trip when a slider only follows an emptied box, so the order in which
''' reset is set around slider changes matters.
''' </summary>
Public Class Grammar
    ''' <summary>The tooltips that init gives the controls, one for the whole form.</summary>
    Private suggerimenti As New ToolTip

    Private Sub Grammar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub

    Public Overrides Sub init()
        Try
            ' Convert.ToInt64 throws on non-numeric text, and the Integer fields overflow above
            ' Integer.MaxValue. Either case lands in the first Catch, which exits before the
            ' context list and tooltips are loaded.
            If TextBonusvalue.Text <> "" Then BonusvalueIni = Convert.ToInt64(TextBonusvalue.Text)
            If TextConfidence.Text <> "" Then ConfidenceIni = Convert.ToInt64(TextConfidence.Text)
            contextNameLoad()
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Grammar.")
            Exit Sub
        End Try

        Try
            Dim r As RootXML = SerializazionSupport.Deserialize()
            Dim k As Control
            ' Each grammar item is matched against the text of the form's direct child controls,
            ' so a label reading exactly an item's name gets that item's tooltip. Controls with
            ' empty text are skipped, and several controls sharing a text all get it.
            For i As Integer = 0 To r.Grammar.Items.Count - 1
                For Each k In Me.Controls
                    If Not String.IsNullOrEmpty(k.Text) Then
                        If k.Text = r.Grammar.Items(i).name Then
                            suggerimenti.SetToolTip(k, r.Grammar.Items(i).tooltip)
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Grammar).")
        End Try
    End Sub

    ''' <summary>
    ''' Added to the 10000 limit to give each slider's Maximum. A scroll bar can only be dragged to
    ''' Maximum − LargeChange + 1, so with the default LargeChange of 10 the reachable top is 10009
    ''' − 10 + 1 = 10000.
    ''' </summary>
    Dim Gap As Integer = 9
    ''' <summary>
    ''' Bonus value that init read from the box. While it is -1, a rejected entry empties the box
    ''' instead of restoring a number.
    ''' </summary>
    Dim BonusvalueIni As Integer = -1

    Private Sub TextBonusvalue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBonusvalue.TextChanged
        cambiaStatoProgetto(sender, e)
        Try
            ' Raising the minimum can move the slider and raise ValueChanged, which must not write
            ' into the box being edited. The slider-to-text update is re-armed after it.
            reset = False
            HScrollBonusvalue.Minimum = 1
            reset = True
            Dim max As Integer = 10000
            HScrollBonusvalue.Maximum = max + Gap
            ' The display name for warnings is what follows the first '|' in the Tag, so 'a|Bonus
            ' value' gives 'Bonus value'. With no '|', IndexOf returns -1 and the whole Tag is
            ' used.
            Dim indexentries As Integer = TextBonusvalue.Tag.IndexOf("|")
            Dim name As String = TextBonusvalue.Tag.substring(indexentries + 1, TextBonusvalue.Tag.Length - indexentries - 1)

            If TextBonusvalue.Text <> "" Then
                ' TryParse accepts surrounding spaces and a sign, so '-3' passes here and is then
                ' rejected by the range check, not as non-numeric.
                If Long.TryParse(TextBonusvalue.Text, Nothing) Then
                    If HScrollBonusvalue.Minimum <= Convert.ToInt64(TextBonusvalue.Text) And Convert.ToInt64(TextBonusvalue.Text) <= max Then
                        ' Setting Value raises ValueChanged, which writes the number back into the
                        ' box. The repeated TextChanged sets the same Value, and a scroll bar
                        ' raises ValueChanged only when Value changes, so the round trip stops
                        ' there.
                        HScrollBonusvalue.Value = Convert.ToInt64(TextBonusvalue.Text)
                    Else
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, name + ": the value must be between " + HScrollBonusvalue.Minimum.ToString + " and " + max.ToString + ".")
                        ' Assigning Text runs this handler again, so the restored starting value
                        ' or the empty box goes through the same checks.
                        If BonusvalueIni <> -1 Then
                            TextBonusvalue.Text = BonusvalueIni
                        Else
                            TextBonusvalue.Text = ""
                        End If
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, name + ": only numbers are allowed")
                    If BonusvalueIni <> -1 Then
                        TextBonusvalue.Text = BonusvalueIni
                    Else
                        TextBonusvalue.Text = ""
                    End If
                End If
            Else
                ' Clearing the text moves the slider to Minimum but leaves the text empty. The
                ' update is re-armed after it, whether or not the slider moved.
                reset = False
                HScrollBonusvalue.Value = HScrollBonusvalue.Minimum
                reset = True
            End If
        Catch ex As Exception
            ' Any exception, including one from the late-bound Tag calls, is shown as a warning
            ' with its own message.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both slider pairs. When the text is emptied, it is set to False so that moving the
    ''' slider to Minimum does not write that number back into the empty box. The handler sets it
    ''' to True again once the slider is set.
    ''' </summary>
    Private reset As Boolean = True
    Private Sub HScrollBonusvalue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBonusvalue.ValueChanged
        ' Writing Text raises the box's TextChanged, which checks the slider's number like typed
        ' input.
        If reset Then TextBonusvalue.Text = HScrollBonusvalue.Value
        reset = True
    End Sub

    Private Sub contextNameLoad()
        ' The list is cleared before the Try, so a folder that can't be read leaves it empty after
        ' the error message.
        ComboBox1.Items.Clear()
        Dim s As String = UtilityRibbonMenu.Directory
        Try
            For i As Integer = 0 To IO.Directory.GetFiles(s).Length - 1
                Dim ss As String
                ' Only the file name after the last backslash is listed. It is kept when its last
                ' three characters are 'lcf' in any case, so 'C:\ctx\Main.LCF' adds 'Main.LCF'.
                Dim theFileCompletePath As Integer = IO.Directory.GetFiles(s)(i).LastIndexOf("\")
                ss = IO.Directory.GetFiles(s)(i).Substring((theFileCompletePath + 1), IO.Directory.GetFiles(s)(i).Length - theFileCompletePath - 1)

                Dim theExt As String
                theExt = IO.Directory.GetFiles(s)(i).Substring(IO.Directory.GetFiles(s)(i).Length - 3, 3).ToLower
                'riempie combo box
                If theExt = "lcf" Then ComboBox1.Items.Add(ss)
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing CONTEXTNAME.")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The list is rebuilt on every click, so files added to the folder after load show up. The
    ''' name chosen stays.
    ''' </summary>
    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        Dim scelto As String = ComboBox1.Text
        contextNameLoad()
        ComboBox1.Text = scelto
    End Sub

    ''' <summary>
    ''' Confidence value that init read from the box. It stays -1 when none was read.
    ''' </summary>
    Dim ConfidenceIni As Integer = -1
    Private Sub TextConfidence_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextConfidence.TextChanged
        cambiaStatoProgetto(sender, e)
        Try
            ' Unlike the bonus handler, reset is set True and not turned off around the range
            ' setup, so any slider move raised by it is written into the box.
            reset = True
            ' Confidence accepts 0 to 10000, while bonus value starts at 1.
            HScrollConfidence.Minimum = 0
            Dim max As Integer = 10000
            HScrollConfidence.Maximum = max + Gap
            Dim indexentries As Integer = TextConfidence.Tag.IndexOf("|")
            Dim name As String = TextConfidence.Tag.substring(indexentries + 1, TextConfidence.Tag.Length - indexentries - 1)

            If TextConfidence.Text <> "" Then
                If Long.TryParse(TextConfidence.Text, Nothing) Then
                    If HScrollConfidence.Minimum <= Convert.ToInt64(TextConfidence.Text) And Convert.ToInt64(TextConfidence.Text) <= max Then
                        HScrollConfidence.Value = Convert.ToInt64(TextConfidence.Text)
                    Else
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, name + ": the value must be between " + HScrollConfidence.Minimum.ToString + " and " + max.ToString + ".")
                        ' As in the bonus handler, -1 marks that there is no starting value. The
                        ' reassignment runs this handler again.
                        If ConfidenceIni <> -1 Then
                            TextConfidence.Text = ConfidenceIni
                        Else
                            TextConfidence.Text = ""
                        End If
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, name + ": only numbers are allowed")
                    If ConfidenceIni <> -1 Then
                        TextConfidence.Text = ConfidenceIni
                    Else
                        TextConfidence.Text = ""
                    End If
                End If
            Else
                reset = False
                HScrollConfidence.Value = HScrollConfidence.Minimum
                reset = True
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the bonus slider handler, for the confidence pair. It shares the same reset flag.
    ''' </summary>
    Private Sub HScrollTextConfidence_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollConfidence.ValueChanged
        If reset Then TextConfidence.Text = HScrollConfidence.Value
        reset = True
    End Sub

End Class
