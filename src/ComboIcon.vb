' Draws each entry of a ComboBox itself, placing an image from its ImageList before the text when
' the entry carries an image index. Entries that are not ComboBoxIconItem fall back to plain text.
Option Strict On
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms

Public Class ComboIcon
    Inherits ComboBox
    Private _ImageList As New ImageList

    Public Property ImageList() As ImageList
        Get
            Return _ImageList
        End Get
        Set(ByVal Value As ImageList)
            _ImageList = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' OwnerDrawFixed sends all item painting through OnDrawItem below; without it the override
        ' is never called.
        Me.DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        e.DrawFocusRectangle()
        Dim item As ComboBoxIconItem = New ComboBoxIconItem
        Dim imgSize As Size = _ImageList.ImageSize
        Dim bounds As Rectangle = e.Bounds
        ' One brush for the item, released once it is drawn.
        Dim pennello As New SolidBrush(e.ForeColor)

        Try
            ' A non-ComboBoxIconItem entry makes this cast throw, and the Catch draws its
            ' ToString; an index of -1 also ends up there.
            item = CType(Items(e.Index), ComboBoxIconItem)

            If item.ImageIndex <> -1 Then ' TEST IF ITEM HAS AN IMAGE OR NOT
                ImageList.Draw(e.Graphics, bounds.Left, bounds.Top, item.ImageIndex)
                ' The text starts one image width to the right, so with 16-pixel images it begins
                ' at bounds.Left + 16.
                e.Graphics.DrawString(item.Text, e.Font, pennello, bounds.Left + imgSize.Width, bounds.Top)
            Else
                e.Graphics.DrawString(item.Text, e.Font, pennello, bounds.Left, bounds.Top)
            End If

        Catch ex As Exception ' THE DEFAULT DRAWING BEHAVIOUR (ESPECIALLY TO MAKE THE DESIGN VIEW WORK)
            If Not e.Index = -1 Then
                e.Graphics.DrawString(Items(e.Index).ToString, e.Font, pennello, bounds.Left, bounds.Top)
            Else
                e.Graphics.DrawString(Text, e.Font, pennello, bounds.Left, bounds.Top)
            End If
        End Try
        pennello.Dispose()
        ' The base call still raises DrawItem for any handlers.
        MyBase.OnDrawItem(e)
    End Sub

End Class
