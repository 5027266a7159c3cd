' The touch screens' button: a plain button that draws the inner
' border and glow colours that the screens set.
Namespace Touch

    Public Class GlassButton
        Inherits Button

        Private _InnerBorderColor As Color = Color.Black
        Private _GlowColor As Color = Color.White

        Public Property InnerBorderColor As Color
            Get
                Return _InnerBorderColor
            End Get
            Set(ByVal value As Color)
                _InnerBorderColor = value
                ' Redraws so the new border colour shows at once.
                Invalidate()
            End Set
        End Property

        Public Property GlowColor As Color
            Get
                Return _GlowColor
            End Get
            Set(ByVal value As Color)
                _GlowColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The glow colour marks the focused button; otherwise the inner border colour is used.
            Using pen As New Pen(If(Focused, _GlowColor, _InnerBorderColor))
                ' A rectangle of Width - 5 drawn from x = 2 covers pixels 2 to Width - 3, leaving
                ' a 2 px margin on every side; for a width of 100 that is 2 to 97.
                e.Graphics.DrawRectangle(pen, 2, 2, Width - 5, Height - 5)
            End Using
        End Sub

    End Class

End Namespace
