' Lets the user pick the document type and the party names that go on an e-record as plaintiffs or
' defendants. The public constructor fills two grids from the case's parties through SetupDisplay
' and AddRows. The OK handler reads the checked rows back into ID lists and typed-name lists,
' which the caller reads through the public properties once the dialog returns OK. In both grids,
' column 0 is the include flag, column 1 the name, column 2 the plaintiff role and column 3 the
' defendant role, so a row in either grid can be filed under either role.
Imports FENRIZA.Court.Business
Imports CourtGlobal

Public Class frmErecord

#Region " Class Level Variables "

    Private _case As cCase
    Private _documentType As String

    ''' <summary>
    ''' Names tied to a cPartyName row are held by PartyNameID; these lists are filled both while
    ''' loading and when OK is clicked.
    ''' </summary>
    Private _defendants As New List(Of Integer)
    Private _plaintiffs As New List(Of Integer)
    ''' <summary>
    ''' Names from rows whose UserData is not a cPartyName, i.e. rows the user typed in, kept as the
    ''' text of column 1.
    ''' </summary>
    Private _freetypeDefendants As New List(Of String)
    Private _freetypePlaintiffs As New List(Of String)
    ''' <summary>
    ''' True only while SetupDisplay runs, so the grid event handlers leave rows added by code
    ''' untouched.
    ''' </summary>
    Private _loading As Boolean

#End Region

#Region " Class Constructors "

    ''' <summary>
    ''' When False, rows whose party type allows e-record are added to the ID lists already while
    ''' loading.
    ''' </summary>
    Private _visible As Boolean
    ''' <summary>
    ''' Set when the presentation header format is FORECLOSURE in any letter case; it changes which
    ''' parties are loaded and how their rows are preset.
    ''' </summary>
    Private _fore As Boolean = False
    ''' <summary>
    ''' Private, so every instance goes through the public constructor and has its display set up.
    ''' </summary>
    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal pCase As cCase, ByVal documentType As String, ByVal visible As Boolean)
        Me.New()

        _case = pCase
        _documentType = documentType
        _visible = visible

        SetupDisplay()
    End Sub

#End Region

#Region " Class Public Properties "

    ''' <summary>
    ''' Returns the code picked in the lookup, which may differ from the value given to the
    ''' constructor.
    ''' </summary>
    Public ReadOnly Property DocumentType() As String
        Get
            Return luDocumentTypeCode.SelectedCode
        End Get
    End Property

    Public ReadOnly Property Plaintiffs() As List(Of Integer)
        Get
            Return _plaintiffs
        End Get
    End Property

    Public ReadOnly Property Defendants() As List(Of Integer)
        Get
            Return _defendants
        End Get
    End Property

    Public ReadOnly Property FreetypeDefendants() As List(Of String)
        Get
            Return _freetypeDefendants
        End Get
    End Property

    Public ReadOnly Property FreetypePlaintiffs() As List(Of String)
        Get
            Return _freetypePlaintiffs
        End Get
    End Property

#End Region

#Region " Class Private Properties "

    ''' <summary>
    ''' Sums the ID list and the typed list, e.g. 2 IDs plus 1 typed name gives 3; a null or empty
    ''' list adds nothing.
    ''' </summary>
    Private ReadOnly Property TotalPlaintiffCount() As Integer
        Get
            Dim total As Integer = 0
            If Not Plaintiffs Is Nothing AndAlso Plaintiffs.Count > 0 Then
                total += Plaintiffs.Count
            End If
            If Not FreetypePlaintiffs Is Nothing AndAlso FreetypePlaintiffs.Count > 0 Then
                total += FreetypePlaintiffs.Count
            End If

            Return total
        End Get
    End Property

    Private ReadOnly Property TotalDefendantCount() As Integer
        Get
            Dim total As Integer = 0
            If Not Defendants Is Nothing AndAlso Defendants.Count > 0 Then
                total += Defendants.Count
            End If
            If Not FreetypeDefendants Is Nothing AndAlso FreetypeDefendants.Count > 0 Then
                total += FreetypeDefendants.Count
            End If

            Return total
        End Get
    End Property

#End Region

#Region " Class Methods "

    ''' <summary>
    ''' Must run after the fields are set, since it reads _case, _visible and _documentType.
    ''' </summary>
    Private Sub SetupDisplay()
        _loading = True

        ' Leaves only header row 0, which is why every row scan skips index 0.
        fgPlaintiffs.Rows.Count = 1
        fgDefendants.Rows.Count = 1

        ' Switches the lookup to the "RecordDocumentType" group only when the
        ' "RecordDocumentTypes" lookups return no entries.
        If CourtGlobal.Globals.Lookups.GetLookups("RecordDocumentTypes", "", "").Count() = 0 Then
            luDocumentTypeCode.LookupGroup = "RecordDocumentType"
        End If

        ' _fore stays False when the case, its court type or the presentation is missing.
        If Not _case Is Nothing AndAlso Not _case.CourtType Is Nothing Then

            Dim pres As cCourtTypePresentation = _case.CourtType.Presentation(_case)

            If Not pres Is Nothing Then

                _fore = pres.General_HeaderFormat.ToUpper() = "FORECLOSURE"

            End If

        End If


        ' Only parties with a positive PartyID, a loaded Party and at least one name get rows;
        ' outside foreclosure they must also be a plaintiff or a defendant.
        For Each plaintiff As cCaseParty In _case.CaseParties
            If plaintiff.PartyID > 0 Then
                If Not plaintiff.Party Is Nothing Then
                    If plaintiff.Party.PartyNames.Count() > 0 Then
                        If Not _fore Then
                            If plaintiff.IsAPlaintiff OrElse plaintiff.IsADefendant Then
                                AddRows(plaintiff, _case)
                            End If
                        Else
                            AddRows(plaintiff, _case)
                        End If
                    End If
                End If
            End If
        Next

        luDocumentTypeCode.SelectedValue = _documentType

        _loading = False

    End Sub

    ''' <summary>
    ''' Adds one row per name of the party, in the grid matching its role, and presets the role and
    ''' include flags.
    ''' </summary>
    Private Sub AddRows(ByVal cp As cCaseParty, ByVal c As cCase)
        Dim partyname As cPartyName
        Dim row As C1.Win.C1FlexGrid.Row

        Dim casePartyType As cCasePartyType = Nothing
        ' Looks first for a party type defined for this case type; a CaseTypeID of 0 skips
        ' straight to the court-wide entry.
        If c.CaseTypeID > 0 Then
            casePartyType = (From cpt As cCasePartyType In Globals.CasePartyTypes Where cpt.CasePartyType = cp.CasePartyType AndAlso cpt.CaseTypeID = c.CaseTypeID).FirstOrDefault()
        End If

        If casePartyType Is Nothing Then
            ' Falls back to the court-level entry, marked by CaseTypeID 0, for the same party type
            ' code.
            casePartyType = (From cpt As cCasePartyType In Globals.CasePartyTypes Where cpt.CasePartyType = cp.CasePartyType AndAlso cpt.CourtTypeID = c.CourtTypeID AndAlso cpt.CaseTypeID = 0).FirstOrDefault()
        End If


        For Each partyname In cp.Party.PartyNames
            If Not _fore Then
                ' Outside foreclosure, a party with no matching party type gets no rows at all.
                If Not casePartyType Is Nothing Then
                    ' Plaintiff rows are always included and marked plaintiff, while defendant
                    ' rows are only included when e-record is allowed.
                    If cp.IsAPlaintiff() Then
                        row = fgPlaintiffs.Rows.Add
                        row.UserData = partyname
                        row(0) = True
                        row(1) = partyname.DisplayName
                        row(2) = True
                        If casePartyType.AllowERecord AndAlso Not _visible Then
                            _plaintiffs.Add(partyname.PartyNameID)
                        End If
                    ElseIf cp.IsADefendant Then
                        row = fgDefendants.Rows.Add
                        row.UserData = partyname
                        row(1) = partyname.DisplayName
                        If casePartyType.AllowERecord AndAlso Not _visible Then
                            row(0) = True
                            _defendants.Add(partyname.PartyNameID)
                        End If
                        row(3) = True

                    End If

                End If
            Else
                ' In foreclosure mode every non-defendant lands in the plaintiff grid, and a row
                ' with no party type is still shown, just not included.
                If cp.IsADefendant Then
                    row = fgDefendants.Rows.Add
                    row.UserData = partyname
                    row(1) = partyname.DisplayName
                    If Not casePartyType Is Nothing AndAlso casePartyType.AllowERecord AndAlso Not _visible Then
                        row(0) = True
                        _defendants.Add(partyname.PartyNameID)
                    End If
                    row(3) = True

                Else

                    row = fgPlaintiffs.Rows.Add
                    row.UserData = partyname
                    row(1) = partyname.DisplayName
                    If Not casePartyType Is Nothing AndAlso casePartyType.AllowERecord AndAlso Not _visible Then
                        row(0) = True
                        _plaintiffs.Add(partyname.PartyNameID)
                    End If
                    row(2) = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties all four lists, so a later OK click rebuilds them from the grids.
    ''' </summary>
    Private Sub ClearNameCollections()
        If Not _defendants Is Nothing AndAlso _defendants.Count > 0 Then
            _defendants.Clear()
        End If
        If Not _plaintiffs Is Nothing AndAlso _plaintiffs.Count > 0 Then
            _plaintiffs.Clear()
        End If
        If Not _freetypeDefendants Is Nothing AndAlso _freetypeDefendants.Count > 0 Then
            _freetypeDefendants.Clear()
        End If
        If Not _freetypePlaintiffs Is Nothing AndAlso _freetypePlaintiffs.Count > 0 Then
            _freetypePlaintiffs.Clear()
        End If
    End Sub

#End Region

#Region " Class Event Handlers "

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Stops before reading any grid, so the lists are not touched.
        If luDocumentTypeCode.SelectedCode.Length = 0 Then
            MessageBox.Show("Document Type must be selected.", "Invalid Document Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'get all the selected plaintiffs
        For Each row As C1.Win.C1FlexGrid.Row In fgPlaintiffs.Rows
            ' A row counts when it is included, has a non-blank name and has the plaintiff role in
            ' column 2.
            If row.Index > 0 AndAlso Convert.ToBoolean(row(0)) AndAlso Not row(1) Is Nothing AndAlso row(1).ToString.Trim.Length > 0 AndAlso Convert.ToBoolean(row(2)) Then
                Dim partyName As cPartyName = TryCast(row.UserData, cPartyName)
                If Not partyName Is Nothing Then
                    _plaintiffs.Add(partyName.PartyNameID)
                Else
                    _freetypePlaintiffs.Add(row(1).ToString())
                End If
            End If
        Next

        ' Rows in the defendant grid marked with the plaintiff role are also gathered as
        ' plaintiffs.
        For Each row As C1.Win.C1FlexGrid.Row In fgDefendants.Rows
            If row.Index > 0 AndAlso Convert.ToBoolean(row(0)) AndAlso Not row(1) Is Nothing AndAlso row(1).ToString.Trim.Length > 0 AndAlso Convert.ToBoolean(row(2)) Then
                Dim partyName As cPartyName = TryCast(row.UserData, cPartyName)
                If Not partyName Is Nothing Then
                    _plaintiffs.Add(partyName.PartyNameID)
                Else
                    _freetypePlaintiffs.Add(row(1).ToString())
                End If
            End If
        Next

        'get all the selected defendants
        For Each row As C1.Win.C1FlexGrid.Row In fgDefendants.Rows
            ' Defendants are gathered by column 3 from both grids, mirroring the plaintiff scans
            ' above.
            If row.Index > 0 AndAlso Convert.ToBoolean(row(0)) AndAlso Not row(1) Is Nothing AndAlso row(1).ToString.Trim.Length > 0 AndAlso Convert.ToBoolean(row(3)) Then
                Dim partyName As cPartyName = TryCast(row.UserData, cPartyName)
                If Not partyName Is Nothing Then
                    _defendants.Add(partyName.PartyNameID)
                Else
                    _freetypeDefendants.Add(row(1).ToString())
                End If
            End If
        Next

        For Each row As C1.Win.C1FlexGrid.Row In fgPlaintiffs.Rows
            If row.Index > 0 AndAlso Convert.ToBoolean(row(0)) AndAlso Not row(1) Is Nothing AndAlso row(1).ToString.Trim.Length > 0 AndAlso Convert.ToBoolean(row(3)) Then
                Dim partyName As cPartyName = TryCast(row.UserData, cPartyName)
                If Not partyName Is Nothing Then
                    _defendants.Add(partyName.PartyNameID)
                Else
                    _freetypeDefendants.Add(row(1).ToString())
                End If
            End If
        Next

        ' With no court type, no count check is made and any selection is accepted.
        If Not _case.CourtType Is Nothing Then
            ' Single-party courts need one name on either side, e.g. 1 plaintiff and 0 defendants
            ' passes; other courts need at least one on each side.
            If _case.CourtType.eRecordAllowSingleParty Then
                If Me.TotalPlaintiffCount + Me.TotalDefendantCount = 0 Then
                    MessageBox.Show("There must be at least 1 name for plaintiff(s) or defendants(s)", "Missing names", MessageBoxButtons.OK)
                    ' Clearing here keeps a second OK click from adding the same names on top of
                    ' those just gathered.
                    ClearNameCollections()
                    Exit Sub
                End If
            Else
                If (Me.TotalPlaintiffCount = 0) Or (Me.TotalDefendantCount = 0) Then
                    MessageBox.Show("There must be at least 1 name for plaintiff(s) and at least 1 for defendants(s)", "Missing names", MessageBoxButtons.OK)
                    ClearNameCollections()
                    Exit Sub
                End If
            End If

        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A row the user adds after loading starts out included.
    ''' </summary>
    Private Sub fgPlaintiffs_BeforeAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPlaintiffs.BeforeAddRow
        If Not _loading Then
            fgPlaintiffs.Rows(e.Row)(0) = True
        End If
    End Sub

    Private Sub fgDefendants_BeforeAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDefendants.BeforeAddRow
        If Not _loading Then
            fgDefendants.Rows(e.Row)(0) = True
        End If
    End Sub

    ''' <summary>
    ''' Editing the name uppercases and trims it and makes the row a plaintiff; checking one role
    ''' clears the other, so a row holds at most one role, and a row with neither role is skipped on
    ''' OK.
    ''' </summary>
    Private Sub fgPlaintiffs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPlaintiffs.AfterEdit
        If Not _loading Then
            Select Case e.Col
                Case 1
                    fgPlaintiffs.Rows(e.Row)(1) = fgPlaintiffs.Rows(e.Row)(1).ToString.ToUpper.Trim
                    fgPlaintiffs.Rows(e.Row)(2) = True
                    fgPlaintiffs.Rows(e.Row)(3) = False
                Case 2
                    If Convert.ToBoolean(fgPlaintiffs.Rows(e.Row)(e.Col)) Then
                        fgPlaintiffs.Rows(e.Row)(3) = False
                    End If
                Case 3
                    If Convert.ToBoolean(fgPlaintiffs.Rows(e.Row)(e.Col)) Then
                        fgPlaintiffs.Rows(e.Row)(2) = False
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the plaintiff grid, except that a name edit makes the row a defendant.
    ''' </summary>
    Private Sub fgDefendants_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDefendants.AfterEdit
        If Not _loading Then
            Select Case e.Col
                Case 1
                    fgDefendants.Rows(e.Row)(1) = fgDefendants.Rows(e.Row)(1).ToString.ToUpper.Trim
                    fgDefendants.Rows(e.Row)(3) = True
                    fgDefendants.Rows(e.Row)(2) = False
                Case 2
                    If Convert.ToBoolean(fgDefendants.Rows(e.Row)(e.Col)) Then
                        fgDefendants.Rows(e.Row)(3) = False
                    End If
                Case 3
                    If Convert.ToBoolean(fgDefendants.Rows(e.Row)(e.Col)) Then
                        fgDefendants.Rows(e.Row)(2) = False
                    End If
            End Select
        End If
    End Sub

#End Region

End Class
