' Stand-in for VistaButtonTest.VistaButton (a rounded, glossy button control), which no package
' registry serves: a button that draws its ButtonText on a rounded face in its colours, and
' raises Click and KeyDown as a button does.
Imports System.Drawing.Drawing2D

Namespace VistaButtonTest

    Public Class VistaButton
        Inherits Control

        Private mButtonText As String = ""
        Private mButtonColor As Color = Color.Black
        Private mBaseColor As Color = Color.Black
        Private mGlowColor As Color = Color.White
        Private mCornerRadius As Integer = 8
        Private mHover As Boolean

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.Selectable, True)
            ForeColor = Color.White
        End Sub

        Public Property ButtonText As String
            Get
                Return mButtonText
            End Get
            Set(ByVal value As String)
                mButtonText = value
                Text = value
                Invalidate()
            End Set
        End Property

        Public Property ButtonColor As Color
            Get
                Return mButtonColor
            End Get
            Set(ByVal value As Color)
                mButtonColor = value
                Invalidate()
            End Set
        End Property

        Public Property BaseColor As Color
            Get
                Return mBaseColor
            End Get
            Set(ByVal value As Color)
                mBaseColor = value
                Invalidate()
            End Set
        End Property

        Public Property GlowColor As Color
            Get
                Return mGlowColor
            End Get
            Set(ByVal value As Color)
                mGlowColor = value
                Invalidate()
            End Set
        End Property

        Public Property CornerRadius As Integer
            Get
                Return mCornerRadius
            End Get
            Set(ByVal value As Integer)
                mCornerRadius = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If CanFocus Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            mHover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            mHover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            Dim d As Integer = Math.Max(1, Math.Min(mCornerRadius * 2, Math.Min(r.Width, r.Height)))
            Using path As New GraphicsPath()
                path.AddArc(r.X, r.Y, d, d, 180, 90)
                path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                path.CloseFigure()
                Dim face As Color = If(mHover AndAlso Enabled, mGlowColor, mButtonColor)
                Using b As New LinearGradientBrush(r, face, mBaseColor, LinearGradientMode.Vertical)
                    g.FillPath(b, path)
                End Using
                Using p As New Pen(If(Focused, mGlowColor, Color.Black))
                    g.DrawPath(p, path)
                End Using
            End Using
            Dim textColor As Color = If(Enabled, If(mHover, Color.Black, ForeColor), Color.Gray)
            TextRenderer.DrawText(g, mButtonText, Font, r, textColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
