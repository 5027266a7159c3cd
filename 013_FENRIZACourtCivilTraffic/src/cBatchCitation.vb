Imports FENRIZA.Court.Business

''' <summary>
''' Class item to display a citation 
''' </summary>
Public Class cBatchCitation
    Implements IDisposable

    ''' <summary>
    ''' This object owns the document it loads and disposes it. The citation is only referenced.
    ''' </summary>
    Private _citation As cCitation = Nothing
    Private _image As cDocument = Nothing
    Private _totalCitations As Integer = 0
    Private _itemnumber As Integer = 0


    ''' <summary>
    ''' Gets the citation
    ''' </summary>
    Public ReadOnly Property Citation() As cCitation
        Get
            Return _citation
        End Get
    End Property

    ''' <summary>
    ''' gets the image as an image
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property CitationImage() As System.Drawing.Image
        Get
            If _image IsNot Nothing AndAlso _image.ImageStream IsNot Nothing Then
                ' Each read creates a new Image that the caller must dispose. GDI+ needs the
                ' source stream to stay open while the image is used, so this object should
                ' not be disposed first.
                Return System.Drawing.Image.FromStream(_image.ImageStream)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Total Number of Citations in the batch card
    ''' </summary>

    Public ReadOnly Property CitationCount As Integer
        Get
            Return _totalCitations
        End Get
    End Property

    Sub New(ByVal citation As cCitation)
        _citation = citation

        ' The image and counts are loaded only for an incomplete citation that has a document.
        ' Otherwise CitationCount stays 0 and CitationImage returns Nothing.
        If _citation IsNot Nothing AndAlso _citation.DocumentID > 0 AndAlso _citation.CompleteDate = Date.MinValue Then


            _image = New cDocument(Nothing, Nothing)
            _image.Load(citation.DocumentID)
            _itemnumber = citation.BatchItemNumber
            _totalCitations = citation.BatchTotalCount
        Else
            _image = Nothing
            _itemnumber = 0
            _totalCitations = 0
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
                ' don't dispose the citation we dont own it
                _citation = Nothing
                If _image IsNot Nothing Then
                    _image.Dispose()
                End If
                _image = Nothing
            End If

        End If
        ' Set whether or not cleanup ran, so later calls do nothing.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class

''' <summary>
''' a combo item for the toolbars datatabe_valuelist
''' </summary>
Public Class cComboItem
    ''' <summary>
    ''' Pairs the text shown in the list with the value it stands for. Value may be any object,
    ''' including Nothing.
    ''' </summary>
    Private _Display As String = String.Empty
    Private _Value As Object = Nothing

    Public Property Display() As String
        Get
            Return _Display
        End Get
        Set(ByVal value As String)
            _Display = value
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal value As Object)
            _Value = value
        End Set
    End Property

    Sub New(ByVal pDisplay As String, ByVal pValue As Object)
        Me.Display = pDisplay
        Me.Value = pValue
    End Sub
End Class
