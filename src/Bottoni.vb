''' <summary>
''' The look of the dialogs' buttons, as their designers set it, for the forms built in code.
''' </summary>
Friend Module Bottoni
    Friend Sub Stile(ByVal b As VistaButtonTest.VistaButton, ByVal testo As String, ByVal x As Integer, ByVal y As Integer, ByVal h As Integer)
        b.SetBounds(x, y, 98, h)
        b.ButtonText = testo
        b.ButtonColor = Color.DimGray
        b.BaseColor = Color.DimGray
        b.GlowColor = Color.White
        b.CornerRadius = 3
    End Sub
End Module
