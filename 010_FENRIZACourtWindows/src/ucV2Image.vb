' Defines the argument objects that image-control events hand to their handlers: a switch from one
' image to another, a page to load from a document, the result of the last image operation, the
' outcome of a scan, and a new image access type. Each class takes all its values in its
' constructor and exposes them only through read-only properties, so a handler sees a fixed
' snapshot of the state at the time the event was raised.
Imports System.ComponentModel
Imports FENRIZA.Court.Windows.ucImage
Imports FENRIZA.Court.Business

Public Class CurrentImageChangedEventArgs
    Inherits EventArgs

    'The current image
    Private mcCurrentImage As FENRIZA.Court.Business.IImageClass
    'The Previous image
    Private mcPreviousImage As FENRIZA.Court.Business.IImageClass

    ''' <summary>
    ''' Stores the previous and the new image so a handler can compare them; either may be Nothing,
    ''' since neither is checked.
    ''' </summary>
    Public Sub New(ByVal pcPreviousImage As FENRIZA.Court.Business.IImageClass, _
                    ByVal pcCurrentImage As FENRIZA.Court.Business.IImageClass)
        ' The Catch only rethrows, so any exception reaches the caller exactly as if there were no
        ' Try block.
        Try
            mcPreviousImage = pcPreviousImage
            'Set the mcCurrentImage to the New current image
            mcCurrentImage = pcCurrentImage
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public ReadOnly Property CurrentImage() As FENRIZA.Court.Business.IImageClass
        Get
            'Returns the new image
            Return mcCurrentImage
        End Get
    End Property

    Public ReadOnly Property PreviousImage() As FENRIZA.Court.Business.IImageClass
        Get
            'Returns the Previous image
            Return mcPreviousImage
        End Get
    End Property
End Class

Public Class PageLoadedEventArgs
    Private mcDocumentToLoad As cDocument = Nothing
    Private miPDFPageNumber As Integer = 0

    ''' <summary>
    ''' A page number of zero or less means the page is taken from the document instead; see
    ''' PageNumber.
    ''' </summary>
    Public Sub New(ByRef pcdocument As cDocument, ByVal piPDFPageNumber As Integer)
        mcDocumentToLoad = pcdocument
        miPDFPageNumber = piPDFPageNumber
    End Sub

    Public ReadOnly Property DocumentToLoad() As cDocument
        Get
            Return mcDocumentToLoad
        End Get
    End Property

    ''' <summary>
    ''' An explicit positive number wins, so (doc, 3) gives 3 while (doc, 0) falls back to
    ''' doc.PageSequence; in the fallback case the document must not be Nothing or the property
    ''' throws.
    ''' </summary>
    Public ReadOnly Property PageNumber() As Integer
        Get
            If miPDFPageNumber > 0 Then
                Return miPDFPageNumber
            Else
                Return DocumentToLoad.PageSequence
            End If
        End Get
    End Property

End Class

''' <summary>
''' Reports the last image operation, with its page, modes, image data and the total image count,
''' which is passed in rather than counted here.
''' </summary>
Public Class LastImageOperationEventArgs
    Inherits EventArgs

    Private miPageNumber As Integer = 0
    Private meMoveMode As ucImage.eMoveMode = eMoveMode.None
    Private meActionMode As ucImage.eActionMode = eActionMode.None
    Private meReplaceMode As ucImage.eReplaceMode = eReplaceMode.None
    Private mImageStream As IO.Stream = Nothing
    Private msExt As String = String.Empty
    Private miTotalImages As Integer = 0


    ''' <summary>
    ''' The extension is the third argument, ahead of the action and replace modes, so positional
    ''' callers must keep that order even though the properties list it later.
    ''' </summary>
    Public Sub New(ByVal piPageNumber As Integer,
                    ByVal peMoveMode As ucImage.eMoveMode,
                    ByVal psExt As String,
                    ByVal peActionMode As ucImage.eActionMode,
                    ByVal peReplaceMode As ucImage.eReplaceMode,
                    ByVal pImageStream As IO.Stream,
                    ByVal piTotalimages As Integer)
        miPageNumber = piPageNumber
        meMoveMode = peMoveMode
        meActionMode = peActionMode
        meReplaceMode = peReplaceMode
        mImageStream = pImageStream
        msExt = psExt
        miTotalImages = piTotalimages
    End Sub

    Public ReadOnly Property PageNumber() As Integer
        Get
            Return miPageNumber
        End Get
    End Property

    Public ReadOnly Property MoveMode() As ucImage.eMoveMode
        Get
            Return meMoveMode
        End Get
    End Property

    Public ReadOnly Property ActionMode() As ucImage.eActionMode
        Get
            Return meActionMode
        End Get
    End Property

    Public ReadOnly Property ReplaceMode() As ucImage.eReplaceMode
        Get
            Return meReplaceMode
        End Get
    End Property

    ''' <summary>
    ''' Only the reference passed in is returned; this class neither opens, rewinds nor disposes the
    ''' stream.
    ''' </summary>
    Public ReadOnly Property ImageStream() As IO.Stream
        Get
            Return mImageStream
        End Get
    End Property

    Public ReadOnly Property Extension() As String
        Get
            Return msExt
        End Get
    End Property

    Public ReadOnly Property TotalImages() As Integer
        Get
            Return miTotalImages
        End Get
    End Property
End Class
''' <summary>
''' Tells handlers whether the scanned count matched and which action mode the scan ran under; both
''' default to False and None.
''' </summary>
Public Class ScanCompleteEventArgs

    Private _scanCountMatched As Boolean = False
    Private _actionMode As ucImage.eActionMode = eActionMode.None

    Public Sub New(ByVal pcountMatch As Boolean, ByVal pactionMode As ucImage.eActionMode)
        _scanCountMatched = pcountMatch
        _actionMode = pactionMode
    End Sub

    Public ReadOnly Property ScanCountMatched() As Boolean
        Get
            Return _scanCountMatched
        End Get
    End Property

    Public ReadOnly Property ActionMode() As ucImage.eActionMode
        Get
            Return _actionMode
        End Get
    End Property

End Class
''' <summary>
''' Carries the new access type to handlers of an access-type change.
''' </summary>
Public Class ImageAccessTypeChangedEventArgs

    Private _ImageAccessType As eImageAccessType

    Public Sub New(ByVal pImageAccessType As eImageAccessType)
        _ImageAccessType = pImageAccessType
    End Sub

    Public ReadOnly Property ImageAccessType() As FENRIZA.Court.Business.eImageAccessType
        Get
            Return _ImageAccessType
        End Get
    End Property


End Class
