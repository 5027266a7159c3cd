Imports FENRIZA.Court.Business

''' <summary>
''' Contains item dats for a search in StartSearch
''' </summary>
Public Class CitationSearchItem

    ''' <summary>
    ''' Gets or sets the BatchID
    ''' </summary>
    Public Property BatchID As Integer

    ''' <summary>
    ''' Gets or sets the Sequence
    ''' </summary>
    Public Property Sequence As Integer

    ''' <summary>
    ''' Gets or sets the Agency
    ''' </summary>
    Public Property Agency As String

    ''' <summary>
    ''' Gets or sets the CreateDate
    ''' </summary>
    Public Property CreateDate As Date?

    ''' <summary>
    ''' Gets or sets the CitationsCount
    ''' </summary>
    Public Property CitationsCount As Integer

    ''' <summary>
    ''' Gets or sets the CitationsCountNotComplete
    ''' </summary>
    Public Property CitationsCountNotComplete As Integer

    ''' <summary>
    ''' Holds the cBatch this item was built from. CitationSearchItems fills it with the same
    ''' object whose counts it reads, so grid actions can reach the batch behind the row. The
    ''' nullable dates are left as Nothing when the batch has no date, never Date.MinValue.
    ''' </summary>
    Private _UserData As cBatch
    ''' <summary>
    ''' Gets or sets the UserData
    ''' </summary>
    Public Property UserData As cBatch
        Get
            Return _UserData
        End Get
        Set(value As cBatch)
            _UserData = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the CompleteDate
    ''' </summary>
    Public Property CompleteDate As Date?

    ''' <summary>
    ''' Gets or sets the CountyBranch
    ''' </summary>
    Public Property CountyBranch As String

    ''' <summary>
    ''' Gets or sets thatthis is checked out
    ''' </summary>
    Public Property CheckedOut As Boolean

    ''' <summary>
    ''' Gets or sets the user that has this checked out
    ''' </summary>
    Public Property CheckOutBy As String

    ''' <summary>
    ''' Gets or sets when this was checked out
    ''' </summary>
    Public Property CheckOutDate As Date?

    ''' <summary>
    ''' Gets or sets the UploadDate
    ''' </summary>
    Public Property UploadDate As Date?

    ''' <summary>
    ''' Gets or sets the OfficerName
    ''' </summary>
    Public Property OfficerName As String

    ''' <summary>
    ''' Gets or sets the OfficerSworn 
    ''' </summary>
    Public Property OfficerSworn As Boolean

    ''' <summary>
    ''' Gets or sets the MagistrateSworn
    ''' </summary>
    Public Property MagistrateSworn As Boolean

    ''' <summary>
    ''' Gets or sets the ECitationBatch
    ''' </summary>
    Public Property ECitationBatch As Boolean
End Class
