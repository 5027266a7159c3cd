' A user control wrapping a C1FlexGrid named cg that lists citations one per row, keeping each
' cCitation object in its row's UserData. LoadCitations clears the grid through StartNewBatch,
' then adds each citation through AddCitation. AddCitation fills the cells, styles skipped rows
' and calls SetValidImage, which checks the number's format and looks for duplicates in the
' database (via ConnectionString) and in the grid. Columns 2 and 3 hold magistrate and officer
' verification checkboxes, shown according to the logged-in party's bypass rights. The _loading
' flag stops selection changes from updating CurrentCitation while rows are being added.
Imports C1.Win.C1FlexGrid
Imports CitationScanTransmitter.Core.cCitation
Imports FENRIZA.Court
Imports CitationScanTransmitterInternal.Business
Imports CitationScanTransmitter.Core

Public Class ECitationGrid

#Region "Private Members"
    ''' <summary>
    ''' Red bold style used for whole skipped rows, the age cell of under-age citations, and
    ''' citation numbers that CitationExists flags.
    ''' </summary>
    Private _existStyle As C1.Win.C1FlexGrid.CellStyle
    Private _standardStyle As CellStyle
    ''' <summary>
    ''' Set True by StartNewBatch and AddCitation and cleared only at the end of AddCitation. While
    ''' True, cg_AfterSelChange leaves _citation unchanged.
    ''' </summary>
    Private _loading As Boolean
    Private _ConnectionString As String = String.Empty
    ''' <summary>
    ''' When False, SetValidImage treats every citation number as valid and only checks for
    ''' duplicates.
    ''' </summary>
    Private _ValidateCitationNumber As Boolean = True
    ''' <summary>
    ''' Changed only by cg_AfterSelChange, so it holds the last data row selected while not loading.
    ''' </summary>
    Private _citation As CitationScanTransmitter.Core.cCitation
#End Region

#Region "Public Members"
    Public Sub New()
        InitializeComponent()
        ' Named styles are created once per control and reused by every row that AddCitation and
        ' DeleteCitation style.
        _existStyle = cg.Styles.Add("exists")
        _existStyle.ForeColor = Color.Red
        _existStyle.Font = New Font(cg.Font, FontStyle.Bold)
        _standardStyle = cg.Styles.Add("standard")
        _standardStyle.ForeColor = Color.Black
        _standardStyle.Font = New Font(cg.Font, FontStyle.Regular)

        ' Each link of the globals chain is checked for Nothing. If any link is missing, columns 2
        ' and 3 keep their designer visibility. StartNewBatch repeats this same rule.
        If Not fenriza.cst.core.CSTGlobal.globals Is Nothing AndAlso _
            Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty Is Nothing AndAlso _
            Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights Is Nothing Then

            'see if the user has rights to overide the verify checkboxes
            cg.Cols(2).Visible = Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInMagistrate")
            cg.Cols(3).Visible = Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInOfficer")
        End If

    End Sub

    ''' <summary>
    ''' Raised once per AddCitation call, so loading n citations raises it n times.
    ''' </summary>
    Friend Event CitationCountChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend Event ShowCitationImage(ByVal sender As cCitation, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised by a double-click on a data row whose citation has a non-empty CaseNumber.
    ''' </summary>
    Public Event ShowCase(ByVal caseNumber As String)
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Property ValidateCitationNumber() As Boolean
        Get
            Return _ValidateCitationNumber
        End Get
        Set(ByVal value As Boolean)
            _ValidateCitationNumber = value
        End Set
    End Property
    Public ReadOnly Property CurrentCitation() As cCitation
        Get
            Return _citation
        End Get
    End Property

    Public Property Loading() As Boolean
        Get
            Return _loading
        End Get
        Set(ByVal value As Boolean)
            _loading = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the mag verify checkboxes editable or not editable
    ''' Uncheck everything if not editable
    ''' </summary>
    ''' <param name="state"></param>
    ''' <remarks></remarks>
    Public Sub SetMagVerifyEditablitity(ByVal state As Boolean)
        ' Disabling also clears the checkbox in every data row from row 1 down, so previously
        ' ticked rows must be verified again.
        If state Then
            cg.Cols(2).AllowEditing = True
        Else
            cg.Cols(2).AllowEditing = False
            For indx As Integer = 1 To cg.Rows.Count - 1
                cg.Rows(indx)(2) = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same rule as SetMagVerifyEditablitity, applied to the officer column 3.
    ''' </summary>
    Public Sub SetOffVerifyEditablitity(ByVal state As Boolean)
        If state Then
            cg.Cols(3).AllowEditing = True
        Else
            cg.Cols(3).AllowEditing = False
            For indx As Integer = 1 To cg.Rows.Count - 1
                cg.Rows(indx)(3) = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True early when the "BypassSwearInMagistrate" rights check passes. Otherwise every
    ''' data row must hold True in column 2. An unset cell is Nothing, which CBool turns into False,
    ''' so it counts as unverified. An empty grid returns True.
    ''' </summary>
    Public Function AllMagRowsVerified() As Boolean
        'see if this user even has to verify
        If Not fenriza.cst.core.CSTGlobal.globals Is Nothing AndAlso _
               Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty Is Nothing AndAlso _
               Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights Is Nothing Then

            If fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInMagistrate") Then
                Return True
            End If
        End If

        'let us verify that every row is verified
        For indx As Integer = 1 To cg.Rows.Count - 1
            If CBool(cg.Rows(indx)(2)) = False Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same logic as AllMagRowsVerified, using the "BypassSwearInOfficer" check and column 3.
    ''' </summary>
    Public Function AllOffRowsVerified() As Boolean
        'see if this user even has to verify
        If Not fenriza.cst.core.CSTGlobal.globals Is Nothing AndAlso _
               Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty Is Nothing AndAlso _
               Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights Is Nothing Then

            If fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInOfficer") Then
                Return True
            End If
        End If

        'let us verify that every row is verified

        For indx As Integer = 1 To cg.Rows.Count - 1
            If CBool(cg.Rows(indx)(3)) = False Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Ticks every row and then locks the column so the ticks can't be undone by hand.
    ''' </summary>
    Public Sub SetMagAllRowsVerified()
        For indx As Integer = 1 To cg.Rows.Count - 1
            cg.Rows(indx)(2) = True
        Next
        cg.Cols(2).AllowEditing = False
    End Sub

    Public Sub SetOffAllRowsVerified()
        For indx As Integer = 1 To cg.Rows.Count - 1
            cg.Rows(indx)(3) = True
        Next
        cg.Cols(3).AllowEditing = False
    End Sub

    ''' <summary>
    ''' index is zero-based over data rows, so index 0 maps to grid row 1, just below the header
    ''' row.
    ''' </summary>
    Public Sub SetCitationNumber(ByVal number As String, ByVal index As Integer)
        Dim row As C1.Win.C1FlexGrid.Row = cg.Rows(index + 1)

        If Not row Is Nothing Then
            Dim c As cCitation
            c = CType(row.UserData, cCitation)
            If Not c Is Nothing Then
                c.CitationNumber = number
                c.Valid = Not c.CitationNumber = String.Empty
                row.Item(4) = c.CitationNumber
                ' SetValidImage recomputes Valid and the flag image from the new number and resets
                ' the SkipReason cell.
                SetValidImage(row.Index, c)
            End If
        End If
    End Sub

    Public Sub StartNewBatch()
        _loading = True
        ' Setting the count to 1 drops every data row and keeps only the header row. This leaves
        ' _loading True until the next AddCitation completes.
        cg.Rows.Count = 1
        If Not fenriza.cst.core.CSTGlobal.globals Is Nothing AndAlso _
        Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty Is Nothing AndAlso _
        Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights Is Nothing Then

            'see if the user has rights to overide the verify checkboxes
            cg.Cols(2).Visible = Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInMagistrate")
            cg.Cols(3).Visible = Not fenriza.cst.core.CSTGlobal.globals.LoggedInParty.Rights.OnlyCanAccess("BypassSwearInOfficer")
        End If

    End Sub

    Public Sub AddCitation(ByVal citation As cCitation)
        _loading = True

        Dim r As Row
        r = cg.Rows.Add

        r.UserData = citation

        'now fill it in
        r.Item(0) = cg.Rows.Count - 1
        If citation.ECitationSkip Then
            ' The " (skip)" suffix is display only. SetValidImage validates
            ' citation.CitationNumber, not this cell text.
            r.Item(4) = citation.CitationNumber + " (skip)"
        Else
            r.Item(4) = citation.CitationNumber
        End If
        SetValidImage(r.Index, citation)
        r.Item(5) = citation.Officer
        r.Item(6) = citation.Defendant
        r.Item(7) = citation.DOB
        r.Item(8) = citation.Age
        r.Item(9) = citation.Statute
        r.Item(10) = citation.Charge
        r.Item(11) = citation.ViolationDate
        r.Item(12) = citation.CompanionCitation
        r.Item(13) = citation.Crash
        r.Item(14) = citation.Jurisdiction
        r.Item(15) = citation.ViolationLocation
        r.Item(16) = citation.SkipReason
        r.Item(17) = citation.CaseNumber

        Dim colIdx As Integer
        ' Columns 0 to 17 are restyled so that a skipped row is entirely red and bold, and a
        ' normal row starts from the standard style.
        For colIdx = 0 To 17
            If citation.ECitationSkip Then
                cg.SetCellStyle(r.Index, colIdx, _existStyle)
            Else
                cg.SetCellStyle(r.Index, colIdx, _standardStyle)
            End If
        Next

        If Not citation.ECitationSkip Then
            ' For non-skipped rows only, the age column 8 is highlighted when the citation is
            ' under the statute age.
            If citation.UnderStatuteAge Then
                cg.SetCellStyle(r.Index, 8, _existStyle)
            End If

            ' This image replaces the one SetValidImage put in column 1, so after AddCitation the
            ' flag reflects ECitationSkip alone.
            cg.SetCellImage(r.Index, 1, My.Resources.Status_Flag_Green)
        Else
            cg.SetCellImage(r.Index, 1, My.Resources.Status_Flag_Red)
        End If

        cg.Refresh()

        RaiseEvent CitationCountChanged(Me, EventArgs.Empty)
        _loading = False
    End Sub

    Public Sub LoadCitations(ByVal citations As List(Of cCitation))
        StartNewBatch()

        ' Rows appear in CitationNumber order, and the row numbers in column 0 follow that order,
        ' not the order of the input list.
        For Each c As cCitation In citations.OrderBy(Function(t) t.CitationNumber).ToArray()
            AddCitation(c)
        Next

        ' With at least one row, the cursor is placed on row 1. AddCitation has already cleared
        ' _loading, so cg_AfterSelChange does not ignore this selection.
        If cg.Rows.Count > 1 Then
            cg.Row = 1
            cg.Col = 4
            cg.Col = 3
        End If
    End Sub

    ''' <summary>
    ''' Does not remove the row. It re-renders the current row's styles, flag, number and skip
    ''' reason from its cCitation, following the same skip and under-age rules as AddCitation.
    ''' </summary>
    Public Sub DeleteCitation()
        Dim r As Row
        r = cg.Rows(cg.Row)

        If Not r Is Nothing Then
            Dim c As cCitation
            c = CType(r.UserData, cCitation)

            Dim colIdx As Integer
            For colIdx = 0 To 17
                If c.ECitationSkip Then
                    cg.SetCellStyle(r.Index, colIdx, _existStyle)
                Else
                    cg.SetCellStyle(r.Index, colIdx, _standardStyle)
                End If
            Next

            If Not c.ECitationSkip Then
                If c.UnderStatuteAge Then
                    cg.SetCellStyle(r.Index, 8, _existStyle)
                Else
                    cg.SetCellStyle(r.Index, 8, _standardStyle)
                End If

                cg.SetCellImage(r.Index, 1, My.Resources.Status_Flag_Green)
                cg.Rows(cg.Row).Item(4) = c.CitationNumber
                r.Item(16) = c.SkipReason
            Else
                cg.SetCellImage(r.Index, 1, My.Resources.Status_Flag_Red)
                cg.Rows(cg.Row).Item(4) = c.CitationNumber + " (skip)"
                r.Item(16) = c.SkipReason
            End If
        End If

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Writes 1 to n into column 0 as strings formatted with the current culture, whereas
    ''' AddCitation stores an integer there.
    ''' </summary>
    Private Sub RenumberDocuments()
        'any delete, need to update the entire grid

        'renumber the rows first
        If cg.Rows.Count > 1 Then
            Dim indx As Integer = 1
            Dim row As C1.Win.C1FlexGrid.Row
            For indx = 1 To cg.Rows.Count - 1
                row = cg.Rows(indx)
                row.Item(0) = indx.ToString(Globalization.CultureInfo.CurrentCulture)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Matches on the column 4 text without regard to case. Skipped rows carry the " (skip)"
    ''' suffix, so they never match a plain citation number.
    ''' </summary>
    Public Sub CitationExists(ByVal c As cCitation, ByVal exists As Boolean)
        Dim r As C1.Win.C1FlexGrid.Row
        For Each r In cg.Rows
            If r.Index > 0 Then
                If String.Compare(r.Item(4).ToString, c.CitationNumber, StringComparison.OrdinalIgnoreCase) = 0 Then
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
    ''' The flag starts red and turns green only if the number is valid and neither the database nor
    ''' the grid already holds it. A duplicate also writes its reason into the SkipReason cell. An
    ''' invalid number stays red with an empty reason.
    ''' </summary>
    Private Sub SetValidImage(ByVal r As Integer, ByVal citation As CitationScanTransmitter.Core.cCitation)
        Dim valid As Bitmap = My.Resources.Status_Flag_Red

        If Me.ValidateCitationNumber Then
            citation.Valid = bCitation.ValidateCitationNumber(citation.CitationNumber)
        Else
            citation.Valid = True
        End If

        cg.Rows(r).Item("SkipReason") = String.Empty
        If citation.Valid Then
            If Not FENRIZA.Court.Business.cCitation.CheckForDuplicateCitationNumber(citation.CitationNumber, Me.ConnectionString) AndAlso _
                  Not CitationGrid.CheckCurrentDuplicateCitationNumber(citation.CitationNumber, cg) Then

                valid = My.Resources.Status_Flag_Green
            Else
                cg.Rows(r).Item("SkipReason") = "Duplicate citation already exists"
            End If
        End If

        cg.SetCellImage(r, 1, valid)

    End Sub

#End Region

#Region "Grid Events"
    Private Sub cg_AfterSelChange(ByVal sender As Object, ByVal e As RangeEventArgs) Handles cg.AfterSelChange
        If Not _loading Then
            ' A selection starting on the header row (r1 = 0) leaves _citation unchanged.
            If e.NewRange.r1 > 0 Then
                _citation = CType(cg.Rows(e.NewRange.r1).UserData, CitationScanTransmitter.Core.cCitation)
            End If
        End If
    End Sub

    Private Sub cg_DoubleClick(sender As Object, e As EventArgs) Handles cg.DoubleClick
        ' ShowCaseEvent is the delegate VB generates behind ShowCase. It is Nothing when no
        ' handler is attached, so the work below is skipped.
        If ShowCaseEvent Is Nothing Then
            Exit Sub
        End If

        ' Guards against the header row, an out-of-range row and UserData that is missing or not a
        ' cCitation before casting.
        If cg.Row >= cg.Rows.Fixed AndAlso cg.Row < cg.Rows.Count AndAlso Not cg.Rows(cg.Row).UserData Is Nothing AndAlso _
            TypeOf (cg.Rows(cg.Row).UserData) Is cCitation Then
            Dim citation As cCitation = CType(cg.Rows(cg.Row).UserData, cCitation)

            If Not String.IsNullOrEmpty(citation.CaseNumber) Then
                RaiseEvent ShowCase(citation.CaseNumber)
            End If
        End If
    End Sub

#End Region

End Class
