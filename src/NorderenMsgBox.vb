''' <summary>
''' The program's message box: a modal dialog with the text, a caption for its Tipo and the buttons
''' of its Stile. The Shared ShowDialog returns the button pressed; closing the box is Cancel.
''' </summary>
Public Class NorderenMsgBox
    Inherits Form

    Enum Tipo
        Errors
        Warning
        Information
        Question
    End Enum

    Enum Stile
        OnlyOk
        YesNoCancel
    End Enum

    Enum Risultato
        Ok
        Yes
        No
        Cancel
    End Enum

    ''' <summary>
    ''' Cancel is the starting value, so closing the box without pressing a button returns Cancel.
    ''' </summary>
    Private mRisultato As Risultato = Risultato.Cancel
    Private ReadOnly lblMessage As New Label
    Private ReadOnly pannelloBottoni As New FlowLayoutPanel

    Private Sub New(ByVal tipoMsg As Tipo, ByVal stileMsg As Stile, ByVal text As String)
        ' The Errors type is captioned "Error"; each other type uses its enum name as the caption.
        Me.Text = "vo-CE Tools - " & If(tipoMsg = Tipo.Errors, "Error", tipoMsg.ToString())
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        BackColor = Color.LightSlateGray
        ClientSize = New Size(380, 150)
        lblMessage.Name = "lblMessage"
        lblMessage.Text = text
        lblMessage.Dock = DockStyle.Fill
        lblMessage.Padding = New Padding(12)
        lblMessage.ForeColor = Color.White
        lblMessage.Font = New Font("Calibri", 9.75!)
        pannelloBottoni.Dock = DockStyle.Bottom
        ' With right-to-left flow, the first button added sits at the right, so Cancel, No, Yes
        ' appear on screen as Yes, No, Cancel.
        pannelloBottoni.FlowDirection = FlowDirection.RightToLeft
        pannelloBottoni.Height = 36
        If stileMsg = Stile.OnlyOk Then
            AggiungiBottone("OK", Risultato.Ok)
        Else
            AggiungiBottone("Cancel", Risultato.Cancel)
            AggiungiBottone("No", Risultato.No)
            AggiungiBottone("Yes", Risultato.Yes)
        End If
        ' The fill label is added before the bottom-docked panel, so the panel takes its strip
        ' first and the label fills what remains.
        Controls.Add(lblMessage)
        Controls.Add(pannelloBottoni)
    End Sub

    Private Sub AggiungiBottone(ByVal testo As String, ByVal valore As Risultato)
        Dim bottone As New Button With {.Text = testo, .Name = testo, .BackColor = Color.DimGray, .ForeColor = Color.White}
        AddHandler bottone.Click, Sub()
                                      ' Each handler keeps its own valore, so the pressed button
                                      ' decides the result.
                                      mRisultato = valore
                                      Close()
                                  End Sub
        pannelloBottoni.Controls.Add(bottone)
        ' The first button added answers Escape and the last answers Enter: OK for both in OnlyOk,
        ' Cancel and Yes in YesNoCancel.
        If pannelloBottoni.Controls.Count = 1 Then CancelButton = bottone
        AcceptButton = bottone
    End Sub

    Public Overloads Shared Function ShowDialog(ByVal tipoMsg As Tipo, ByVal stileMsg As Stile, ByVal text As String) As Risultato
        Using box As New NorderenMsgBox(tipoMsg, stileMsg, text)
            box.ShowDialog()
            ' The result is read inside the Using block, before the box is disposed.
            Return box.mRisultato
        End Using
    End Function
End Class
