' The embedded browser's fit modes and annotations.

''' <summary>How CefBrowser fits a PDF page to its window.</summary>
Public Enum PDFZoomToFitType
    FitWidth
    FitHeight
    FitBest
    ' The names the case screen's and citation entry's viewers use for the same fits.
    Width = FitWidth
    FitVisibleWidth = FitWidth
    Height = FitHeight
    FitVisibleHeight = FitHeight
    Best = FitBest
    Auto = FitBest
    FullPage = FitBest
End Enum

''' <summary>An annotation read back from the PDF viewer: its page, place and image.</summary>
Public Class CefAnnotation
    Public Property Page As Integer
    Public Property Rectangle As Rectangle
    Public Property Image As Byte()
End Class

''' <summary>The image that the PDF viewer asks for when it places an annotation.</summary>
Public Class CefImage
    Public Property Image As Byte()
End Class
