''' <summary>
''' Keeps a settings form's numeric text boxes and sliders in step, checks what is typed into them,
''' and converts tag strings to and from a coded form made of three-digit character codes. init runs
''' at load. It records each numeric box's starting value as the fallback for refused input, then
''' gives tooltips to controls whose text matches an item name read by
''' SerializazionSupport.Deserialize. Each of the three numeric boxes drives its slider, and each
''' slider writes back into its box unless the shared reset flag is False.
''' EngineControlli.EngConState picks the direction of the tag conversions: when False the plain box
''' fills the coded box, and when True the coded box fills the plain one, so the paired handlers do
''' not write back into each other.
''' </summary>
Public Class MainSetup
    ''' <summary>The tooltips that init gives the controls, one for the whole form.</summary>
    Private suggerimenti As New ToolTip
    ''' <summary>
    ''' Added to each slider's Maximum. A user can move a scroll bar's Value only up to Maximum -
    ''' LargeChange + 1, so with a LargeChange of 10, a Maximum of 100 + 9 = 109 lets the thumb
    ''' reach exactly 100.
    ''' </summary>
    Dim Gap As Integer = 9
    ''' <summary>
    ''' The value the volume box held when init ran. -1 means the box was empty, and a refused entry
    ''' then clears the box instead of restoring it. The two fields below work the same way for
    ''' battery level and rate.
    ''' </summary>
    Dim VolumeIni As Integer = -1
    Dim BatterylevelIni As Integer = -1
    Dim RateIni As Integer = -1
    ''' <summary>
    ''' Shared by all three sliders. When False, the next ValueChanged leaves its text box alone and
    ''' sets this back to True, so a guard lasts for one event at most.
    ''' </summary>
    Dim reset As Boolean = True

    Private Sub MainSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The fallbacks are taken from whatever text the boxes hold when the form loads.
        init()
    End Sub

    Public Overrides Sub init()
        ' A box that fails to convert shows an error and leaves init at once, so no tooltips are
        ' set. That includes a non-number, or a Long too large for the Integer field.
        Try
            If TextVolume.Text <> "" Then
                VolumeIni = Convert.ToInt64(TextVolume.Text)
            End If
            If TextBatterylevel.Text <> "" Then
                BatterylevelIni = Convert.ToInt64(TextBatterylevel.Text)
            End If
            If TextRate.Text <> "" Then
                RateIni = Convert.ToInt64(TextRate.Text)
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Main Setup")
            Exit Sub
        End Try
        Try
            Dim obj As RootXML = New RootXML()
            ' The New RootXML above is replaced by the deserialized object. Its MainSetup.Items
            ' supply the name and tooltip pairs matched below.
            obj = SerializazionSupport.Deserialize()
            ' Every item is checked against each direct child of the form. Controls inside
            ' containers are not in Me.Controls and get no tooltip. A control whose text matches
            ' several items keeps the tooltip of the last one.
            For i As Integer = 0 To obj.MainSetup.Items.Count - 1
                For Each ctl As Control In Me.Controls
                    If Not String.IsNullOrEmpty(ctl.Text) Then
                        If ctl.Text = obj.MainSetup.Items(i).name Then
                            ' One ToolTip serves every match, and every init.
                            suggerimenti.SetToolTip(ctl, obj.MainSetup.Items(i).tooltip)
                        End If
                    End If
                Next
            Next i
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (MainSetup)")
        End Try
    End Sub

    'Volume
    Private Sub TextVolume_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextVolume.TextChanged
        ' Called before any check, so it runs for refused input too, and again for the restored
        ' text that follows a refusal.
        cambiaStatoProgetto(sender, e)
        Try
            ' Raising the minimum can move the slider and raise ValueChanged, which must not write
            ' into the box being edited. The slider-to-text update is re-armed after it.
            reset = False
            HScrollVolume.Minimum = 1
            reset = True
            Dim Maximum As Integer = 100
            ' Gap lifts the slider's Maximum to 109, while the check below still refuses any entry
            ' above the local Maximum of 100.
            HScrollVolume.Maximum = Maximum + Gap
            ' Label for messages: the Tag text after its first "|", so "x|Volume" gives "Volume".
            ' With no "|", IndexOf gives -1 and the whole Tag is used. A Tag of Nothing throws and
            ' ends in the Catch, which shows the exception's message.
            Dim start As Integer = TextVolume.Tag.IndexOf("|")
            Dim TagName As String = TextVolume.Tag.substring(start + 1, TextVolume.Tag.Length - start - 1)

            If TextVolume.Text <> "" Then
                ' Only whole numbers pass: a value such as "5.5" is refused as not a number.
                If Long.TryParse(TextVolume.Text, Nothing) Then
                    ' Example: "50" moves the slider to 50, while "0" and "101" are refused. When
                    ' the slider actually moves, HScrollVolume_ValueChanged writes its value back,
                    ' so "050" comes back as "50".
                    If HScrollVolume.Minimum <= Convert.ToInt64(TextVolume.Text) And Convert.ToInt64(TextVolume.Text) <= Maximum Then
                        HScrollVolume.Value = Convert.ToInt64(TextVolume.Text)
                    Else
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, TagName & ": the value must be between " & HScrollVolume.Minimum & " and " & Maximum & ".")
                        ' Restoring the text raises TextChanged again, so the restored value goes
                        ' through the same checks. With no initial value the box is emptied, and
                        ' that moves the slider to its minimum.
                        If VolumeIni <> -1 Then
                            TextVolume.Text = VolumeIni
                        Else
                            TextVolume.Text = ""
                        End If
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, TagName & ": only numbers are allowed")
                    If VolumeIni <> -1 Then
                        TextVolume.Text = VolumeIni
                    Else
                        TextVolume.Text = ""
                    End If
                End If
            Else
                ' Moving the slider to its minimum must not put that minimum back into the empty
                ' box. The update is re-armed after it, whether or not the slider moved.
                reset = False
                HScrollVolume.Value = HScrollVolume.Minimum
                reset = True
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    Private Sub HScrollVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollVolume.ValueChanged
        If reset = True Then
            ' The Integer becomes text by implicit conversion. This raises TextVolume_TextChanged,
            ' which checks the value again.
            TextVolume.Text = HScrollVolume.Value
        End If
        ' Re-arms the guard whether or not this event was skipped.
        reset = True
    End Sub
    'Battery level
    Private Sub TextBatterylevel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBatterylevel.TextChanged
        cambiaStatoProgetto(sender, e)
        Try
            reset = True
            ' Battery level accepts 0 to 100, one lower than volume and rate. An empty box moves
            ' the slider to 0.
            HScrollBatterylevel.Minimum = 0
            Dim Maximum As Integer = 100
            HScrollBatterylevel.Maximum = Maximum + Gap
            Dim start As Integer = TextBatterylevel.Tag.IndexOf("|")
            Dim TagName As String = TextBatterylevel.Tag.substring(start + 1, TextBatterylevel.Tag.Length - start - 1)

            If TextBatterylevel.Text <> "" Then
                If Long.TryParse(TextBatterylevel.Text, Nothing) Then
                    If HScrollBatterylevel.Minimum <= Convert.ToInt64(TextBatterylevel.Text) And Convert.ToInt64(TextBatterylevel.Text) <= Maximum Then
                        HScrollBatterylevel.Value = Convert.ToInt64(TextBatterylevel.Text)
                    Else
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, TagName & ": the value must be between " & HScrollBatterylevel.Minimum & " and " & Maximum & ".")
                        ' Same fallback as volume: back to the value read by init, or empty if
                        ' there was none.
                        If BatterylevelIni <> -1 Then
                            TextBatterylevel.Text = BatterylevelIni
                        Else
                            TextBatterylevel.Text = ""
                        End If
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, TagName & ": only numbers are allowed")
                    If BatterylevelIni <> -1 Then
                        TextBatterylevel.Text = BatterylevelIni
                    Else
                        TextBatterylevel.Text = ""
                    End If
                End If
            Else
                reset = False
                HScrollBatterylevel.Value = HScrollBatterylevel.Minimum
                reset = True
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    Private Sub HScrollBatterylevel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBatterylevel.ValueChanged
        If reset = True Then
            TextBatterylevel.Text = HScrollBatterylevel.Value
        End If
        reset = True
    End Sub
    'Rate
    Private Sub TextRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRate.TextChanged
        cambiaStatoProgetto(sender, e)
        Try
            reset = False
            ' Same handling as volume: the box accepts 1 to 100.
            HScrollRate.Minimum = 1
            reset = True
            Dim Maximum As Integer = 100
            HScrollRate.Maximum = Maximum + Gap
            Dim start As Integer = TextRate.Tag.IndexOf("|")
            Dim TagName As String = TextRate.Tag.substring(start + 1, TextRate.Tag.Length - start - 1)

            If TextRate.Text <> "" Then
                If Long.TryParse(TextRate.Text, Nothing) Then
                    If HScrollRate.Minimum <= Convert.ToInt64(TextRate.Text) And Convert.ToInt64(TextRate.Text) <= Maximum Then
                        HScrollRate.Value = Convert.ToInt64(TextRate.Text)
                    Else
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, TagName & ": the value must be between " & HScrollRate.Minimum & " and " & Maximum & ".")
                        If RateIni <> -1 Then
                            TextRate.Text = RateIni
                        Else
                            TextRate.Text = ""
                        End If
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, TagName & ": only numbers are allowed")
                    If RateIni <> -1 Then
                        TextRate.Text = RateIni
                    Else
                        TextRate.Text = ""
                    End If
                End If
            Else
                reset = False
                HScrollRate.Value = HScrollRate.Minimum
                reset = True
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    Private Sub HScrollRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollRate.ValueChanged
        If reset = True Then
            TextRate.Text = HScrollRate.Value
        End If
        reset = True
    End Sub
    ''' <summary>
    ''' Turns each character into its Asc code padded to three digits, so "AB" gives "065066". The
    ''' conversion runs only when EngConState is False. cambiaStatoProgetto is called in either
    ''' state, unlike the tag handlers below, which call it only when False.
    ''' </summary>
    Private Sub TTSESC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TTSTxt.TextChanged
        cambiaStatoProgetto(sender, e)
        Try
            If Not EngineControlli.EngConState Then
                If TTSTxt.Text <> "" Then
                    TTSModTxt.Text = Format(Asc(TTSTxt.Text.Substring(0, 1)), "000")
                    If TTSTxt.Text.Length >= 2 Then
                        For k As Integer = 1 To TTSTxt.Text.Length - 1
                            ' Each append changes TTSModTxt and raises its TextChanged. That
                            ' handler does nothing while EngConState is False.
                            TTSModTxt.Text = TTSModTxt.Text & Format(Asc(TTSTxt.Text.Substring(k, 1)), "000")
                        Next
                    End If
                Else
                    TTSModTxt.Text = ""
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in the conversion of TTSESC.")
        End Try
    End Sub
    Private Sub TTSESCmodified_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TTSModTxt.TextChanged
        Try
            If EngineControlli.EngConState Then
                ' Cleared first because the loop below only appends.
                TTSTxt.Text = ""
                If TTSModTxt.Text <> "" Then
                    ' Reads whole groups of three digits; an incomplete last group is left out.
                    ' Codes are read back with Chr, the reverse of the Asc they were written with.
                    Dim len As Integer = TTSModTxt.Text.Length \ 3
                    For i As Integer = 0 To len - 1
                        ' Example: "065066" gives "AB", and "0650" gives "A". A group that is not
                        ' a number makes CInt throw and shows the error. Each append raises
                        ' TTSESC_TextChanged, which leaves the coded box alone while EngConState
                        ' is True.
                        TTSTxt.Text = TTSTxt.Text & Chr(CInt(TTSModTxt.Text.Substring(i * 3, 3)))
                    Next
                Else
                    TTSTxt.Text = ""
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in the conversion of TTSESC.")
        End Try
    End Sub

    Private Sub STARTTAG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTagTxt.TextChanged
        Try
            If Not EngineControlli.EngConState Then
                ' Called only in the plain-to-coded direction. Edits made while EngConState is
                ' True are not reported here.
                cambiaStatoProgetto(sender, e)
                If StartTagTxt.Text <> "" Then
                    ' With CheckEBCDIC ticked, the coding is left to Utility.A2E_ini. Otherwise it
                    ' is the same three-digit Asc coding as the TTS field.
                    If CheckEBCDIC.Checked Then
                        StartTagModTxt.Text = Utility.A2E_ini(StartTagTxt.Text)
                    Else
                        StartTagModTxt.Text = Format(Asc(StartTagTxt.Text.Substring(0, 1)), "000")
                        If StartTagTxt.Text.Length >= 2 Then
                            For k As Integer = 1 To StartTagTxt.Text.Length - 1
                                StartTagModTxt.Text = StartTagModTxt.Text & Format(Asc(StartTagTxt.Text.Substring(k, 1)), "000")
                            Next
                        End If
                    End If
                Else
                    StartTagModTxt.Text = ""
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in the conversion of STARTTAG.")
        End Try
    End Sub

    Private Sub STARTTAGmodified_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTagModTxt.TextChanged
        Try
            If EngineControlli.EngConState Then
                ' Cleared first because the plain-text loop below only appends.
                StartTagTxt.Text = ""
                If StartTagModTxt.Text <> "" Then
                    ' Reads the same CheckEBCDIC setting as the encoding side, at the time of each
                    ' change. The EBCDIC case goes to Utility.getStringFromEBCDIC, and the other
                    ' case reads three-digit groups.
                    If CheckEBCDIC.Checked Then
                        StartTagTxt.Text = Utility.getStringFromEBCDIC(StartTagModTxt.Text)
                    Else
                        Dim len As Integer = StartTagModTxt.Text.Length \ 3
                        For i As Integer = 0 To len - 1
                            StartTagTxt.Text = StartTagTxt.Text & Chr(CInt(StartTagModTxt.Text.Substring(i * 3, 3)))
                        Next
                    End If
                Else
                    StartTagTxt.Text = ""
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in the conversion of STARTTAG.")
        End Try
    End Sub

    ''' <summary>
    ''' Same conversion as STARTTAG_TextChanged, applied to the end tag.
    ''' </summary>
    Private Sub ENDTAG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndTagTxt.TextChanged
        Try
            If Not EngineControlli.EngConState Then
                cambiaStatoProgetto(sender, e)
                If EndTagTxt.Text <> "" Then
                    If CheckEBCDIC.Checked Then
                        EndTagModTxt.Text = Utility.A2E_ini(EndTagTxt.Text)
                    Else
                        EndTagModTxt.Text = Format(Asc(EndTagTxt.Text.Substring(0, 1)), "000")
                        If EndTagTxt.Text.Length >= 2 Then
                            For k As Integer = 1 To EndTagTxt.Text.Length - 1
                                EndTagModTxt.Text = EndTagModTxt.Text & Format(Asc(EndTagTxt.Text.Substring(k, 1)), "000")
                            Next
                        End If
                    End If
                Else
                    EndTagModTxt.Text = ""
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in the conversion of ENDTAG.")
        End Try
    End Sub

    ''' <summary>
    ''' Same decoding as STARTTAG_TextChanged's counterpart, applied to the end tag. The plain box
    ''' is emptied first, and an incomplete last group is left out.
    ''' </summary>
    Private Sub ENDTAGmodified_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndTagModTxt.TextChanged
        Try
            If EngineControlli.EngConState Then
                EndTagTxt.Text = ""
                If EndTagModTxt.Text <> "" Then
                    If CheckEBCDIC.Checked Then
                        EndTagTxt.Text = Utility.getStringFromEBCDIC(EndTagModTxt.Text)
                    Else
                        Dim len As Integer = EndTagModTxt.Text.Length \ 3
                        For i As Integer = 0 To len - 1
                            EndTagTxt.Text = EndTagTxt.Text & Chr(CInt(EndTagModTxt.Text.Substring(i * 3, 3)))
                        Next
                    End If
                Else
                    EndTagTxt.Text = ""
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in the conversion of ENDTAG.")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes both coded tags under the new setting by calling the two text handlers directly,
    ''' with the check box passed as sender. When EngConState is True nothing is recomputed, and the
    ''' plain tags keep the text decoded under the old setting.
    ''' </summary>
    Private Sub CheckEBCDIC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEBCDIC.CheckedChanged
        If Not EngineControlli.EngConState Then
            STARTTAG_TextChanged(sender, e)
            ENDTAG_TextChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Accepts an empty text or a whole number from 0 to 6. Anything else shows a warning and sets
    ''' the text to "0". That raises this handler again, and "0" passes. Examples: "4" stays, while
    ''' "7", "2.5" and "-1" become "0".
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        Try
            ' sender is used late-bound, so the handler reads the text of whichever control raised
            ' the event.
            If sender.text <> "" Then
                ' IsNumeric alone would accept decimals and signs, so text holding ".", "," or "-"
                ' is refused separately.
                If IsNumeric(sender.text) And Not sender.text.contains(".") And Not sender.text.contains(",") And Not sender.text.contains("-") Then
                    ' A number too large for CInt throws, and the Catch refuses it as well.
                    If CInt(sender.text) < 0 Or CInt(sender.text) > 6 Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Only values between 0 and 6 are allowed.")
                        sender.text = "0"
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Only values between 0 and 6 are allowed.")
                    sender.text = "0"
                End If
            End If
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Only values between 0 and 6 are allowed.")
            sender.text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as ComboBox2_TextChanged: empty, or a whole number from 0 to 6, otherwise "0"
    ''' after a warning.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        Try
            If sender.text <> "" Then
                If IsNumeric(sender.text) And Not sender.text.contains(".") And Not sender.text.contains(",") And Not sender.text.contains("-") Then
                    If CInt(sender.text) < 0 Or CInt(sender.text) > 6 Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Only values between 0 and 6 are allowed.")
                        sender.text = "0"
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Only values between 0 and 6 are allowed.")
                    sender.text = "0"
                End If
            End If
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Only values between 0 and 6 are allowed.")
            sender.text = "0"
        End Try
    End Sub
  End Class
