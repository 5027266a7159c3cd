' Shows court document images in a viewer that fills the right-hand panel of a split container,
' with a grid of document rows on the left. Each public constructor first calls the private
' constructor to build the viewer. It then either hands a document or document set straight to the
' viewer, or fills the grid, storing each cDocument or cDocuments in a row's UserData and filling
' that row's columns through RefreshRow. Selecting a grid row reads its UserData back, loads it
' into the viewer and moves to the first page.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business


Public Class ucImageWithGrid

#Region "Member Variables"

    ''' <summary>
    ''' Created once in the private constructor and shared by every constructor, the row-change
    ''' handler and InPopOutMode.
    ''' </summary>
    Private _viewer As FENRIZA.Court.CivilTraffic.ImageViewer
    ''' <summary>
    ''' Set only by the List(Of cDocument) constructor.
    ''' </summary>
    Private _docs As List(Of cDocument) = Nothing

#End Region

    ''' <summary>
    ''' Every public constructor chains here through Me.New, so _viewer exists before they assign to
    ''' it. The viewer receives CourtGlobal.GetOverridePrompt as a delegate.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
        _viewer = New FENRIZA.Court.CivilTraffic.ImageViewer(AddressOf CourtGlobal.GetOverridePrompt)
        _viewer.Dock = DockStyle.Fill
        Me.SplitContainer1.Panel2.Controls.Add(_viewer)
    End Sub

#Region "Member Methods"

#Region "Constructors"

    ''' <summary>
    ''' Shows a single document directly, without adding grid rows.
    ''' </summary>
    Public Sub New(ByVal viewerTitle As String, ByVal document As FENRIZA.Court.Business.cDocument)

        Me.New()

        'Set the window title
        Me.Text = viewerTitle
        ' Assign the document object
        _viewer.CurrentDocument = document

    End Sub

    ''' <summary>
    ''' Shows a whole document set directly, without adding grid rows.
    ''' </summary>
    Public Sub New(ByVal viewerTitle As String, ByVal documents As cDocuments)

        Me.New()

        'Set the window title
        Me.Text = viewerTitle
        ' Assign the documents
        _viewer.Documents = documents
        _viewer.FirstPage()

    End Sub

    ''' <summary>
    ''' Adds one grid row per document, and each row's UserData holds that cDocument. An empty or
    ''' Nothing list leaves the grid with only its fixed rows and the viewer without a document.
    ''' </summary>
    Public Sub New(ByVal viewerTitle As String, ByVal docList As List(Of cDocument))

        Me.New()

        'Set the window title
        _docs = docList
        Me.Text = viewerTitle
        ClearFG()

        If Not docList Is Nothing AndAlso docList.Count > 0 Then
            'Add rows here
            Dim R As Row = Nothing
            For Each d As cDocument In docList
                'Add the row in the grid
                R = _fgDocsGrid.Rows.Add
                'Assign the document object to the row's userdata
                R.UserData = d
                RefreshRow(R.Index)
            Next

            'Display the document of the last row
            _viewer.CurrentDocument = docList(R.Index - 1)
            _viewer.FirstPage()

        End If

    End Sub

    ''' <summary>
    ''' Adds one grid row per document set and shows the first set in the viewer. An empty or
    ''' Nothing list leaves only the fixed rows.
    ''' </summary>
    Public Sub New(ByVal viewerTitle As String, ByVal docsList As List(Of cDocuments))

        Me.New()

        'Set the window title
        Me.Text = viewerTitle
        ClearFG()

        If Not docsList Is Nothing AndAlso docsList.Count > 0 Then
            'Add rows here
            Dim R As Row = Nothing
            For Each d As cDocuments In docsList
                'Add the row in the grid
                R = _fgDocsGrid.Rows.Add
                'Assign the documents object to the row's userdata
                R.UserData = d
                RefreshRow(R.Index)
            Next

            'Display the first document
            _viewer.Documents = docsList(0)
            _viewer.FirstPage()

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Does nothing once the grid is disposing or disposed.
    ''' </summary>
    Private Sub ClearFG()
        Dim r As Integer = 0
        If Not _fgDocsGrid.IsDisposed AndAlso Not _fgDocsGrid.Disposing Then
            ' Clears UserData on every row, including the fixed ones, before the rows are cut
            ' back.
            For r = 0 To _fgDocsGrid.Rows.Count - 1
                _fgDocsGrid.Rows(r).UserData = Nothing
            Next
            ' Cutting the count back to the fixed row count removes all data rows but keeps the
            ' header rows.
            _fgDocsGrid.Rows.Count = _fgDocsGrid.Rows.Fixed
        End If
    End Sub

    Private Sub RefreshRow(ByVal i As Integer)

        Dim caseDocket As FENRIZA.Court.Business.cCaseDocket = Nothing
        Dim transaction As FENRIZA.Court.Business.cTransaction = Nothing

        ' Fixed header rows are never filled, and a disposed grid is left alone.
        If Not _fgDocsGrid.IsDisposed AndAlso Not _fgDocsGrid.Disposing AndAlso i >= _fgDocsGrid.Rows.Fixed Then

            Dim r As Row = _fgDocsGrid.Rows(i)
            Dim Docs As FENRIZA.Court.Business.cDocuments = TryCast(r.UserData, FENRIZA.Court.Business.cDocuments)
            ' A row of the single-documents list holds one document.
            Dim d As FENRIZA.Court.Business.cDocument = TryCast(r.UserData, FENRIZA.Court.Business.cDocument)

            If (Not Docs Is Nothing AndAlso Docs.Count > 0) OrElse d IsNot Nothing Then

                caseDocket = Nothing
                transaction = Nothing

                ' A document set is described by its first document. Its source and parent come
                ' from that first document, while its page count covers the whole set.
                If d Is Nothing Then d = Docs.ElementAt(0)
                Dim parent As FENRIZA.SharedRemoting.FENRIZABaseClassItem = Nothing

                parent = d.ImageParent

                'Display document information

                r("PageCount") = If(Docs Is Nothing, Math.Max(d.PageCount, 1), Docs.PageCount).ToString

                ' The table-name comparison ignores case. Documents from any other table leave the
                ' Source cell untouched.
                If String.Compare(d.SourceTableName, "tblCaseDocket", True) = 0 Then
                    If Not parent Is Nothing Then
                        caseDocket = TryCast(parent, FENRIZA.Court.Business.cCaseDocket)
                    End If
                    If Not parent Is Nothing AndAlso Not caseDocket Is Nothing Then
                        ' Shows the docket date and text when the parent really is a cCaseDocket.
                        ' Otherwise the generic label is shown.
                        r("Source") = String.Format("{0} - {1}", caseDocket.DocketDate.ToShortDateString, caseDocket.DocketText)
                        caseDocket = Nothing
                        parent = Nothing
                    Else
                        r("Source") = "Case Docket"
                    End If
                ElseIf String.Compare(d.SourceTableName, "tblTransaction", True) = 0 Then
                    If Not parent Is Nothing Then
                        transaction = TryCast(parent, FENRIZA.Court.Business.cTransaction)
                    End If
                    If Not parent Is Nothing AndAlso Not transaction Is Nothing Then
                        r("Source") = String.Format("Receipt# {0}", transaction.ReceiptNumber)
                        transaction = Nothing
                        parent = Nothing
                    Else
                        r("Source") = "Transaction"
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub fgDocsGrid_AfterRowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDocsGrid.AfterRowColChange
        ' Guards against a row index outside the grid before reading UserData.
        If fgDocsGrid.Row >= 0 AndAlso fgDocsGrid.Row < fgDocsGrid.Rows.Count Then
            ' Fetch document set
            Dim docs As FENRIZA.Court.Business.cDocuments = TryCast(fgDocsGrid.Rows(fgDocsGrid.Row).UserData, FENRIZA.Court.Business.cDocuments)
            ' Rows that hold neither a document set nor a single document, including header rows,
            ' leave the viewer unchanged.
            If Not docs Is Nothing Then
                ' Both viewer properties are cleared first, so the previous selection cannot
                ' linger in whichever property is not set next.
                _viewer.Documents = Nothing
                _viewer.CurrentDocument = Nothing
                ' A one-document set is shown as a single document, and a larger set is shown as a
                ' set.
                If docs.Count() = 1 Then
                    _viewer.CurrentDocument = docs.ElementAt(0)
                Else
                    _viewer.Documents = docs
                End If
                _viewer.FirstPage()
            ElseIf TypeOf fgDocsGrid.Rows(fgDocsGrid.Row).UserData Is FENRIZA.Court.Business.cDocument Then
                _viewer.CurrentDocument = CType(fgDocsGrid.Rows(fgDocsGrid.Row).UserData, FENRIZA.Court.Business.cDocument)
                _viewer.FirstPage()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Passes straight through to the viewer, which keeps the value.
    ''' </summary>
    Public Property InPopOutMode() As Boolean
        Get
            Return _viewer.InPopOutMode
        End Get
        Set(ByVal value As Boolean)
            _viewer.InPopOutMode = value
        End Set
    End Property

#End Region


End Class
