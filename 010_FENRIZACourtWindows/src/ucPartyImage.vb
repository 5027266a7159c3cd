' A user control that lists the pages of a party image in a grid and previews the selected page
' beside the pages before and after it. Setting CurrentPartyImage rebuilds the grid from the first
' collection in Images, keeping only DocumentSequence 1 rows. Selecting a row sets CurrentDoc,
' which reloads the three picture boxes. Toolbar buttons add files, delete a page or swap a page
' with its neighbour, and then rebuild the grid and reselect a row. Edits to image type or
' description are written to the current document and saved at once.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid

Public Class ucPartyImage

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region " Fields "
    ''' <summary>
    ''' True only while LoadFG adds rows, so fg_AfterRowColChange ignores the row changes caused by
    ''' Rows.Add and does not reload the previews halfway through a rebuild.
    ''' </summary>
    Private _loadingFGDoc As Boolean = False
    Private _doc As cDocument = Nothing
    ''' <summary>
    ''' Keeps the requested visibility of the Add and Delete tools so that Load can apply it when it
    ''' creates those tools, even if the property was set earlier.
    ''' </summary>
    Private _showaddremove As Boolean = False

    ''' <summary>
    ''' The party image whose pages are listed; when Nothing, AddImages creates one from Party.
    ''' </summary>
    Private _current As cPartyImage = Nothing
    'Added to allow the creating of new images from the UserControl
    Private _party As cParty = Nothing
#End Region

#Region " Events "
    Public Event AddNewPartyImage(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region " Event Handlers "
#End Region

#Region " Public Properties "

    Public Property Party() As cParty
        Get
            Return _party
        End Get
        Set(ByVal value As cParty)
            _party = value
        End Set
    End Property

    ''' <summary>
    ''' The Add and Delete tools exist only after Load has added them; before that the Exists check
    ''' skips the update and Load later reads the stored value.
    ''' </summary>
    Public Property ShowAddRemoveTools() As Boolean
        Get
            Return _showaddremove
        End Get
        Set(ByVal value As Boolean)
            _showaddremove = value
            If utmMain.Tools.Exists("Add") Then
                utmMain.Tools("Add").SharedProps.Visible = _showaddremove
                utmMain.Tools("Delete").SharedProps.Visible = _showaddremove
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every assignment reloads the previews; assigning Nothing hides all three boxes.
    ''' </summary>
    Public Property CurrentDoc() As cDocument
        Get
            Return _doc
        End Get
        Set(ByVal value As cDocument)
            _doc = value
            LoadImages()
        End Set
    End Property

    ''' <summary>
    ''' Replacing the party image clears the grid and reloads it with row selection; if there are
    ''' pages, the first data row is selected and its document becomes CurrentDoc through
    ''' fg_AfterRowColChange.
    ''' </summary>
    Public Property CurrentPartyImage() As cPartyImage
        Get
            Return _current
        End Get
        Set(ByVal value As cPartyImage)
            _current = value
            ClearFG()
            LoadFG(_current, True)
        End Set
    End Property

#End Region

#Region " Private Methods "

#Region " Flex Grid and Document Sequence functions"

    ''' <summary>
    ''' Checked before grid access in LoadFG, IndexOutOfRangeFG and FGSelectPageNumber so that
    ''' nothing touches the grid while it is being torn down.
    ''' </summary>
    Private Function BugoffFG() As Boolean
        Return (fg.IsDisposed OrElse fg.Disposing)
    End Function

    ''' <summary>
    ''' Data rows run from Rows.Fixed to Rows.Count - 1; for example, with 1 fixed row and 4 rows,
    ''' indexes 1 to 3 pass, while 0 (the header) and -1 (no selection) are out of range.
    ''' </summary>
    Private Function IndexOutOfRangeFG(ByVal index As Integer) As Boolean
        Return (Me.BugoffFG OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1)
    End Function

    ''' <summary>
    ''' The values index grid cells and are compared with e.Col, so they must follow the grid's
    ''' column order.
    ''' </summary>
    Private Enum fgdocCol
        PageSequence
        CaseCharge
        ImageType
        Description
    End Enum

    ''' <summary>
    ''' UserData is cleared on each row before the count is cut back to the fixed rows, so no row
    ''' keeps a reference to an old document.
    ''' </summary>
    Private Sub ClearFG()
        Dim r As Row

        For Each r In fg.Rows
            r.UserData = Nothing
        Next

        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG(ByVal pi As cPartyImage, Optional ByVal selectrow As Boolean = True)
        Dim row As Row = Nothing
        Dim d As cDocument

        If BugoffFG() Then Exit Sub

        Try
            _loadingFGDoc = True

            If pi IsNot Nothing Then
                ' Sorting by DocumentSequence and then PageSequence gives rows in page order; only
                ' documents with sequence 1 get rows, which matches the sequence 1 used by
                ' LoadImages, MoveUp and MoveDown.
                pi.Images(0).Sort("DocumentSequence ASC, PageSequence ASC")
                For Each d In pi.Images(0)
                    If d.DocumentSequence = 1 Then
                        row = fg.Rows.Add
                        row.UserData = d
                        RefreshRowFG(row.Index)
                    End If
                Next
                row = Nothing
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loadingFGDoc = False
        End Try

        ' Resetting Row to -1 first makes the move to the first data row a real change even if
        ' that row was already selected, so CurrentDoc follows the new rows.
        If selectrow Then
            fg.Row = -1
            If fg.Rows.Count > fg.Rows.Fixed Then
                fg.Row = fg.Rows.Fixed
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills a row's cells from the cDocument in its UserData. An empty or missing ImageType is
    ''' shown as "Mug Shot"; for example, a document with page 2 and ImageType "" shows 2, "Mug
    ''' Shot" and its description.
    ''' </summary>
    Private Sub RefreshRowFG(ByVal index As Integer)
        Dim r As Row
        Dim doc As cDocument

        If Not IndexOutOfRangeFG(index) Then
            r = fg.Rows(index)
            If r IsNot Nothing Then
                doc = TryCast(r.UserData, cDocument)
                If doc IsNot Nothing Then
                    With doc
                        r(fgdocCol.PageSequence) = .PageSequence
                        If .ImageType Is Nothing OrElse .ImageType = "" Then
                            r(fgdocCol.ImageType) = "Mug Shot"
                        Else
                            r(fgdocCol.ImageType) = .ImageType
                        End If
                        r(fgdocCol.Description) = .DocumentDescription
                    End With
                End If
                doc = Nothing
            End If
            r = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Editing is refused while no document is current, because fg_AfterEdit writes into
    ''' CurrentDoc.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If Me.CurrentDoc Is Nothing Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only the ImageType and Description columns can be edited.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        Select Case e.Col
            Case fgdocCol.ImageType, fgdocCol.Description
                'allow edit

            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' The edited row is the selected row, and its document is CurrentDoc, so the cell text is
    ''' copied there and saved straight away.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Select Case e.Col
            Case fgdocCol.ImageType
                Me.CurrentDoc.ImageType = FENRIZALib.Conversion.StringFromObject(fg.Rows(e.Row)(e.Col))
                Me.CurrentDoc.Save()
            Case fgdocCol.Description
                Me.CurrentDoc.DocumentDescription = FENRIZALib.Conversion.StringFromObject(fg.Rows(e.Row)(e.Col))
                Me.CurrentDoc.Save()
            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Skipped during LoadFG; otherwise the top row of the new range picks the document, and a
    ''' header row or -1 clears CurrentDoc.
    ''' </summary>
    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If _loadingFGDoc Then Exit Sub

        If Not Me.IndexOutOfRangeFG(e.NewRange.r1) Then
            Me.CurrentDoc = TryCast(fg.Rows(e.NewRange.r1).UserData, cDocument)
        Else
            Me.CurrentDoc = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' pic1 shows the current page, pic2 the page before it and pic3 the page after it, all within
    ''' document sequence 1. For example, on page 3 of 5, pic2 shows page 2 and pic3 shows page 4;
    ''' on page 1 pic2 is hidden, and on page 5 pic3 is hidden. If a stream fails to decode, only
    ''' that box is hidden.
    ''' </summary>
    Private Sub LoadImages()
        DisposePicImages()

        If Not Me.CurrentPartyImage Is Nothing AndAlso Not Me.CurrentDoc Is Nothing AndAlso Not Me.CurrentDoc.ImageStream Is Nothing Then
            Dim mainpagenumber As Integer = Me.CurrentDoc.PageSequence
            Try
                If Me.CurrentDoc.ImageStream IsNot Nothing Then
                    pic1.Image = System.Drawing.Image.FromStream(Me.CurrentDoc.ImageStream)
                    pic1.Visible = True
                Else
                    pic1.Image = My.Resources.unknown_blue_sm
                End If
            Catch ex As Exception
                pic1.Visible = False
            End Try

            If mainpagenumber > 1 Then
                Try
                    If Me.CurrentPartyImage.Images(0).GetByDocumentSequencePageSequence(1, mainpagenumber - 1).ImageStream IsNot Nothing Then
                        pic2.Image = System.Drawing.Image.FromStream(Me.CurrentPartyImage.Images(0).GetByDocumentSequencePageSequence(1, mainpagenumber - 1).ImageStream)
                        pic2.Visible = True
                    Else
                        pic2.Image = My.Resources.unknown_blue_sm
                    End If
                Catch ex As Exception
                    pic2.Visible = False
                End Try
            Else
                pic2.Visible = False
            End If

            ' The upper bound is the value Count(1) returns, the same bound MoveDown uses to stop
            ' at the last page.
            If mainpagenumber < Me.CurrentPartyImage.Images(0).Count(1) Then
                Try
                    If Me.CurrentPartyImage.Images(0).GetByDocumentSequencePageSequence(1, mainpagenumber + 1).ImageStream IsNot Nothing Then
                        pic3.Image = System.Drawing.Image.FromStream(Me.CurrentPartyImage.Images(0).GetByDocumentSequencePageSequence(1, mainpagenumber + 1).ImageStream)
                        pic3.Visible = True
                    Else
                        pic3.Image = My.Resources.unknown_blue_sm
                    End If
                Catch ex As Exception
                    pic3.Visible = False
                End Try
            Else
                pic3.Visible = False
            End If
        Else
            pic1.Visible = False
            pic2.Visible = False
            pic3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Releases the decoded bitmaps of all three boxes; called before each reload and by
    ''' ClearControl.
    ''' </summary>
    Private Sub DisposePicImages()
        If pic1.Image IsNot Nothing Then
            pic1.Image.Dispose()
        End If
        If pic2.Image IsNot Nothing Then
            pic2.Image.Dispose()
        End If
        If pic3.Image IsNot Nothing Then
            pic3.Image.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets the fields directly rather than through the properties, so neither the grid nor the
    ''' previews are reloaded.
    ''' </summary>
    Private Sub ClearControl()
        DisposePicImages()
        ClearFG()

        _current = Nothing
        _doc = Nothing
    End Sub

    ''' <summary>
    ''' The keys match the tools created in ucPartyImage_Load.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "Add"
                Me.AddImages()
            Case "Delete"
                Me.DeleteImage()
            Case "MoveUp"
                Me.MoveUp()
            Case "MoveDown"
                Me.MoveDown()
        End Select
    End Sub

    ''' <summary>
    ''' If no party image exists, one is created from Party, and an unsaved one (PartyImageID &lt;=
    ''' 0) is saved before AddImage so that the pages attach to a stored record. In either of those
    ''' cases AddNewPartyImage is raised with the party image as sender and the host handles the
    ''' refresh; otherwise the grid is rebuilt here and its first row selected.
    ''' </summary>
    Private Sub AddImages()
        Try
            Dim filenames() As String = Me.GetFileNames
            Dim AddNewSignature As Boolean = False
            If filenames IsNot Nothing Then

                Me.Cursor = Cursors.WaitCursor
                If Me.CurrentPartyImage Is Nothing Then
                    AddNewSignature = True
                    If Me.Party Is Nothing Then
                        MessageBox.Show("Party Not Set - Can not Add Image", "Party Not Set", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Returning here still runs the Finally block, so the cursor is reset.
                        Return
                    Else
                        Me.CurrentPartyImage = Party.PartyImages.CreateNew
                    End If
                End If

                If Me.CurrentPartyImage.PartyImageID <= 0 Then
                    AddNewSignature = True
                    Me.CurrentPartyImage.Save()
                End If

                Me.CurrentPartyImage.AddImage(filenames, "")
            End If

            If AddNewSignature Then
                RaiseEvent AddNewPartyImage(Me.CurrentPartyImage, EventArgs.Empty)
            Else
                ClearFG()
                LoadFG(Me.CurrentPartyImage, False)

                fg.Row = -1
                If fg.Rows.Count > fg.Rows.Fixed Then
                    fg.Row = fg.Rows.Fixed
                End If

            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen files, possibly several, or Nothing if the dialog is cancelled.
    ''' </summary>
    Private Function GetFileNames() As String()
        Using choose As New OpenFileDialog
            choose.Filter = "Image Files|*.jpg;*.png;*.gif;*.bmp;*.jfif|All files (*.*)|*.*"
            choose.Multiselect = True
            If choose.ShowDialog = DialogResult.OK Then
                Return choose.FileNames
            End If
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the current page, rebuilds the grid and keeps the same row index selected, or the
    ''' row above it if that index is now gone. For example, with a header at row 0 and pages in
    ''' rows 1 to 3, deleting row 3 leaves rows 1 and 2, so row 2 is selected; deleting row 2 keeps
    ''' row 2, which now holds the former page 3.
    ''' </summary>
    Private Sub DeleteImage()

        If Me.CurrentDoc Is Nothing Then Exit Sub

        Dim selrow As Integer = fg.Row

        Me.CurrentPartyImage.Images(0).DeletePage(Me.CurrentDoc.DocumentSequence, Me.CurrentDoc.PageSequence)
        ClearFG()
        LoadFG(Me.CurrentPartyImage, False)

        fg.Row = -1

        If fg.Rows.Count - 1 >= selrow Then
            fg.Row = selrow
        Else
            If selrow >= fg.Rows.Fixed Then
                fg.Row = selrow - 1
            Else
                fg.Row = -1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Needs a current document, the "Resequence Mugshots" right and a page above 1. It swaps the
    ''' page with the one before it in document sequence 1, rebuilds the grid without automatic
    ''' selection and selects the row that now holds the moved page; for example, page 3 becomes
    ''' page 2 and the row for page 2 is selected.
    ''' </summary>
    Private Sub MoveUp()
        If Me.CurrentDoc Is Nothing Then Exit Sub
        If Not CourtGlobal.CheckRights(Me.CurrentPartyImage, "Resequence Mugshots", "ResequenceMugshots") Then Exit Sub
        If Me.CurrentDoc.PageSequence <= 1 Then Exit Sub

        Dim oldpage As Integer = Me.CurrentDoc.PageSequence
        Dim newpage As Integer = Me.CurrentDoc.PageSequence - 1

        Me.CurrentPartyImage.Images(0).SwitchPageSequence(1, oldpage, newpage, True)
        ClearFG()
        LoadFG(Me.CurrentPartyImage, False)
        FGSelectPageNumber(newpage)
    End Sub

    ''' <summary>
    ''' Mirrors MoveUp; the last page, as given by Count(1), cannot move down.
    ''' </summary>
    Private Sub MoveDown()
        If Me.CurrentDoc Is Nothing Then Exit Sub
        If Not CourtGlobal.CheckRights(Me.CurrentPartyImage, "Resequence Mugshots", "ResequenceMugshots") Then Exit Sub
        If Me.CurrentDoc.PageSequence >= Me.CurrentPartyImage.Images(0).Count(1) Then Exit Sub

        Dim oldpage As Integer = Me.CurrentDoc.PageSequence
        Dim newpage As Integer = Me.CurrentDoc.PageSequence + 1

        Me.CurrentPartyImage.Images(0).SwitchPageSequence(1, oldpage, newpage, True)
        ClearFG()
        LoadFG(Me.CurrentPartyImage, False)
        FGSelectPageNumber(newpage)
    End Sub

    ''' <summary>
    ''' Selects the first row whose document has the given page number, and leaves no row selected
    ''' if none matches.
    ''' </summary>
    Private Sub FGSelectPageNumber(ByVal pagenumber As Integer)
        If Me.BugoffFG Then Exit Sub
        fg.Row = -1
        Dim doc As cDocument = Nothing
        For Each r As Row In fg.Rows
            doc = TryCast(r.UserData, cDocument)
            If Not doc Is Nothing AndAlso doc.PageSequence = pagenumber Then
                fg.Row = r.Index
                doc = Nothing
                Exit For
            End If
        Next
        doc = Nothing
    End Sub

    ''' <summary>
    ''' The tools are created here, so the Add and Delete visibility stored by ShowAddRemoveTools is
    ''' applied now; Move Up and Move Down are always visible.
    ''' </summary>
    Private Sub ucPartyImage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        utmMain.AddButton("Add", "Add Picture", My.Resources.Add_16, My.Resources.Add_32, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.Default, "")
        utmMain.AddButton("Delete", "Delete Picture", My.Resources.Delete_16, My.Resources.Delete_32, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.Default, "")
        utmMain.Tools("Add").SharedProps.Visible = Me.ShowAddRemoveTools
        utmMain.Tools("Delete").SharedProps.Visible = Me.ShowAddRemoveTools

        utmMain.AddButton("MoveUp", "Move Up", My.Resources.Navigation_Blue_Up_16, My.Resources.Navigation_Blue_Up_32, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.Default, "")
        utmMain.AddButton("MoveDown", "Move Down", My.Resources.Navigation_Blue_Down_16, My.Resources.Navigation_Blue_Down_32, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.Default, "")

    End Sub

#End Region

End Class
