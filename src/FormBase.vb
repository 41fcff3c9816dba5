Imports System.Windows.Forms
Public Class FormBase
    Inherits Form

#Region " Fields "

    Private filename As String

#End Region

#Region "Funzioni"
    ''' <summary>
    ''' Does nothing here; derived forms can override it.
    ''' </summary>
    Public Overridable Sub init()

    End Sub
#End Region

#Region "DragDrop"

    Protected Sub Form_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then

                filename = e.Data.GetData(DataFormats.FileDrop)(0).ToString
                Dim isOld As Boolean = False
                ' GetExtension sees only ".old" in "a.log.old", so the last eight characters are
                ' checked; the length test keeps Substring in range.
                If Me.filename.Length > 8 Then
                    If Me.filename.Substring(Me.filename.Length - 8, 8).ToLower = ".log.old" Then
                        isOld = True
                    End If
                End If
                If IO.Path.GetExtension(filename).ToLower = ".ini" Or IO.Path.GetExtension(filename).ToLower = ".log" Or isOld = True Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try

    End Sub


    Protected Sub Form_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
        Try

            Dim isOld As Boolean = False
            If Me.filename.Length > 8 Then
                If Me.filename.Substring(Me.filename.Length - 8, 8).ToLower = ".log.old" Then
                    isOld = True
                End If
            End If
            If IO.Path.GetExtension(filename).ToLower = ".ini" Then
                ' An open project must close first; if ClosePrj returns False the drop is
                ' abandoned.
                If RibbonMenu.PrjOpened Then
                    If Not RibbonMenu.URM.ClosePrj Then
                        Exit Sub
                    End If
                End If
                RibbonMenu.FilePrompt = Me.filename
                UtilityRibbonMenu.FileDos = True
                If RibbonMenu.URM.OpenPrj Then
                    RibbonMenu.StateChange = False
                    RibbonMenu.ShowRightTab()
                    RibbonMenu.EnableDisableButton(True)
                    RibbonMenu.refresh_rec()
                End If

            ElseIf IO.Path.GetExtension(filename).ToLower = ".log" Or isOld = True Then

                ViewLog.FileName = Me.filename
                ' The forward walk stops at the log tab or at the tab titled Supervisor; the
                ' backward walk then steps back until the log tab is active.
                While Not RibbonMenu.LogTab.Active And RibbonMenu.ribbon.ActiveTab.Text <> "Supervisor"

                    RibbonMenu.ribbon.ActivateNextTab()

                End While

                While Not RibbonMenu.LogTab.Active

                    RibbonMenu.ribbon.ActivatePreviousTab()

                End While

                ViewLog.FilePressed = False
                RibbonMenu.FormViewLog.OpenLogFilePress()
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error opening the dropped file. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for events it is attached to; it marks the project
    ''' changed and passes the event on.
    ''' </summary>
    Protected Sub cambiaStatoProgetto(ByVal sender As Object, ByVal e As System.EventArgs)

        RibbonMenu.StateChange = True
        RibbonMenu.ActiveStateChange(sender, e)

    End Sub

#End Region
End Class
