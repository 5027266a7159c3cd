' Shows a case's charges in a grid where the user ticks rows and edits court details for all
' ticked charges at once through an embedded judgement panel. The grid is rebuilt from the charge
' collection sorted by count. Each row carries its charge as UserData, and column 1 holds the
' tick. Each change of ticks runs UpdateSelections, which first writes the panel's values back
' into the previously ticked charges, then rebuilds the list and shows either the single ticked
' charge or a temporary charge holding only the values all ticked charges share. Toolbar commands
' apply a plea, tick or untick everything, or mark a case event as continued.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo

Public Class ucInCourt
    Inherits FENRIZABaseCollectionUC

    ''' <summary>
    ''' Charge shown in the detail panel: a real charge when one row is ticked, otherwise a
    ''' temporary merged charge or a blank one.
    ''' </summary>
    Private WithEvents _selectedCharge As cCaseCharge
    ''' <summary>
    ''' True while rows are rebuilt, so the selection and property-change handlers do nothing during
    ''' binding.
    ''' </summary>
    Private _loading As Boolean
    Private _PreventRebind As Boolean
    Private WithEvents _ucInCourtJudgement As ucInCourtJudgement
    ''' <summary>
    ''' Charges whose tick in column 1 is set; UpdateSelections rebuilds this list.
    ''' </summary>
    Private _selectedCharges As New List(Of cCaseCharge)
    ''' <summary>
    ''' Only the keys matter: they name the charge fields that are merged across a multi-selection
    ''' and copied back to it, and the "False" values are never read in this class.
    ''' </summary>
    Private _properties As New Specialized.NameValueCollection
    ''' <summary>
    ''' One-pixel image used to clear the sentencing mark in column 3, shared by all instances.
    ''' </summary>
    Private Shared ReadOnly _blankImage As New Bitmap(1, 1)

    Public Sub New(ByVal caseCharges As cCaseCharges)
        MyBase.New(caseCharges.ToIPTGBaseCollection())

        InitializeComponent()
        ' Double buffering and a full repaint on resize reduce flicker when the grid and panel
        ' redraw.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        Me.fgCharges.Styles.Fixed.BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.Tile
        Me.fgCharges.Styles.Fixed.BackgroundImage = My.Resources.Resources.gridheader_sliver

        With _properties
            .Add("ProsecutorChargeStatus", "False")
            .Add("ProsecutorStatuteID", "False")
            .Add("ProsecutorFileDate", "False")
            .Add("ProsecutorFinalAction", "False")
            .Add("CourtChargeStatus", "False")
            .Add("CourtStatuteID", "False")
            .Add("CourtFinalPlea", "False")
            .Add("CourtDecisionDate", "False")
            .Add("CourtActionTaken", "False")
            .Add("SentenceImposedDate", "False")
            .Add("SentenceEffectiveDate", "False")
        End With

        BindData()
    End Sub

    Public Property Charges As cCaseCharges
        Get
            Return CType(Me.ClassObject, cCaseCharges)
        End Get
        Set(ByVal value As cCaseCharges)
            ' Replacing the collection rebuilds the grid from scratch.
            Me.ClassObject = value
            BindData()
        End Set
    End Property

    Public Property CurrentCharge As cCaseCharge
        Get
            Return Me._selectedCharge
        End Get
        Set(ByVal value As cCaseCharge)
            ' The control's Save runs before the current charge is replaced.
            If Me.CurrentCharge IsNot Nothing Then
                Me.Save()
            End If
            Me._selectedCharge = value
            ' Removing before adding keeps a single ChargeChanged subscription when the same
            ' charge is assigned again.
            RemoveHandler Me._selectedCharge.PropertyChanged, AddressOf ChargeChanged
            AddHandler Me._selectedCharge.PropertyChanged, AddressOf ChargeChanged
            ' The judgement panel is created once and then reused, and ShowDetails hands it each
            ' new charge.
            If Me._ucInCourtJudgement Is Nothing Then
                Me._ucInCourtJudgement = New ucInCourtJudgement(Me._selectedCharge)
                Me._ucInCourtJudgement.Dock = DockStyle.Fill
                Me.pnlDetail.Controls.Add(Me._ucInCourtJudgement)
            End If
            ShowDetails()
        End Set
    End Property

    Public ReadOnly Property Details As ucInCourtJudgement
        Get
            ' Same lazy creation as in the CurrentCharge setter, so whichever runs first adds the
            ' panel and the other reuses it.
            If Me._ucInCourtJudgement Is Nothing Then
                Me._ucInCourtJudgement = New ucInCourtJudgement(Me._selectedCharge)
                Me._ucInCourtJudgement.Dock = DockStyle.Fill
                Me.pnlDetail.Controls.Add(Me._ucInCourtJudgement)
            End If
            Return Me._ucInCourtJudgement
        End Get
    End Property

    Private Sub ShowDetails()
        Me.Details.CaseCharge = Me.CurrentCharge
    End Sub
    Private Sub BindData()
        If Me._PreventRebind Then Exit Sub
        Me._loading = True
        ' Setting the count to 1 drops every data row and keeps only the fixed header row 0, so
        ' data rows always start at index 1.
        fgCharges.Rows.Count = 1
        Me.Charges.Sort("ChargeCount")
        For Each charge As cCaseCharge In Me.Charges
            Me.AddChargeRow(charge)
        Next
        Me._loading = False
    End Sub
    ''' <summary>
    ''' Same rebuild, then selects column 1 of row iRow and makes that row's charge current; iRow
    ''' must be a data row index from 1 to Charges.Count.
    ''' </summary>
    Private Sub BindData(ByVal iRow As Integer)
        If Me._PreventRebind Then Exit Sub
        Me._loading = True
        fgCharges.Rows.Count = 1
        Me.Charges.Sort("ChargeCount")
        For Each charge As cCaseCharge In Me.Charges
            Me.AddChargeRow(charge)
        Next
        Me._loading = False

        If Me.Charges.Count > 0 Then
            fgCharges.Select(iRow, 1)
            Me.CurrentCharge = CType(fgCharges.Rows(iRow).UserData, cCaseCharge)
        End If
    End Sub


    Private Sub AddChargeRow(ByVal charge As cCaseCharge)
        Dim gridRow As Row
        gridRow = Me.fgCharges.Rows.Add

        gridRow.UserData = charge
        Me.RefreshRow(gridRow.Index)
    End Sub

    Private Sub RefreshRow(ByVal piRow As Integer)
        Dim cc As cCaseCharge = Nothing
        Dim gridRow As Row = Me.fgCharges.Rows(piRow)

        ' A row without a charge gets a new one from the collection, so every refreshed row
        ' carries a charge afterwards.
        If gridRow.UserData Is Nothing Then
            cc = Me.Charges.CreateNew
            gridRow.UserData = cc
        Else
            cc = CType(gridRow.UserData, cCaseCharge)
        End If

        With cc
            ' Column 2 shows the plea description from the lookups, or is blank when the trimmed
            ' code is empty.
            gridRow.Item(2) = IIf(.CourtFinalPlea.Trim.Length = 0, "", CourtGlobal.Globals.Lookups.GetDescriptionForCode(.CourtFinalPlea.ToString, "CourtFinalPlea"))
            If cc.HasSentencing Then
                Me.fgCharges.SetCellImage(piRow, 3, My.Resources.Resources.Check_16)
            Else
                Me.fgCharges.SetCellImage(piRow, 3, _blankImage)
            End If
            gridRow.Item(4) = .ChargeCount.ToString
            gridRow.Item(5) = .ChargePhase
            ' Column 6 shows the status for the charge's current phase: "I" shows
            ' InitialChargeStatus, "P" shows ProsecutorChargeStatus, "C" shows CourtChargeStatus,
            ' and any other phase leaves it blank.
            Select Case .ChargePhase
                Case "I"
                    gridRow.Item(6) = .InitialChargeStatus
                Case "P"
                    gridRow.Item(6) = .ProsecutorChargeStatus
                Case "C"
                    gridRow.Item(6) = .CourtChargeStatus
                Case Else
                    gridRow.Item(6) = ""
            End Select
            ' Columns 7 to 10 come from the current phase's statute and are cleared when there is
            ' none.
            If .CurrentPhaseStatute IsNot Nothing Then
                gridRow.Item(7) = .CurrentPhaseStatute.StatuteNumber
                gridRow.Item(8) = .CurrentPhaseStatute.ChargeDegree
                gridRow.Item(9) = .CurrentPhaseStatute.ChargeLevel
                gridRow.Item(10) = .CurrentPhaseStatute.StatuteShortDescription
            Else
                gridRow.Item(7) = ""
                gridRow.Item(8) = ""
                gridRow.Item(9) = ""
                gridRow.Item(10) = ""
            End If
        End With

    End Sub

    ''' <summary>
    ''' Each panel change is written straight into every ticked charge. All data rows are then
    ''' refreshed, since any of them may show the changed field.
    ''' </summary>
    Private Sub InCourtJudgement_ValueChanged(ByVal propertyName As String, ByVal value As Object) Handles _ucInCourtJudgement.ValueChanged
        Dim charge As cCaseCharge
        For Each charge In Me._selectedCharges
            charge.FieldByName(propertyName) = value
        Next
        For i As Integer = 1 To Me.fgCharges.Rows.Count - 1
            RefreshRow(i)
        Next
    End Sub

    Private Sub UpdateSelections()
        ' During binding the panel and the plea command stay disabled and the selection is left
        ' alone.
        If Me._loading Then
            Me.pnlDetail.Enabled = False
            Me.utmMain.Tools("EnterPlea").SharedProps.Enabled = False
            Exit Sub
        End If
        ' Values edited on the shown charge are copied to the old selection before the list is
        ' cleared; reversing these two steps would lose them.
        If Me._selectedCharges.Count > 0 Then
            Me.SaveTempValuesToSelectedCharges()
            Me._selectedCharges.Clear()
        End If
        ' Starting with a blank charge gives the Finally block something to make current,
        ' including when nothing is ticked.
        Dim charge As New cCaseCharge(Nothing, Nothing)
        Try
            Dim i As Integer = 0
            For Each gridRow As Row In Me.fgCharges.Rows
                ' Index 0 is the header row, so only data rows with a true tick in column 1 count.
                If i > 0 AndAlso Convert.ToBoolean(gridRow.Item(1)) Then
                    charge = CType(gridRow.UserData, cCaseCharge)
                    Me._selectedCharges.Add(charge)
                End If
                i += 1
            Next
            If Me._selectedCharges.Count > 0 Then
                ' With ticks, the panel and plea command are enabled and the shown charge is
                ' either the single ticked charge or a merged temporary one.
                charge = Me.GetChargeForMultipleCharges()
                Me.pnlDetail.Enabled = True
                Me.utmMain.Tools("EnterPlea").SharedProps.Enabled = True
            Else
                Me.pnlDetail.Enabled = False
                Me.utmMain.Tools("EnterPlea").SharedProps.Enabled = False
            End If
        Catch ex As NullReferenceException

        Finally
            ' Assigning CurrentCharge runs the setter, which saves before switching and pushes the
            ' new charge into the detail panel.
            Me.CurrentCharge = charge
        End Try
    End Sub

    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        Me.UpdateSelections()
    End Sub

    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCharges.Click
        Try
            Dim gridRow As C1.Win.C1FlexGrid.Row
            ' Clicking a row flips its tick in column 1. The row is refreshed first so it has a
            ' charge attached before the selection is rebuilt.
            gridRow = Me.fgCharges.Rows(Me.fgCharges.RowSel)
            Me.RefreshRow(gridRow.Index)
            gridRow.Item(1) = Not Convert.ToBoolean(gridRow.Item(1))
            Me.UpdateSelections()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub fgCharges_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCharges.AfterSelChange
        ' Selection moves caused by binding are ignored.
        If Me._loading Then Exit Sub
        Me.UpdateSelections()
    End Sub

    ''' <summary>
    ''' Copies each merged field from the shown charge into every ticked charge, but only when it
    ''' holds a real value: a DateTime other than MinValue, an Int32 above zero or a non-empty
    ''' String. An empty field on the merged charge therefore leaves differing values on the
    ''' individual charges untouched; for example, a blank CourtDecisionDate keeps each charge's own
    ''' date. Values of other types are not copied.
    ''' </summary>
    Private Sub SaveTempValuesToSelectedCharges()
        Dim value As Object
        For Each key As String In Me._properties.AllKeys
            value = Me._selectedCharge.FieldByName(key)
            If value.GetType.FullName = GetType(DateTime).FullName Then
                If Convert.ToDateTime(value) <> DateTime.MinValue Then
                    For Each charge As cCaseCharge In Me._selectedCharges
                        charge.FieldByName(key) = Me._selectedCharge.FieldByName(key)
                    Next
                End If
            End If
            If value.GetType.FullName = GetType(Int32).FullName Then
                If Convert.ToInt32(value) > 0 Then
                    For Each charge As cCaseCharge In Me._selectedCharges
                        charge.FieldByName(key) = Me._selectedCharge.FieldByName(key)
                    Next
                End If
            End If
            If value.GetType.FullName = GetType(String).FullName Then
                If value.ToString.Length > 0 Then
                    For Each charge As cCaseCharge In Me._selectedCharges
                        charge.FieldByName(key) = Me._selectedCharge.FieldByName(key)
                    Next
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' With one ticked charge, the charge itself is returned, so the panel edits it directly. With
    ''' several, a temporary charge that does not mark itself dirty receives a field only when every
    ''' ticked charge holds an equal value. For example, pleas "G", "G", "G" give "G", while "G",
    ''' "G", "NG" leave the field unset.
    ''' </summary>
    Private Function GetChargeForMultipleCharges() As cCaseCharge
        Dim result As New cCaseCharge(Nothing, Nothing)
        result.SuppressDirty = True
        result.Temporary = True
        Dim firstCharge As cCaseCharge = Me._selectedCharges(0)
        Dim valuesEqualsFirstValue As Boolean = True

        If Me._selectedCharges.Count = 1 Then
            result = firstCharge
            Return result
        End If
        For Each key As String In Me._properties.AllKeys
            For Each charge As cCaseCharge In Me._selectedCharges

                If charge IsNot firstCharge Then
                    valuesEqualsFirstValue = valuesEqualsFirstValue And Object.Equals(firstCharge.FieldByName(key), charge.FieldByName(key))
                    ' The first mismatch ends the scan for this key, and the flag is reset to True
                    ' before the next key.
                    If Not valuesEqualsFirstValue Then Exit For
                End If
            Next
            If valuesEqualsFirstValue Then
                result.FieldByName(key) = firstCharge.FieldByName(key)
            End If
            valuesEqualsFirstValue = True
        Next

        Return result
    End Function

    Private Sub ucInCourt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _loading = True
        _loading = False
    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Keys are compared in lower case, and two key spellings both clear the selection.
        Select Case e.Tool.Key.ToLower
            Case "enterplea"
                Me.SetPleaAction()
            Case "selectall"
                Me.SelectAllCharges()
            Case "clearselected", "clearselection"
                Me.ClearSelectedCharges()
            Case "failuretoappear"
            Case "continued"
                Me.ContinueEvent()
        End Select

    End Sub

    ''' <summary>
    ''' On OK, the chosen plea is set and saved on every ticked charge and also placed on the shown
    ''' charge so the panel agrees. All rows are then refreshed to show the new plea.
    ''' </summary>
    Private Sub SetPleaAction()
        Using frmPlea As New frmSelectPlea(False)

            If frmPlea.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                For Each charge As cCaseCharge In Me._selectedCharges
                    charge.CourtFinalPlea = frmPlea.Plea
                    charge.Save()
                Next
                If Me._selectedCharge IsNot Nothing Then Me._selectedCharge.CourtFinalPlea = frmPlea.Plea
                For i As Integer = 1 To Me.fgCharges.Rows.Count - 1
                    RefreshRow(i)
                Next
            End If
        End Using
    End Sub

    Private Sub SelectAllCharges()
        ' The control is disabled with a wait cursor while every tick is set, then the selection
        ' is rebuilt once.
        Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Dim i As Integer
        For i = 1 To Me.fgCharges.Rows.Count - 1
            Me.fgCharges.Rows(i).Item(1) = True
        Next i
        UpdateSelections()
        Me.Enabled = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears every tick and rebuilds the selection once; with no ticks left, UpdateSelections
    ''' disables the panel and plea command.
    ''' </summary>
    Private Sub ClearSelectedCharges()
        Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Dim i As Integer
        For i = 1 To Me.fgCharges.Rows.Count - 1
            If Convert.ToBoolean(Me.fgCharges.Rows(i).Item(1)) Then
                Me.fgCharges.Rows(i).Item(1) = False
            End If
        Next
        Me.UpdateSelections()
        Me.Enabled = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Picks the case event to mark. In court docket mode, the docket's selected event is matched
    ''' by EventID; otherwise the case event with the highest CaseEventID is used after a descending
    ''' sort. Its CourtResult becomes "CONTINUED" only if it has none yet.
    ''' </summary>
    Private Sub ContinueEvent()
        Dim judge As cPartyJudge = CourtGlobal.Globals.PartyJudges.GetByID(Me.Charges.ParentCase.JudgeID)
        Dim crtEvent As cEvent = Nothing
        If TypeOf Me.ParentForm Is frmCaseInformation AndAlso CType(Me.ParentForm, frmCaseInformation).OpenMode = frmCaseInformation.eOpenMode.CourtDocket Then
            crtEvent = CType(Me.ParentForm, frmCaseInformation).CourtDocketManager.SelectedEvent
        End If

        Dim caseEvent As cCaseEvent = Nothing
        If crtEvent IsNot Nothing Then
            caseEvent = Me.Charges.ParentCase.CaseEvents.GetByEventID(crtEvent.EventID)
        Else
            Dim caseEvents As cCaseEvents = Me.Charges.ParentCase.CaseEvents
            caseEvents.Sort("CaseEventID DESC")
            If caseEvents.Count > 0 Then caseEvent = caseEvents.Items(0)
        End If
        If caseEvent IsNot Nothing Then
            If caseEvent.CourtResult.Length = 0 Then
                caseEvent.CourtResult = "CONTINUED"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the grid row of the charge that raised the change, but only when that row is
    ''' ticked. A merged temporary charge matches no row, so its changes refresh nothing here.
    ''' </summary>
    Private Sub ChargeChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If Me._loading Then Exit Sub
        Dim iRow As Integer = 0
        For Each gridRow As Row In Me.fgCharges.Rows
            If iRow > 0 AndAlso Convert.ToBoolean(gridRow.Item(1)) Then
                Dim cc As cCaseCharge = CType(gridRow.UserData, cCaseCharge)
                If sender Is cc Then
                    Me.RefreshRow(gridRow.Index)
                End If
            End If
            iRow += 1
        Next
    End Sub
End Class
