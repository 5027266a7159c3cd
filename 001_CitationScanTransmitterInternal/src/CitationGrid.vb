' A user control that lists citations in a C1FlexGrid, one per row after header row 0, with each
' row's cCitation kept in its UserData. Column 0 holds the row number, 1 a status flag image, 2
' and 3 the magistrate and officer verification checks, 4 the citation number, 5 the skip reason
' and 6 the case number. Rows should enter only through AddCitation, which LoadCitations calls in
' citation-number order. Edits to column 4, SetCitationNumber and SetAutoCitationNumber all end in
' SetValidImage, which recomputes Valid and picks the flag. The _loading flag keeps selection
' changes from raising ShowCitationImage while rows are being rebuilt.
Imports CitationScanTransmitter.Core
Imports FENRIZALib.Conversion

Public Class CitationGrid

    Inherits System.Windows.Forms.UserControl

    Friend Event CitationCountChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Friend Event ShowCitationImage(ByVal sender As cCitation, ByVal e As EventArgs)
    Public Event ShowCase(ByVal caseNumber As String)

    ''' <summary>
    ''' Applied to column 4 cells by CitationExists when the number already exists (red, bold);
    ''' _standardStyle resets them.
    ''' </summary>
    Private _existStyle As C1.Win.C1FlexGrid.CellStyle
    Private _standardStyle As C1.Win.C1FlexGrid.CellStyle
    ''' <summary>
    ''' While true, cg_AfterSelChange raises nothing. StartNewBatch sets it and leaves it set;
    ''' AddCitation clears it on return.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' The next number SetAutoCitationNumber hands out, advanced by IncrementAutoNumber after each
    ''' row.
    ''' </summary>
    Private _autoCitationNumber As String = String.Empty
    Private _batchUploaded As Boolean = False
    ''' <summary>
    ''' When true, SetCitationNumber strips dashes and SetValidImage uses
    ''' bCitation.ValidateCitationNumber; when false, any non-empty number is valid.
    ''' </summary>
    Private _ValidateCitationNumber As Boolean = True
    Private _Connectionstring As String = String.Empty

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' create existing citation style.
        _existStyle = cg.Styles.Add("exists")
        _existStyle.ForeColor = Color.Red
        _existStyle.Font = New Font(cg.Font, FontStyle.Bold)

        ' create standard citation style.
        _standardStyle = cg.Styles.Add("standard")
        _standardStyle.ForeColor = Color.Black
        _standardStyle.Font = New Font(cg.Font, FontStyle.Regular)

        ' The case number column stays hidden until LoadCitations shows it.
        cg.Cols(6).Visible = False

        ' The verification columns 2 and 3 and the skip reason column 5 appear only at run time
        ' with globals loaded and CSTSelectOfficer on. Each verification column is then hidden
        ' when the user's rights OnlyCanAccess its bypass right.
        If (Not Me.DesignMode) AndAlso Not CSTGlobal.Globals Is Nothing AndAlso CSTGlobal.Globals.Settings.CSTSelectOfficer Then
            If Not CSTGlobal.Globals Is Nothing AndAlso Not CSTGlobal.Globals.LoggedInParty Is Nothing AndAlso Not CSTGlobal.Globals.LoggedInParty.Rights Is Nothing Then
                cg.Cols(2).Visible = Not CSTGlobal.Globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInMagistrate")
                cg.Cols(3).Visible = Not CSTGlobal.Globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInOfficer")
            Else
                cg.Cols(2).Visible = True
                cg.Cols(3).Visible = True
            End If
            cg.Cols(5).Visible = True
        Else
            cg.Cols(2).Visible = False
            cg.Cols(3).Visible = False
            cg.Cols(5).Visible = False
        End If
    End Sub

    Public Property ValidateCitationNumber() As Boolean
        Get
            Return _ValidateCitationNumber
        End Get
        Set(ByVal value As Boolean)
            _ValidateCitationNumber = value
        End Set
    End Property

    Public Property Connectionstring() As String
        Get
            Return _Connectionstring
        End Get
        Set(ByVal value As String)
            _Connectionstring = value
        End Set
    End Property

#Region "Auto Citation Numbers"

    ''' <summary>
    ''' Numbers rows from the current row down to the last; rows above the cursor keep their
    ''' numbers. Example: "AB0098" with the cursor on row 2 of four data rows gives rows 2, 3 and 4
    ''' the values AB0098, AB0099 and AB0100.
    ''' </summary>
    Public Sub SetAutoCitationNumber(ByVal number As String)
        _autoCitationNumber = number
        ' Row 0 is the header, so there must be a data row and the cursor must be on one.
        If cg.Rows.Count > 1 Then
            If cg.Row > 0 Then
                Dim i As Integer
                For i = cg.Row To cg.Rows.Count - 1
                    Dim dr As C1.Win.C1FlexGrid.Row = cg.Rows(i)
                    If Not dr Is Nothing Then
                        Dim citation As cCitation = dr.UserData
                        If Not citation Is Nothing Then
                            citation.CitationNumber = _autoCitationNumber.ToString()
                            ' Provisional only; SetValidImage on the next line but one recomputes
                            ' Valid.
                            citation.Valid = (citation.CitationNumber <> String.Empty)
                            dr.Item(4) = citation.CitationNumber
                            SetValidImage(dr.Index, citation)
                            IncrementAutoNumber()
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Increments only the first run of digits, keeping its width with leading zeros; text before
    ''' and after it is kept. Example: "AB0099X" has its first digit at 2 and meets "X" at 6, so the
    ''' run is "0099", lead "AB", tail "X", and the result is "AB0100X".
    ''' </summary>
    Private Sub IncrementAutoNumber()
        ' we need to increment the _autoCitationNumber
        ' get the first and last numeric character
        Dim i As Integer
        Dim charCount As Integer = _autoCitationNumber.Length()
        Dim firstNumberPosition As Integer = charCount
        Dim numberLength As Integer = 0
        Dim lastNumberPosition As Integer = -1
        ' If no digit is found, firstNumberPosition stays at the length, the run is empty, parses
        ' as 0 and becomes "1". So "ABC" becomes "ABC1" and an empty string becomes "1".
        For i = 0 To charCount - 1
            Dim c As String = _autoCitationNumber.Substring(i, 1)
            If c = "0" OrElse _
                c = "1" OrElse _
                    c = "2" OrElse _
                        c = "3" OrElse _
                            c = "4" OrElse _
                                c = "5" OrElse _
                                    c = "6" OrElse _
                                        c = "7" OrElse _
                                            c = "8" OrElse _
                                                c = "9" Then
                firstNumberPosition = i
                Exit For
            End If
        Next

        'now the last number
        For i = firstNumberPosition + 1 To charCount - 1
            Dim c As String = _autoCitationNumber.Substring(i, 1)
            If c <> "0" AndAlso _
    c <> "1" AndAlso _
        c <> "2" AndAlso _
            c <> "3" AndAlso _
                c <> "4" AndAlso _
                    c <> "5" AndAlso _
                        c <> "6" AndAlso _
                            c <> "7" AndAlso _
                                c <> "8" AndAlso _
                                    c <> "9" Then
                lastNumberPosition = i - 1
                Exit For
            End If
        Next

        ' Minus one here means no non-digit followed the digit run, so the run extends to the end of
        ' the string.
        If lastNumberPosition = -1 Then
            lastNumberPosition = charCount - 1
        End If

        ' A run that outgrows its width just gets longer, since PadLeft never truncates: "99"
        ' becomes "100".
        numberLength = (lastNumberPosition - firstNumberPosition) + 1

        Dim lead As String = String.Empty
        Dim number As String = String.Empty
        Dim tail As String = String.Empty

        ' get the parts of the number
        If firstNumberPosition > 0 Then
            lead = _autoCitationNumber.Substring(0, firstNumberPosition)
        End If
        number = _autoCitationNumber.Substring(firstNumberPosition, numberLength)
        ' lastNumberPosition is at most charCount - 1 here, so this always runs; the tail is empty
        ' when the digits reach the end.
        If lastNumberPosition < charCount Then
            tail = _autoCitationNumber.Substring(lastNumberPosition + 1)
        End If

        Dim intNumber As Integer = 0
        ' A run that does not fit in Int32 fails to parse, leaves 0 and so becomes 1.
        Int32.TryParse(number, intNumber)
        intNumber = intNumber + 1
        _autoCitationNumber = lead & intNumber.ToString().PadLeft(numberLength, "0"c) & tail
    End Sub

#End Region

    ''' <summary>
    ''' The citation of the last selected data row, set by cg_AfterSelChange and cleared by
    ''' DeleteCitation.
    ''' </summary>
    Public ReadOnly Property CurrentCitation() As cCitation
        Get
            Return _citation
        End Get
    End Property


    Public Property Loading() As Boolean
        Get
            Return _loading
        End Get
        Set(ByVal Value As Boolean)
            _loading = Value
        End Set
    End Property

    ''' <summary>
    ''' True makes the grid editable but locks the citation number column, so only the magistrate
    ''' check can change. False locks that column and clears every row's magistrate check.
    ''' </summary>
    Public Sub SetMagVerifyEditablitity(ByVal state As Boolean)
        If state Then
            cg.AllowEditing = True
            cg.Cols(4).AllowEditing = False
            cg.Cols(2).AllowEditing = True
        Else
            cg.Cols(2).AllowEditing = False
            Dim i As Integer
            For i = 1 To cg.Rows.Count - 1
                cg.Rows(i)(2) = False
            Next
        End If
    End Sub

    Public Sub SetCitationEditability(ByVal state As Boolean)
        cg.Cols(4).AllowEditing = state
    End Sub

    ''' <summary>
    ''' Same as SetMagVerifyEditablitity, but for the officer check in column 3.
    ''' </summary>
    Public Sub SetOffVerifyEditablitity(ByVal state As Boolean)
        If state Then
            cg.AllowEditing = True
            cg.Cols(4).AllowEditing = False
            cg.Cols(3).AllowEditing = True

        Else
            cg.Cols(3).AllowEditing = False
            Dim i As Integer
            For i = 1 To cg.Rows.Count - 1
                cg.Rows(i)(3) = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True without looking at rows when the user's rights only allow bypassing the
    ''' magistrate swear-in. Otherwise every data row's column 2 must be True; an empty cell
    ''' converts to False, and a grid with no data rows passes.
    ''' </summary>
    Public Function AllMagRowsVerified() As Boolean
        If Not CSTGlobal.Globals Is Nothing AndAlso Not CSTGlobal.Globals.LoggedInParty Is Nothing AndAlso Not CSTGlobal.Globals.LoggedInParty.Rights Is Nothing AndAlso CSTGlobal.Globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInMagistrate") Then
            Return True
        End If
        Dim i As Integer
        For i = 1 To cg.Rows.Count - 1
            If Not CType(cg.Rows(i)(2), Boolean) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function AllOffRowsVerified() As Boolean
        If Not CSTGlobal.Globals Is Nothing AndAlso Not CSTGlobal.Globals.LoggedInParty Is Nothing AndAlso Not CSTGlobal.Globals.LoggedInParty.Rights Is Nothing AndAlso CSTGlobal.Globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInOfficer") Then
            Return True
        End If
        Dim i As Integer
        For i = 1 To cg.Rows.Count - 1
            If Not CType(cg.Rows(i)(3), Boolean) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Checks every data row, then locks the column so the checks cannot be undone by hand.
    ''' </summary>
    Public Sub SetMagAllRowsVerified()
        Dim i As Integer
        For i = 1 To cg.Rows.Count - 1
            cg.Rows(i)(2) = True
        Next
        cg.Cols(2).AllowEditing = False
    End Sub

    Public Sub SetOffAllRowsVerified()
        Dim i As Integer
        For i = 1 To cg.Rows.Count - 1
            cg.Rows(i)(3) = True
        Next
        cg.Cols(3).AllowEditing = False
    End Sub

    ''' <summary>
    ''' index is zero-based over citations, so index 0 maps to grid row 1 past the header. Nothing
    ''' happens while the grid is disposed or disposing.
    ''' </summary>
    Public Sub SetCitationNumber(ByVal number As String, ByVal index As Integer)
        If Not cg.IsDisposed AndAlso Not cg.Disposing Then
            Dim r As C1.Win.C1FlexGrid.Row = cg.Rows(index + 1)
            If Not r Is Nothing Then
                Dim citation As cCitation = r.UserData
                If Not citation Is Nothing Then
                    If ValidateCitationNumber Then
                        number = number.Replace("-", "")
                    End If
                    citation.CitationNumber = number
                    citation.Valid = (citation.CitationNumber <> String.Empty)
                    r.Item(4) = citation.CitationNumber
                    SetValidImage(r.Index, citation)
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' The user entered a new batch, or has loaded citations.
    ''' Remove the grid contents.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartNewBatch()
        _loading = True
        cg.Cols(6).Visible = False
        ' Keeps only the header row.
        cg.Rows.Count = 1
        cg.AllowEditing = True
        cg.Cols(4).AllowEditing = True
    End Sub

    ' do NOT add a citation to the grid directly, always use AddCitation
    Public Sub AddCitation(ByVal citation As cCitation)
        ' The row number is the count after the add, i.e. the new row's 1-based position. The
        ' initial flag reflects only Uploaded; no validation runs until the number is edited or
        ' set.
        _loading = True
        ' add a row to the citation grid.
        Dim r As C1.Win.C1FlexGrid.Row = cg.Rows.Add
        r.UserData = citation
        ' set the row number
        r.Item(0) = (cg.Rows.Count - 1)
        If citation.Uploaded Then
            cg.SetCellImage(r.Index, 1, My.Resources.Status_Flag_Green)
        Else
            cg.SetCellImage(r.Index, 1, My.Resources.arrows_progress)
        End If
        r.Item(4) = citation.CitationNumber
        r.Item(5) = citation.SkipReason
        r.Item(6) = citation.CaseNumber

        ' draw the row
        cg.Refresh()

        ' Raised once per added citation, so LoadCitations raises it once per row.
        RaiseEvent CitationCountChanged(Me, EventArgs.Empty)
        _loading = False
    End Sub

    Private _citation As cCitation

    ''' <summary>
    ''' Sorts by CitationNumber as strings before adding, then makes the whole grid read-only and
    ''' shows the case number column.
    ''' </summary>
    Public Sub LoadCitations(ByVal citations As List(Of cCitation))
        StartNewBatch()
        cg.Cols(6).Visible = True
        ' loop through the citations and add them to the grid
        For Each c As cCitation In (From t As cCitation In citations Order By t.CitationNumber).ToArray()
            AddCitation(c)
        Next
        cg.AllowEditing = False
        ' Select the first row if possible
        If cg.Rows.Count > 1 Then
            ' Leaves the cursor on column 2 of the first data row.
            cg.Row = 1
            cg.Col = 3
            cg.Col = 2
        End If
    End Sub

    ''' <summary>
    ''' Removes the top row of the selection; r1 must be past the header. The cursor moves to the
    ''' row above the removed one, clamped to the data rows: removing row 1 leaves the cursor on the
    ''' new row 1. The count event fires even when nothing was removed.
    ''' </summary>
    Public Sub DeleteCitation()
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        If cg.Selection.r1 > 0 Then
            r = cg.Rows(cg.Selection.r1)
            Dim removedIndex As Integer = r.Index
            cg.Rows.Remove(r)
            _citation = Nothing
            Call RenumberDocuments()
            If cg.Rows.Count > cg.Rows.Fixed Then
                cg.Row = Math.Min(Math.Max(removedIndex - 1, cg.Rows.Fixed), cg.Rows.Count - 1)
            End If
            cg.Col = 4
            r = Nothing
        End If
        RaiseEvent CitationCountChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Rewrites column 0 as 1..n so numbering has no gaps after a removal.
    ''' </summary>
    Private Sub RenumberDocuments()
        If cg.Rows.Count > 1 Then
            Dim i As Integer
            For i = 1 To cg.Rows.Count - 1
                cg.Rows(i).Item(0) = i.ToString(System.Globalization.CultureInfo.CurrentCulture)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Matches column 4 text case-insensitively and styles every matching row, not just the first.
    ''' Each data row's column 4 must be non-null for ToString.
    ''' </summary>
    Public Sub CitationExists(ByVal c As cCitation, ByVal exists As Boolean)
        For Each r As C1.Win.C1FlexGrid.Row In cg.Rows
            If r.Index > 0 Then
                If String.Compare(r.Item(4).ToString(), c.CitationNumber, StringComparison.OrdinalIgnoreCase) = 0 Then
                    If exists Then
                        cg.SetCellStyle(r.Index, 4, _existStyle)
                    Else
                        cg.SetCellStyle(r.Index, 4, _standardStyle)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Column 4 is locked whichever value is passed.
    ''' </summary>
    Public Sub BatchUploaded(ByVal enabled As Boolean)
        cg.Cols(4).AllowEditing = False
        _batchUploaded = enabled
    End Sub

    ''' <summary>
    ''' Only citation number edits react. The cell keeps the cleaned text as typed, while the
    ''' citation stores it upper-cased before validation.
    ''' </summary>
    Private Sub cg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles cg.AfterEdit
        Select Case e.Col
            Case 4
                ' get the value from the grid and clean it
                cg.Rows(e.Row).Item(e.Col) = CleanCitationNumber(CStrFromObj(cg.Rows(e.Row).Item(e.Col)))
                ' get the citation number and set it
                Dim citation As cCitation = cg.Rows(e.Row).UserData
                citation.CitationNumber = (CStrFromObj(cg.Rows(e.Row).Item(e.Col)).ToUpper)
                SetValidImage(e.Row, citation)
        End Select
    End Sub

    ''' <summary>
    ''' The setting is a regular expression tested against each character on its own; characters
    ''' that do not match are dropped. Matching happens before upper-casing, so the pattern must
    ''' admit lowercase letters for them to survive. An empty setting leaves the text unchanged.
    ''' </summary>
    Private Function CleanCitationNumber(ByVal citNum As String) As String
        Dim cleaned As String = String.Empty
        If CSTGlobal.Globals.Settings.CitationNumberAllowedCharacters.Trim.Length > 0 Then
            Dim r As New System.Text.RegularExpressions.Regex(CSTGlobal.Globals.Settings.CitationNumberAllowedCharacters.Trim)
            Dim i As Integer
            For i = 0 To citNum.Length - 1
                Dim m As System.Text.RegularExpressions.Match = r.Match(citNum.Substring(i, 1))
                If m.Success Then
                    cleaned &= citNum.Substring(i, 1)
                End If
            Next
        Else
            cleaned = citNum
        End If
        Return cleaned
    End Function

    ''' <summary>
    ''' Green only when the number is valid, not already stored (checked through Connectionstring)
    ''' and not repeated in the grid. Invalid numbers get a red flag with an empty skip reason;
    ''' valid duplicates get a red flag with a reason.
    ''' </summary>
    Private Sub SetValidImage(ByVal r As Integer, ByVal citation As cCitation)
        If ValidateCitationNumber Then
            citation.Valid = Business.bCitation.ValidateCitationNumber(citation.CitationNumber)
        Else
            citation.Valid = (citation.CitationNumber <> String.Empty)
        End If
        Dim flag As System.Drawing.Bitmap = My.Resources.Status_Flag_Red
        cg.Rows(r)("SkipReason") = String.Empty
        If citation.Valid Then
            If Not FENRIZA.Court.Business.cCitation.CheckForDuplicateCitationNumber(citation.CitationNumber, Connectionstring) AndAlso Not CheckCurrentDuplicateCitationNumber(citation.CitationNumber, Me.cg) Then
                flag = My.Resources.Status_Flag_Green
            Else
                cg.Rows(r)("SkipReason") = "Duplicate citation already exists"
            End If
        End If
        cg.SetCellImage(r, 1, flag)
        Return
    End Sub

    ''' <summary>
    ''' The number being checked sits in the grid itself and matches once, so only a second match
    ''' counts as a duplicate. Example: rows "A1", "A1 " and "B2" checked against "A1" match twice
    ''' after trimming and return True. The comparison is case-sensitive, unlike CitationExists.
    ''' </summary>
    Public Shared Function CheckCurrentDuplicateCitationNumber(ByVal number As String, ByVal cg As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean
        Dim found As Boolean = False
        Dim tmpCitation As cCitation = Nothing
        For Each r As C1.Win.C1FlexGrid.Row In cg.Rows
            If r.Index > 0 Then
                tmpCitation = TryCast(r.UserData, cCitation)
                If Not tmpCitation Is Nothing Then

                    Dim areEqual As Boolean = tmpCitation.CitationNumber.Trim = number.Trim()
                    If areEqual Then
                        If found Then Return True
                    End If
                    found = found OrElse areEqual
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Uses the top row of the new selection; header selections and selections made while loading
    ''' are ignored.
    ''' </summary>
    Private Sub cg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles cg.AfterSelChange
        If Not Loading Then
            If e.NewRange.r1 > 0 Then
                _citation = Me.cg.Rows(e.NewRange.r1).UserData
                If Not _citation Is Nothing Then
                    RaiseEvent ShowCitationImage(_citation, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

    Private Sub cg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cg.DoubleClick
        ' ShowCaseEvent is the event's backing delegate, so nothing is looked up when no handler
        ' is attached. The row must be a data row holding a cCitation with a non-empty case
        ' number.
        If Not ShowCaseEvent Is Nothing AndAlso cg.Row >= cg.Rows.Fixed AndAlso cg.Row < cg.Rows.Count Then
            If Not cg.Rows.Item(cg.Row).UserData Is Nothing AndAlso TypeOf (cg.Rows.Item(cg.Row).UserData) Is cCitation Then
                Dim cc As cCitation = DirectCast(cg.Rows.Item(cg.Row).UserData, cCitation)
                If Not String.IsNullOrEmpty(cc.CaseNumber) Then
                    RaiseEvent ShowCase(cc.CaseNumber)
                End If
            End If
        End If
    End Sub

End Class
