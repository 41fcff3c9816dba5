''' <summary>
''' Copies values between the shared Configurazione and the controls of the forms in
''' RibbonMenu.Forms, keyed by each control's Tag in the form "group|name". AssociaControlliOggetto
''' fills controls from the "sistema" list, and AssociaOggettoControlli writes control values back
''' into the list chosen by its type argument. Only each form's direct child controls are visited,
''' and a control is handled only when its type is exactly one of the listed control classes.
''' EngConState is True while the fill runs and False once it completes.
''' </summary>
Public Class EngineControlli


#Region "Variabili"
    ''' <summary>
    ''' Starts True and stays so until the first fill completes.
    ''' </summary>
    Private Shared mEngConState As Boolean = True
    Public Shared Property EngConState() As Boolean
        Get
            Return mEngConState
        End Get
        Set(ByVal value As Boolean)
            mEngConState = value
        End Set
    End Property
#End Region


#Region " Engine associazione controlli "
    ''' <summary>
    ''' Application-Wide Control Value Association (Engine Version AWCVA.E for WinForms C#3.5)
    ''' Created: Apr 02 2007
    ''' Updated: Apr 04 2007
    ''' </summary>
    Public Shared Sub AssociaControlliOggetto()
        mEngConState = True
        Dim tmp_form As New Form

        For Each tmp_form In RibbonMenu.Forms
            For Each c As Control In tmp_form.Controls
                AssociaControlloOggetto(c)
            Next
        Next
        mEngConState = False
    End Sub

    ''' <summary>
    ''' An error on one control is shown and swallowed, so the other controls still get filled.
    ''' </summary>
    Private Shared Sub AssociaControlloOggetto(ByVal itm As Control)

        Try
            If Not String.IsNullOrEmpty(itm.Tag) Then


                If itm.Tag.ToString.Contains("|") Then


                    ' Split at the first "|": Tag "Main|Port|2" gives group "Main" and name
                    ' "Port|2".
                    Dim index As Integer = itm.Tag.ToString.IndexOf("|")


                    Dim gruppo As String = itm.Tag.ToString.Substring(0, index)


                    Dim nome As String = itm.Tag.ToString.Substring(index + 1, itm.Tag.ToString.Length - index - 1)


                    Dim item As itemFileIni = Configurazione.Instance.GetItem(gruppo, nome, "sistema")

                    If Not item Is Nothing Then

                        ' GetType Is compares exact types, so a control derived from TextBox is
                        ' left unchanged.
                        If itm.GetType Is GetType(TextBox) Then

                            itm.Text = item.Valore


                        ElseIf itm.GetType Is GetType(Label) Then
                            itm.Text = item.Valore


                        ElseIf itm.GetType Is GetType(CheckBox) Then


                            Dim Val As Boolean = False
                            ' Only "1" checks the box; "0", empty or anything else clears it.
                            If item.Valore = "1" Then Val = True
                            CType(itm, CheckBox).Checked = Val

                        ElseIf itm.GetType Is GetType(ComboBox) Then

                            ' A value missing from the list is added first so the combo can show
                            ' it.
                            If Not CType(itm, ComboBox).Items.Contains(item.Valore) Then
                                CType(itm, ComboBox).Items.Add(item.Valore)
                            End If
                            CType(itm, ComboBox).Text = item.Valore.ToString

                        End If

                    End If

                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing command window.")
        End Try


    End Sub

    ''' <summary>
    ''' Sets no EngConState and catches nothing, so an exception stops the whole pass.
    ''' </summary>
    Public Shared Sub AssociaOggettoControlli(ByVal type As String)


        Dim tmp_form As Form
        For Each tmp_form In RibbonMenu.Forms
            For Each c As Control In tmp_form.Controls
                AssociaOggettoControllo(c, type)
            Next
        Next

    End Sub

    Private Shared Sub AssociaOggettoControllo(ByVal itm As Control, ByVal type As String)

        If Not String.IsNullOrEmpty(itm.Tag) Then

            If itm.Tag.ToString.Contains("|") Then
                Dim index As Integer = itm.Tag.ToString.IndexOf("|")
                Dim gruppo As String = itm.Tag.ToString.Substring(0, index)
                Dim nome As String = itm.Tag.ToString.Substring(index + 1, itm.Tag.ToString.Length - index - 1)
                Dim item As itemFileIni = Configurazione.Instance.GetItem(gruppo, nome, type)

                If Not item Is Nothing Then

                    ' Labels are only filled, never read back.
                    If itm.GetType Is GetType(TextBox) Then

                        item.Valore = itm.Text

                    ElseIf itm.GetType Is GetType(CheckBox) Then

                        If (CType(itm, CheckBox).Checked) Then
                            item.Valore = "1"
                        Else
                            ' An unchecked box writes "0", unless the same entry in the original
                            ' list is empty, in which case it is written as empty.
                            Dim itm_check As itemFileIni = Configurazione.Instance.GetItem(gruppo, nome, "originale")
                            If itm_check.Valore = "" Then
                                item.Valore = ""
                            Else
                                item.Valore = "0"
                            End If
                        End If

                    ElseIf itm.GetType Is GetType(ComboBox) Then


                        item.Valore = CType(itm, ComboBox).Text
                    End If

                End If
            End If
        End If
    End Sub

#End Region
End Class
