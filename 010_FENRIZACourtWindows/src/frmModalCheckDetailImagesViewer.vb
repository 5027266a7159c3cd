' Shows document images in a modal form: an ImageViewer fills the second panel of a split
' container, and a grid can list single documents or document groups. Each public constructor runs
' the private one first. It then either hands a document or group straight to the viewer, or fills
' the grid with one row per item, keeping the item in that row's UserData. Selecting a grid row
' reads that UserData back and reloads the viewer, so the grid and the viewer are linked only
' through those stored objects.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic

Public Class frmModalCheckDetailImagesViewer

#Region " Variables "

    Private _viewer As ImageViewer
    ''' <summary>
    ''' Set only by the constructor that takes a list of single documents; otherwise it stays
    ''' Nothing.
    ''' </summary>
    Private _docs As List(Of cDocument) = Nothing

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Every public constructor chains here first, so _viewer exists before they use it. The viewer
    ''' receives CourtGlobal.GetOverridePrompt as a callback delegate.
    ''' </summary>
    Private Sub New()
        '
        'This call is required by the Windows Form Designer.
        '
        InitializeComponent()

        Me._viewer = New ImageViewer(AddressOf CourtGlobal.GetOverridePrompt)
        Me._viewer.Dock = DockStyle.Fill
        Me.SplitContainer1.Panel2.Controls.Add(Me._viewer)
    End Sub

    Public Sub New(ByVal viewerTitle As String, ByVal document As cDocument)
        Me.New()

        Me.Text = viewerTitle
        Me._viewer.CurrentDocument = document
    End Sub

    Public Sub New(ByVal viewerTitle As String, ByVal documents As cDocuments)
        Me.New()

        Me.Text = viewerTitle
        Me._viewer.Documents = documents
        ' No grid rows are added here; the viewer pages through the whole group, starting at its
        ' first page.
        Me._viewer.FirstPage()
    End Sub

    Public Sub New(ByVal viewerTitle As String, ByVal docList As List(Of cDocument))
        Me.New()
        Me._docs = docList
        Me.Text = viewerTitle

        Me.ClearFG()
        ' A Nothing or empty list leaves the grid with only its fixed rows and the viewer empty.
        If Not docList Is Nothing AndAlso docList.Count > 0 Then
            Dim bRow As C1.Win.C1FlexGrid.Row = Nothing
            For Each d As cDocument In docList
                bRow = Me._fgDocsGrid.Rows.Add
                bRow.UserData = d

                Me.RefreshRow(bRow.Index)
            Next

            ' bRow is the row added last. With one fixed header row and three documents, rows 1 to
            ' 3 are added, bRow.Index is 3, and docList(2), the last document, is shown.
            Me._viewer.CurrentDocument = docList(bRow.Index - 1)
            Me._viewer.FirstPage()
        End If
    End Sub

    Public Sub New(ByVal viewerTitle As String, ByVal docsList As List(Of cDocuments))
        Me.New()
        Me.Text = viewerTitle

        Me.ClearFG()
        If Not docsList Is Nothing AndAlso docsList.Count > 0 Then
            Dim bRow As C1.Win.C1FlexGrid.Row = Nothing
            For Each ds As cDocuments In docsList
                bRow = Me._fgDocsGrid.Rows.Add
                bRow.UserData = ds

                Me.RefreshRow(bRow.Index)
            Next

            ' Unlike the single-document list, this constructor loads the first group into the
            ' viewer.
            Me._viewer.Documents = docsList(0)
            Me._viewer.FirstPage()
        End If
    End Sub

#End Region

#Region " Private Methods "

    Private Sub ClearFG()
        If Me._fgDocsGrid.IsDisposed OrElse Me._fgDocsGrid.Disposing Then Return

        ' UserData is cleared on every row, fixed rows included, before the count is cut back to
        ' the fixed rows.
        For n As Integer = 0 To Me._fgDocsGrid.Rows.Count - 1
            Me._fgDocsGrid.Rows(n).UserData = Nothing
        Next
        Me._fgDocsGrid.Rows.Count = Me._fgDocsGrid.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Fills the PageCount and Source cells for one row. The whole group is described by its first
    ''' document. Fixed header rows, and rows whose UserData is neither a cDocument nor a non-empty
    ''' cDocuments, are left as they are.
    ''' </summary>
    Private Sub RefreshRow(ByVal i As Integer)
        Dim caseDocket As cCaseDocket = Nothing
        Dim transaction As cTransaction = Nothing

        If Me._fgDocsGrid.IsDisposed OrElse Me._fgDocsGrid.Disposing Then Exit Sub
        If i < Me._fgDocsGrid.Rows.Fixed Then Exit Sub

        Dim bRow As C1.Win.C1FlexGrid.Row = Me._fgDocsGrid.Rows.Item(i)

        Dim docs As cDocuments = TryCast(bRow.UserData, cDocuments)
        Dim doc As cDocument = TryCast(bRow.UserData, cDocument)
        ' An empty group gets no fallback document, so its row's cells stay blank.
        If doc Is Nothing AndAlso Not docs Is Nothing AndAlso docs.Count > 0 Then doc = docs.ElementAt(0)
        If Not doc Is Nothing Then
            caseDocket = Nothing
            transaction = Nothing
            Dim sourceRecord As FENRIZABaseClassItem = Nothing

            sourceRecord = doc.ImageParent

            ' For a group, the count is the whole group's PageCount, not the first document's.
            bRow.Item("PageCount") = If(docs Is Nothing, doc.PageCount, docs.PageCount).ToString

            ' The table name is matched case-insensitively. Any other table name leaves the Source
            ' cell untouched.
            If String.Compare(doc.SourceTableName, "tblCaseDocket", True) = 0 Then
                If Not sourceRecord Is Nothing Then caseDocket = TryCast(sourceRecord, cCaseDocket)

                If Not sourceRecord Is Nothing AndAlso Not caseDocket Is Nothing Then
                    bRow.Item("Source") = String.Format("Case Docket - Date: {0} Code: {1}", caseDocket.DocketDate, caseDocket.DocketCode)
                    caseDocket = Nothing
                    sourceRecord = Nothing
                Else
                    bRow.Item("Source") = "Case Docket"
                End If
            ElseIf String.Compare(doc.SourceTableName, "tblTransaction", True) = 0 Then
                If Not sourceRecord Is Nothing Then transaction = TryCast(sourceRecord, cTransaction)

                If Not sourceRecord Is Nothing AndAlso Not transaction Is Nothing Then
                    bRow.Item("Source") = String.Format("Receipt# {0}", transaction.ReceiptNumber)
                    transaction = Nothing
                    sourceRecord = Nothing
                Else
                    bRow.Item("Source") = "Transaction"
                End If
            End If
        End If
    End Sub

    Private Sub fgDocsGrid_AfterRowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDocsGrid.AfterRowColChange
        If Me.fgDocsGrid.Row >= 0 AndAlso Me.fgDocsGrid.Row < Me.fgDocsGrid.Rows.Count Then
            Dim docs As cDocuments = TryCast(Me.fgDocsGrid.Rows(Me.fgDocsGrid.Row).UserData, cDocuments)
            Dim singleDoc As cDocument = TryCast(Me.fgDocsGrid.Rows(Me.fgDocsGrid.Row).UserData, cDocument)

            If Not singleDoc Is Nothing Then
                ' Both viewer properties are cleared before the new item is loaded, so the
                ' previous document or group does not linger.
                Me._viewer.Documents = Nothing
                Me._viewer.CurrentDocument = Nothing
                Me._viewer.CurrentDocument = singleDoc
                Me._viewer.FirstPage()
            ElseIf Not docs Is Nothing Then
                Me._viewer.Documents = Nothing
                Me._viewer.CurrentDocument = Nothing

                ' A group with one document is shown as a single CurrentDocument rather than as a
                ' Documents set.
                If docs.Count = 1 Then
                    Me._viewer.CurrentDocument = docs.ElementAt(0)
                Else
                    Me._viewer.Documents = docs
                End If

                Me._viewer.FirstPage()
            End If
        End If
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Reads and writes pass straight through to the hosted viewer; the form keeps no copy of the
    ''' value.
    ''' </summary>
    Public Property InPopOutMode() As Boolean
        Get
            Return Me._viewer.InPopOutMode
        End Get
        Set(ByVal Value As Boolean)
            Me._viewer.InPopOutMode = Value
        End Set
    End Property

#End Region

End Class
