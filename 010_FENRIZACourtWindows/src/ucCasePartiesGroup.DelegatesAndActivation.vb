' Manages the case parties grid. It replaces the built-in lookup with a party search dialog when a
' judge or attorney cell is edited, and relays header column drags as a ColumnResized event with
' the new width. It also clears references and page caches when disposed. Activate and deactivate
' menu commands stamp or clear DeactivateDate on the current party and its attorneys, then redraw
' the grid. After either command, SetActivateDeactivate decides which of the two menu items is
' visible.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Drarivan.ImagXpressSdk
Imports FENRIZA.Court.Business

Partial Public Class ucCasePartiesGroup : Inherits FENRIZA.DradaNo.FENRIZAUserControl

    Public Delegate Sub CasePartySelectedEventHandler(sender As ucCasePartiesGroup, e As CasePartySelectedEventArgs)
    Public Delegate Sub ColumnResizedEventHandler(width As Integer, column As Integer)
    Public Delegate Sub PartyTypeChangedEventHandler(sender As Object, e As EventArgs)
    Public Delegate Sub ShowAddPartyDropDownEventHandler(sender As Object, e As EventArgs)
    Public Delegate Sub ShowPartiesTabEventHandler(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Column indexes of fg. The lookup editor writes to PartyName when editing a judge and to
    ''' Attorney otherwise.
    ''' </summary>
    Public Enum GridColumns
        PartyName = 0
        DOB = 1
        DOD = 2
        Gender = 3
        FamilyID = 4
        Attorney = 5
    End Enum

#Region "EDITOR EVENTS"
    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequested(sender As Object, e As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequested
        If CurrentCaseParty Is Nothing Then Return
    End Sub

    ''' <summary>
    ''' Cancels the editor's own lookup and opens frmSearchParty instead. Party types come from the
    ''' case type when it has any, else from the court type. A Tag of "JDG" selects the type with
    ''' SpecialUseCode 3, anything else the one with 4. If no type matches, the dialog gets an empty
    ''' type code.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequestedBeforeForm(sender As Object, e As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequestedBeforeForm
        e.ShowLookup = False
        Dim partyTypes As cCasePartyTypes = Nothing
        Dim partyTypeCode As String = String.Empty
        If CaseObject.CaseType IsNot Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count() > 0 Then
            partyTypes = CaseObject.CaseType.CasePartyTypes
        Else
            partyTypes = CaseObject.CourtType.CasePartyTypes
        End If
        Dim isJudge As Boolean = ttbCourtAttorneyAndJudgeEditor.Tag.ToString() = "JDG"
        If isJudge Then
            If partyTypes.Any(Function(x) x.SpecialUseCode = 3) Then
                partyTypeCode = partyTypes.FirstOrDefault(Function(x) x.SpecialUseCode = 3).CasePartyType
            End If
        Else
            If partyTypes.Any(Function(x) x.SpecialUseCode = 4) Then
                partyTypeCode = partyTypes.FirstOrDefault(Function(x) x.SpecialUseCode = 4).CasePartyType
            End If
        End If
        Using f As New frmSearchParty("", partyTypeCode)
            If isJudge Then
                f.Text = "Change Judge"
            Else
                f.Text = "Change Attorney"
            End If
            If f.ShowDialog() = DialogResult.OK Then
                Dim selectedParty As cCaseParty = CType(ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject, cCaseParty)
                ttbCourtAttorneyAndJudgeEditor.Value = f.Party.PartyID
                ' The cell first receives the raw PartyID so FinishEditing can commit it. The
                ' following block then overwrites the cell with a display name. For example,
                ' PartyID 42 for an attorney ends up showing Attorneys(42).DisplayName. IDs of
                ' zero or less leave the ID in the cell.
                fg.Rows(fg.Row)(If(isJudge, GridColumns.PartyName, GridColumns.Attorney)) = f.Party.PartyID
                fg.FinishEditing()
                If ttbCourtAttorneyAndJudgeEditor.Value IsNot Nothing AndAlso FENRIZALib.Conversion.CIntFromObj(ttbCourtAttorneyAndJudgeEditor.Value) > 0 Then
                    fg.Rows(fg.Row)(If(isJudge, GridColumns.PartyName, GridColumns.Attorney)) = If(isJudge, CourtGlobal.Globals.PartyJudges(FENRIZALib.Conversion.CIntFromObj(ttbCourtAttorneyAndJudgeEditor.Value)).DisplayName, CourtGlobal.Globals.Attorneys(FENRIZALib.Conversion.CIntFromObj(ttbCourtAttorneyAndJudgeEditor.Value)).DisplayName)
                End If
            End If
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' Setting this also turns grid editing off or on, so it must be set after fg exists.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return _readonly
        End Get
        Set(ByVal value As Boolean)
            _readonly = value
            fg.AllowEditing = Not value
        End Set
    End Property

    ''' <summary>
    ''' The new width is the fg column's width plus the mouse travel since BeforeResizeColumn stored
    ''' xstart. For example, a width of 100 with xstart 200 and xend 230 gives 130. Results below
    ''' zero are raised as 1, so listeners can resize the matching column in fg.
    ''' </summary>
    Private Sub fgHeader_AfterResizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgHeader.AfterResizeColumn
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgHeader.HitTest()
        xend = ht.X
        Dim w As Integer = fg.Cols(e.Col).Width + (xend - xstart)
        If w < 0 Then
            w = 1
        End If

        RaiseEvent ColumnResized(w, e.Col)
    End Sub

    Private Sub fgHeader_BeforeResizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgHeader.BeforeResizeColumn
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgHeader.HitTest()
        xstart = ht.X
    End Sub

    ''' <summary>
    ''' Disposes the editor and drops cached case, party and menu references. Each inner page
    ''' collection is emptied before the dictionary itself is cleared and released.
    ''' </summary>
    Private Sub ucCasePartiesGroup_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If ttbCourtAttorneyAndJudgeEditor IsNot Nothing Then
            ttbCourtAttorneyAndJudgeEditor.Dispose()
        End If
        ttbCourtAttorneyAndJudgeEditor = Nothing

        _case = Nothing
        _casePartyType = Nothing
        _caseParties = Nothing
        _LastContextMenuEventArgs = Nothing
        _currentCaseParty = Nothing
        If casePartiesPage IsNot Nothing AndAlso casePartiesPage.Count > 0 Then
            For i As Integer = 0 To casePartiesPage.Count - 1
                casePartiesPage(casePartiesPage.Keys.ElementAt(i)).Clear()
            Next
            casePartiesPage.Clear()
            casePartiesPage = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Hides the whole context menu when there is no party type, no current party, or a type that
    ''' is neither SpecialUseCode 16 nor allows deactivation. Otherwise Activate shows only for a
    ''' party whose DeactivateDate is later than Date.MinValue, and Deactivate shows in the opposite
    ''' case.
    ''' </summary>
    Private Sub SetActivateDeactivate()

        If CasePartyType Is Nothing OrElse (CasePartyType.SpecialUseCode <> 16 AndAlso CasePartyType.AllowDeactivate = False) OrElse CurrentCaseParty Is Nothing Then
            cmsPROB.Visible = False
        Else
            mnuActivate.Visible = CurrentCaseParty.DeactivateDate > Date.MinValue
            mnuDeactivate.Visible = Not mnuActivate.Visible
        End If
    End Sub

    Private Sub ActivateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuActivate.Click
        If CurrentCaseParty Is Nothing Then Return
        ' Only attorneys whose DeactivateDate equals the party's are reactivated. These are the
        ' ones Deactivate cascaded to, so attorneys deactivated at other times stay inactive.
        For Each par In CurrentCaseParty.Attorneys.OrderBy(Function(x) x.PartySequence)
            If par.DeactivateDate = CurrentCaseParty.DeactivateDate Then
                par.DeactivateDate = Date.MinValue
            End If
        Next
        CurrentCaseParty.DeactivateDate = Date.MinValue

        'turn off all other primary probationers
        Dim casparties As List(Of cCaseParty) = Me.CaseObject.CaseParties.Where(Function(x) x.CasePartyType = Me.CasePartyType.CasePartyType AndAlso _
                                                                            x.CasePartyID <> Me.CurrentCaseParty.CasePartyID AndAlso _
                                                                            x.DeactivateDate = Date.MinValue).ToList
        ' Every other active party of the same type is stamped with the database time, which
        ' leaves this party as the only active one of its type.
        casparties.ForEach(Sub(x) x.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime())

        RefreshPartiesNow()
        ' Rerunning the click handler re-selects the current row before the menu state is
        ' recomputed.
        fg_MouseClick(fg, Nothing)
        SetActivateDeactivate()

    End Sub

    Private Sub DeactivateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuDeactivate.Click
        If CurrentCaseParty Is Nothing Then Return

        ' The database time is used so the same stamp can be copied to attorneys below. Activate
        ' later relies on that exact match to restore them.
        CurrentCaseParty.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime()
        RefreshRow(CurrentCaseParty)
        For Each par In CurrentCaseParty.Attorneys.OrderBy(Function(x) x.PartySequence)
            If par.DeactivateDate = DateTime.MinValue Then
                par.DeactivateDate = CurrentCaseParty.DeactivateDate
            End If
        Next

        fg_MouseClick(fg, Nothing)
        SetActivateDeactivate()
    End Sub

End Class

''' <summary>
''' Carries the selected cCaseParty to CasePartySelectedEventHandler subscribers.
''' </summary>
Public Class CasePartySelectedEventArgs
    Private _CaseParty As cCaseParty
    Public Sub New(ByVal cp As cCaseParty)
        CaseParty = Nothing
        CaseParty = cp
    End Sub
    Public Property CaseParty() As cCaseParty
        Get
            Return _CaseParty
        End Get
        Set(ByVal value As cCaseParty)
            _CaseParty = value
        End Set
    End Property
End Class
