Imports System.Drawing.Printing

''' <summary>
''' The plain text of a summary (a citation batch, a scan batch) printed line by line in a
''' fixed-width font, on as many pages as it takes.
''' </summary>
Public Class TextPrint
    Inherits PrintDocument

    Private ReadOnly _lines As String()
    Private _nextLine As Integer
    Private ReadOnly _font As New Font("Courier New", 10)

    Public Sub New(ByVal text As String)
        _lines = text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        _nextLine = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim y As Single = e.MarginBounds.Top
        Dim lineHeight As Single = _font.GetHeight(e.Graphics)
        While _nextLine < _lines.Length AndAlso y + lineHeight <= e.MarginBounds.Bottom
            e.Graphics.DrawString(_lines(_nextLine), _font, Brushes.Black, e.MarginBounds.Left, y)
            y += lineHeight
            _nextLine += 1
        End While
        e.HasMorePages = _nextLine < _lines.Length
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _font.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
