''' <summary>
''' Edits the target of a remapping with its special keys: the key chosen in the list is appended to
''' ActSpecKeyTxt as its "(VK_...)" name, or as a marker. OK leaves the text in
''' UtilityRemapping.SpecialKey; Cancel leaves it empty.
''' </summary>
Public Class AddSpecialKey
    Inherits Form

    ''' <summary>
    ''' Declared Friend, so other code in the assembly can set or read the text directly. The
    ''' dialog's result still goes to UtilityRemapping.SpecialKey and is not read from here.
    ''' </summary>
    Friend WithEvents ActSpecKeyTxt As New TextBox
    Private WithEvents KeyCombo As New ComboBox
    Private WithEvents AddBut As New Button
    Private WithEvents OkBut As New Button
    Private WithEvents CancelBut As New Button

    Public Sub New()
        Text = "Special keys"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        BackColor = Color.LightSlateGray
        ClientSize = New Size(360, 110)
        ActSpecKeyTxt.SetBounds(12, 12, 336, 23)
        KeyCombo.SetBounds(12, 44, 240, 23)
        ' DropDownList keeps Text to one of the listed entries, so Add can only append a known
        ' name or marker.
        KeyCombo.DropDownStyle = ComboBoxStyle.DropDownList
        AddBut.SetBounds(260, 43, 88, 25)
        AddBut.Text = "Add"
        OkBut.SetBounds(172, 76, 84, 25)
        OkBut.Text = "OK"
        CancelBut.SetBounds(264, 76, 84, 25)
        CancelBut.Text = "Cancel"
        ' Codes whose AscToSpecial name is empty are skipped, so the list holds only the named
        ' codes, in code order, followed by the four markers.
        For codice As Integer = 0 To 255
            Dim nome As String = UtilityRemapping.AscToSpecial(codice)
            If nome <> "" Then KeyCombo.Items.Add(nome)
        Next
        KeyCombo.Items.AddRange(New Object() {"(ADDENTER)", "(ASKCONFIRM)", "(ADDNOENTER)", "(RAW)"})
        ' The four markers make the list non-empty, so index 0 always exists.
        KeyCombo.SelectedIndex = 0
        Controls.AddRange(New Control() {ActSpecKeyTxt, KeyCombo, AddBut, OkBut, CancelBut})
        ' Enter runs OK's handler and Esc runs Cancel's.
        AcceptButton = OkBut
        CancelButton = CancelBut
    End Sub

    Private Sub AddSpecialKey_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' SpecialKey is cleared when the dialog is shown, so closing it from its title bar, which
        ' runs neither button handler, also leaves SpecialKey empty.
        UtilityRemapping.SpecialKey = ""
    End Sub

    Private Sub AddBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddBut.Click
        ' Names are appended with no separator, so choosing one twice puts the two names back to
        ' back.
        ActSpecKeyTxt.Text &= KeyCombo.Text
    End Sub

    Private Sub OkBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkBut.Click
        UtilityRemapping.SpecialKey = ActSpecKeyTxt.Text
        Close()
    End Sub

    Private Sub CancelBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBut.Click
        UtilityRemapping.SpecialKey = ""
        Close()
    End Sub
End Class
