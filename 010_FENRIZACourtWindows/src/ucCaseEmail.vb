' Lists the documents attached to a court case email in a grid inside a single-item user control,
' and opens a chosen attachment in a modal image viewer. Assigning CaseEmail rebuilds the display:
' the grid is cleared and one row is added per referenced docket document collection, stored in
' the row's UserData. The cell button, a double-click and the toolbar View button each resolve a
' data row and pass its index to the same viewer routine, which reads the docket back from that
' row.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports System.Windows.Forms

Public Class ucCaseEmail
    Inherits DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' InitializeComponent must run before CaseEmail is assigned, because the property setter fills
    ''' grid and toolbar controls that only exist afterwards.
    ''' </summary>
    Public Sub New(ByVal pCaseEmail As cCaseEmail)
        MyBase.New(pCaseEmail.ToBaseItem())

        'This call is required by the designer.
        InitializeComponent()
        CaseEmail = pCaseEmail
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private WithEvents _CaseEmail As cCaseEmail
    ''' <summary>
    ''' Every assignment, including the one in the constructor, rebuilds the grid and resets the
    ''' View button's visibility.
    ''' </summary>
    Public Property CaseEmail() As cCaseEmail
        Get
            Return _CaseEmail
        End Get
        Set(ByVal value As cCaseEmail)
            _CaseEmail = value

            SetupDisplay()
        End Set
    End Property

    Private Sub SetupDisplay()

        ' Hidden first; RefreshFgEmailDocs shows it again only when at least one data row was
        ' loaded.
        btnViewEmailDoc.Visible = False

        InitFgEmailDocs()
        RefreshFgEmailDocs()
    End Sub

#Region " fgEmailDocs Handling "

    ''' <summary>
    ''' Member values double as grid column indexes, so RowIndex is column 0 and Source is column 3;
    ''' reordering the members moves the columns.
    ''' </summary>
    Private Enum eEmailDocCol
        [RowIndex]
        [ID]
        [PageCount]
        [Source]
    End Enum

    Private _fgEmailDocsLoading As Boolean = False

    Private Sub InitFgEmailDocs()

        ' Set column 3 (Source) as editable (UI purposes)
        fgEmailDocs.Cols(eEmailDocCol.Source).AllowEditing = True

        ' A ComboList of "..." gives Source cells an ellipsis button, which raises CellButtonClick
        ' instead of opening an editor.
        fgEmailDocs.Cols(eEmailDocCol.Source).ComboList = "..."
        fgEmailDocs.CellButtonImage = My.Resources.Resources.Documents_16

    End Sub

    Private Sub ClearRowsForFgEmailDocs()

        ' Removes every row after the fixed header rows; with no data rows the count is zero and
        ' nothing is removed.
        fgEmailDocs.Rows.RemoveRange(fgEmailDocs.Rows.Fixed, fgEmailDocs.Rows.Count - fgEmailDocs.Rows.Fixed)

    End Sub

    Private Sub LoadFgEmailDocs()
        Try

            _fgEmailDocsLoading = True

            Dim lDocuments As New List(Of cDocuments)

            If Not CaseEmail Is Nothing Then

                For Each lCaseEmailDocument As cCaseEmailDocument In CaseEmail.CaseEmailDocuments

                    ' Attachments without a docket link (ID zero or below) produce no row.
                    If lCaseEmailDocument.CaseDocketID > 0 Then

                        Dim lCaseDocket As cCaseDocket = CaseEmail.ParentCaseEmails.ParentCase.CaseDockets.GetByCaseDocketID(lCaseEmailDocument.CaseDocketID)
                        If Not lCaseDocket Is Nothing Then
                            ' Only the docket's first document collection is used. The whole
                            ' collection is added once for each of its page-one documents, so a
                            ' set whose pages have PageSequence 1, 2 and 3 yields one row.
                            If lCaseDocket.Documents(0).Count > 0 Then
                                For Each lDocument As cDocument In lCaseDocket.Documents(0).Where(Function(x) x.PageSequence = 1)
                                    lDocuments.Add(lCaseDocket.Documents(0))
                                Next
                            End If
                        End If

                    End If

                Next

                For Each lDocs As cDocuments In lDocuments
                    Dim row As C1.Win.C1FlexGrid.Row = Me.fgEmailDocs.Rows.Add
                    row.UserData = lDocs

                    RefreshFgEmailDocsRow(row)
                Next

            End If

        Catch ex As Exception
            ' Rows added before the failure stay in the grid.
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgEmailDocsLoading = False
        End Try
    End Sub

    Private Sub RefreshFgEmailDocs()

        ClearRowsForFgEmailDocs()
        LoadFgEmailDocs()

        btnViewEmailDoc.Visible = (fgEmailDocs.Rows.Count > fgEmailDocs.Rows.Fixed)

    End Sub

    Private Sub RefreshFgEmailDocsRow(ByVal row As C1.Win.C1FlexGrid.Row)

        If Not (row Is Nothing) AndAlso Not (row.UserData Is Nothing) Then
            Dim lDocuments As cDocuments = TryCast(row.UserData, cDocuments)
            If Not lDocuments Is Nothing Then

                ' The Source text comes from the first document's ImageParent; the ID and RowIndex
                ' columns are not written here.
                Dim lDocument As cDocument = lDocuments.ElementAt(0)

                row.Item(eEmailDocCol.PageCount) = lDocuments.PageCount.ToString

                Dim lCaseDocket As cCaseDocket = TryCast(lDocument.ImageParent, cCaseDocket)

                If Not (lCaseDocket Is Nothing) Then
                    ' A docket whose text is Motion shows as its short date followed by " -
                    ' Motion".
                    Dim lSource = String.Format("{0} - {1}", lCaseDocket.DocketDate.ToShortDateString, lCaseDocket.DocketText)
                    lSource = If(String.IsNullOrEmpty(lSource), "Case Docket", lSource)
                    row.Item(eEmailDocCol.Source) = lSource
                End If

            End If

        End If

    End Sub
    Private Sub ShowEmailDocumentImage(ByVal index As Integer)

        ' index is a grid row index that every caller has already checked to be a data row.
        Dim row As C1.Win.C1FlexGrid.Row = fgEmailDocs.Rows(index)

        If Not (row Is Nothing) AndAlso Not (row.UserData Is Nothing) Then
            Dim lDocuments As cDocuments = TryCast(row.UserData, cDocuments)
            If Not (lDocuments Is Nothing) AndAlso Not (lDocuments.ParentItem Is Nothing) AndAlso lDocuments.Count > 0 Then

                ' Here the docket comes from the collection's ParentItem, and the viewer is given
                ' that docket's first document collection rather than the row's own object.
                Dim lCaseDocket As cCaseDocket = TryCast(lDocuments.ParentItem, cCaseDocket)

                If Not (lCaseDocket Is Nothing) Then
                    Dim lSource = String.Format("Email Attachment: {0} - {1}", lCaseDocket.DocketDate.ToShortDateString, lCaseDocket.DocketText)
                    ' Using disposes the viewer once the modal dialog closes.
                    Using lModalImageViewrForm As New frmModalImageViewer(lSource, lCaseDocket.Documents(0))
                        lModalImageViewrForm.ShowDialog()
                    End Using
                End If

            End If

        End If

    End Sub

    Private Sub fgEmailDocs_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEmailDocs.CellButtonClick

        ' Row 0 is the header, so only indexes 1 through Count - 1 open the viewer.
        If e.Row > 0 AndAlso e.Row < fgEmailDocs.Rows.Count Then
            ShowEmailDocumentImage(e.Row)
        End If

    End Sub

    Private Sub fgEmailDocs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEmailDocs.DoubleClick
        ' HitTest without arguments tests the current mouse position; a double-click on the header
        ' or on empty space gives a row outside the accepted range.
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgEmailDocs.HitTest()

        If ht.Row > 0 AndAlso ht.Row < fgEmailDocs.Rows.Count Then
            ShowEmailDocumentImage(ht.Row)
        End If

    End Sub

#End Region

    Public Sub tsAttachments_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsAttachments.ItemClicked
        Try
            ' Upper-casing the item name makes the match case-insensitive.
            Select Case e.ClickedItem.Name.ToUpper

                Case "BTNVIEWEMAILDOC"
                    ' Uses the grid's current selection; with no data row selected the user gets a
                    ' warning instead.
                    If fgEmailDocs.Row > 0 AndAlso fgEmailDocs.Row < fgEmailDocs.Rows.Count Then
                        ShowEmailDocumentImage(fgEmailDocs.Row)
                    Else
                        MessageBox.Show("Please select an email attachment to view and try again.", "Email Attachment not Selected!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
            End Select

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

End Class
