Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Constants
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Shared
Imports FENRIZA.Controls
Imports FENRIZA.Shared.Utility
Imports Fenriza.Controls.Util
Imports System.Collections.Concurrent

Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Handlers receive the case ID to open and the name of the tab to select in it.
    ''' </summary>
    Public Delegate Sub OpenSingleCaseEventHandler(piCaseID As Integer, psTabNameToSelect As String)

#Region " Inner Types "

    Private Enum eViewStyle
        Document
        Docket
        ' Every page has its own row in these views; in Pages only a document's first page shows.
        Image = Document
        TabControl = Document
        Table = Document
        Pages = Docket
    End Enum

    ''' <summary>
    ''' Members take the values 0 upward in declared order, so inserting or reordering a member
    ''' changes the value of every member after it.
    ''' </summary>
    Private Enum eCol
        Icon
        Status
        NotVisited
        Document
        DocketDate
        CaseNumber
        CaseNumberYear
        CaseNumberSequence
        CaseNumberCourtType
        CaseNumberCaseType
        DocketCode
        DocketText
        CaseDocket
        ExpectedImageCount
        ActualImageCount
        BatchID
        ReferenceNumber
        CaseLocation
        LockedBy
        PageNumber
        ' The names that the case, document and docket routines use for the same columns.
        BaseCourtCaseNumber = CaseNumber
        CaseYear = CaseNumberYear
        CaseOpenYear = CaseNumberYear
        SeqNo = CaseNumberSequence
        CaseSequenceNumber = CaseNumberSequence
        Court = CaseNumberCourtType
        BaseCourtCourtType = CaseNumberCourtType
        CaseType = CaseNumberCaseType
        BaseCourtCaseType = CaseNumberCaseType
        DocumentID = Document
        DocumentIndicator = Document
        CaseDocketCode = DocketCode
        CaseDocketCaseDocket = CaseDocket
        ScanBatchID = BatchID
        CaseFileLocation = CaseLocation
        Index = Icon
        [Type] = Status
        Checked = NotVisited
        ID = Document
        CaseDocketObject = CaseDocket
        Text = DocketText
        Code = DocketCode
        CaseSequence = CaseNumberSequence
        CourtType = CaseNumberCourtType
        ImageExpectedCount = ExpectedImageCount
        ImageFileCount = ActualImageCount
        PageSeq = PageNumber
        ' Columns that this grid does not have: no column index equals them.
        Accept = -1
        AmendmentCodeID = -1

    End Enum

    Private Enum ScanMode
        Scan
        ReScanPage
        ReScanDocument
        InsertPage
        AppendPage
    End Enum

#End Region

End Class

''' <summary>
''' Holds the grid rows that have been cut and the insertion point between two case dockets.
''' Both indexes stay -1 until SetInsertRows is called.
''' </summary>
Public Class CutPasetRows
    Implements IDisposable

    Public Event InsertRow(lower As Integer, higher As Integer)
    Private _lower As Integer = -1
    Public Property BetweenRowLowerIndex As Integer
        Get
            Return _lower
        End Get
        Set(value As Integer)
            _lower = value
        End Set
    End Property
    Private _higher As Integer = -1
    Public Property BetweenRowHigherIndex As Integer
        Get
            Return _higher
        End Get
        Set(value As Integer)
            _higher = value
        End Set
    End Property
    Private _ShowInsert As Boolean = False
    Public Property ShowInsert As Boolean
        Get
            Return _ShowInsert
        End Get

        Set(value As Boolean)
            _ShowInsert = value
        End Set
    End Property
    Private _ShowAppend As Boolean = False
    Public Property ShowAppend As Boolean
        Get
            Return _ShowAppend
        End Get
        Set(value As Boolean)
            _ShowAppend = value
        End Set
    End Property
    Private _AppendText As String = "Append rows to the end of casedocket above"
    Public Property AppendText As String
        Get
            Return _AppendText
        End Get
        Set(value As String)
            _AppendText = value
        End Set
    End Property
    Private _InsertText As String = "Insert rows at the beginning of casedocket below"
    Public Property InsertText As String
        Get
            Return _InsertText
        End Get
        Set(value As String)
            _InsertText = value
        End Set
    End Property
    Public Sub SetInsertRows(lower As Integer, higher As Integer)
        'lower = the row number of the bottom document in the top casedocket
        'higher = the row number of the top document in the bottom casedocket
        BetweenRowHigherIndex = higher
        ' Both indexes are stored before the event is raised, so handlers that read the
        ' properties see the new pair.
        BetweenRowLowerIndex = lower
        RaiseEvent InsertRow(lower, higher)
    End Sub

    ''' <summary>
    ''' The property returns this list itself, not a copy. After Dispose it returns Nothing.
    ''' </summary>
    Private _cutRows As New List(Of Row)
    Public ReadOnly Property RowsThatHaveBeenCut As List(Of Row)
        Get
            Return _cutRows
        End Get
    End Property
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Clearing empties the list for any caller still holding it, not just this
                ' object.
                RowsThatHaveBeenCut.Clear()
                _cutRows = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
Public Class CutPasteItem
    Implements IDisposable

    Private _ToRow As Row = Nothing
    Public Property ToRow As Row
        Get
            Return _ToRow
        End Get
        Set(ByVal value As Row)
            _ToRow = value
        End Set
    End Property
    Private _CutRow As Row = Nothing
    Public Property CutRow As Row
        Get
            Return _CutRow
        End Get
        Set(ByVal value As Row)
            _CutRow = value
        End Set
    End Property
    Private _ToCD As cCaseDocket = Nothing
    Public Property ToCD As cCaseDocket
        Get
            Return _ToCD
        End Get
        Set(ByVal value As cCaseDocket)
            _ToCD = value
        End Set
    End Property
    Private _CutCD As cCaseDocket = Nothing
    Public Property CutCD As cCaseDocket
        Get
            Return _CutCD
        End Get
        Set(ByVal value As cCaseDocket)
            _CutCD = value
        End Set
    End Property

    Private _ToDoc As cDocument = Nothing
    Public Property ToDoc As cDocument
        Get
            Return _ToDoc
        End Get
        Set(ByVal value As cDocument)
            _ToDoc = value
        End Set
    End Property
    Private _CutDoc As cDocument = Nothing
    Public Property CutDoc As cDocument
        Get
            Return _CutDoc
        End Get
        Set(ByVal value As cDocument)
            _CutDoc = value
        End Set
    End Property
    Private _Modifier As Integer = 0
    Public Property Modifier As Integer
        Get
            Return _Modifier
        End Get
        Set(ByVal value As Integer)
            _Modifier = value
        End Set
    End Property

    Public Sub New(ptoRow As Row,
                   ptoCD As cCaseDocket,
                   ptoDoc As cDocument,
                   pcutRow As Row,
                   pcutCD As cCaseDocket,
                   pcutDoc As cDocument,
                   pmodifier As Integer)
        Me.ToRow = ptoRow
        Me.CutRow = pcutRow
        Me.ToCD = ptoCD
        Me.CutCD = pcutCD
        Me.ToDoc = ptoDoc
        Me.CutDoc = pcutDoc
        Me.Modifier = pmodifier
    End Sub

    ''' <summary>
    ''' CutDoc is removed from CutCD and re-owned by ToCD before the shift. It is added to ToCD
    ''' only after the shift, so it is not yet in ToCD.Documents when the shift runs.
    ''' </summary>
    Public Sub MoveDocument(Optional insertmod As Integer = 0)
        'also remove doc document reference from cutcd this for convenience the object for object references, will for sure get you in trouble eventually
        CutCD.Documents.Remove(CutDoc.ID)
        'reset the ownership
        CutDoc.SourceTableID = ToCD.ID
        CutDoc.PageSequence = ToDoc.PageSequence + Modifier + insertmod
        'if we are to insert it before "CD" then we need to increment the page sequence of itself and all docs in
        'caseDocket "CD" with a page sequence >= ToDoc.PageSequence 
        ToCD.Documents.IncrementPageSequencesStartingAt(1, ToDoc.PageSequence + Modifier + insertmod)
        'also have to increment CD.Documents itself
        ToCD.Documents.Add(CutDoc)
        ' Both collections are checked because the move leaves a gap in CutCD and shifts pages
        ' in ToCD.
        CutCD.Documents.VerifyPageSequence()
        ToCD.Documents.VerifyPageSequence()
        'time to save
        ToCD.Save()
        ' ToCD is saved first. If that save throws, CutCD is not saved.
        CutCD.Save()
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only references are dropped here. The rows, dockets and documents themselves are not
        ' disposed, so other holders can keep using them.
        If Not Me.disposedValue Then
            ToRow = Nothing
            CutRow = Nothing
            ToCD = Nothing
            CutCD = Nothing
            ToDoc = Nothing
            CutDoc = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
