' Draws each entry of a list box as the Text of a FENRIZAListBoxItem, and can resize the box to
' fit the longest item text. FENRIZAListBoxItem pairs that display text with a separate string
' Value.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class FENRIZAListBox


    ''' <summary>
    ''' When True, each item draw recomputes the box width from the item with the most characters.
    ''' </summary>
    Public Property AutoAdjustWidthForItems As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As IContainer)
        ' Chains to the parameterless constructor, so owner drawing is set up before the box joins
        ' the container.
        MyClass.New()

        If Not container Is Nothing Then
            container.Add(Me)
        End If

    End Sub

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Owner drawing is needed for OnDrawItem to run; items are drawn from
        ' FENRIZAListBoxItem.Text.
        Me.DrawMode = DrawMode.OwnerDrawFixed

    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)

        e.DrawBackground()
        e.DrawFocusRectangle()

        Dim item As FENRIZAListBoxItem

        Dim rect As Rectangle = e.Bounds


        Try
            ' An item of another type, or e.Index of -1 in an empty list, throws here and is
            ' swallowed, leaving only the background and the focus rectangle.
            item = CType(Me.Items(e.Index), FENRIZAListBoxItem)
            If Me.AutoAdjustWidthForItems Then
                Dim longestWidth As Integer = 0

                Dim longestLength As Integer = 0
                Dim longestItem As String = Nothing

                ' Longest means the most characters, not the widest when measured; when every text
                ' is empty, Width becomes 0.
                For Each lbitem As FENRIZAListBoxItem In Me.Items
                    Dim length As Integer = lbitem.Text.Length
                    If length > longestLength Then
                        longestLength = length
                        longestItem = lbitem.Text
                    End If
                Next

                If Not String.IsNullOrEmpty(longestItem) Then
                    longestWidth = CType(e.Graphics.MeasureString(longestItem, e.Font).Width, Integer)
                End If

                Me.Width = longestWidth

            End If

            Using textBrush As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(item.Text, e.Font, textBrush, rect.Left, rect.Top)
            End Using

        Catch ex As Exception

        End Try
        ' The base call raises the DrawItem event after the custom drawing.
        MyBase.OnDrawItem(e)
    End Sub

End Class


Public Class FENRIZAListBoxItem

    Private _value As String
    Private _text As String
    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property


    Public Sub New(ByVal text As String, ByVal value As String)

        _text = text
        _value = value
    End Sub
End Class
