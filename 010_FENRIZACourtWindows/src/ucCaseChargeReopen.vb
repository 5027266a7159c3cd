' Shows, for one case charge, a grid of the parent case's reopens that include that charge, plus
' the rearrest linked to the selected reopen. Each grid row keeps its cCaseReopen in UserData:
' LoadFG builds the rows and RefreshRow fills their columns. Selecting a row sets CurrentReopen,
' which saves the previous reopen and its rearrest, then switches between a no-rearrest panel and
' a detail control that is created on first use. Events from the parent case reload or refresh the
' grid when matching children are added, changed or removed, and DisposeControl saves pending
' edits before dropping every reference.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCaseChargeReopen

#Region "Constructors"

  Public Sub New(ByVal pcc As cCaseCharge)

    ' This call is required by the Windows Form Designer.
    Me.InitializeComponent()

    _case = pcc.ParentCase

    ' Assigning through the property rather than the field also rebuilds the grid, which
    ' InitializeComponent has already created.
    Me.CaseCharge = pcc

  End Sub

#End Region

#Region "Fields"

  ''' <summary>
  ''' WithEvents fields let the Handles clauses below follow whatever object is currently assigned,
  ''' so clearing _case stops the case event handlers.
  ''' </summary>
  Private WithEvents _caseCharge As cCaseCharge = Nothing
  Private WithEvents _case As cCase = Nothing

  ''' <summary>
  ''' Created lazily by RearrestDetail; stays Nothing until a rearrest view is first needed.
  ''' </summary>
  Private WithEvents _ucrearresrDetail As ucRearrestDetail = Nothing
  Private WithEvents _currentReopen As cCaseReopen = Nothing

#End Region

#Region "Case and item events"

  ''' <summary>
  ''' An ID above zero limits this to saved items. The grid is reloaded only when the new reopen
  ''' covers this charge, and the selected row index is put back afterwards.
  ''' </summary>
  Private Sub _case_ChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.ChildAdded

    If Me.CaseObject IsNot Nothing AndAlso Me.CaseCharge IsNot Nothing AndAlso Not Bugoff() Then

      If TypeOf e.ItemAdded Is cCaseReopen AndAlso e.ItemAdded.ID > 0 Then
        If DirectCast(e.ItemAdded, cCaseReopen).CaseReopenCaseCharges.GetByCaseReopenIDCaseChargeID(e.ItemAdded.ID, Me.CaseCharge.ID) IsNot Nothing Then
          Dim _cur As Int32 = fg.Row
          LoadFG()
          fg.Row = _cur
        End If
      End If

      ' A rearrest added for the selected reopen refreshes that row and swaps in the rearrest
      ' detail view.
      If TypeOf e.ItemAdded Is cCaseRearrest AndAlso e.ItemAdded.ID > 0 AndAlso Me.CurrentReopen IsNot Nothing Then
        If DirectCast(e.ItemAdded, cCaseRearrest).CaseReopenID = Me.CurrentReopen.ID Then
          Me.RefreshRow(Me.CurrentReopen)
          Me.SetRearrest()
        End If
      End If

    End If

  End Sub

  ''' <summary>
  ''' Mirrors ChildAdded without the ID check, since the item has just been saved.
  ''' </summary>
  Private Sub _case_NewChildSaved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.NewChildSaved

    If Me.CaseObject IsNot Nothing AndAlso Me.CaseCharge IsNot Nothing AndAlso Not Bugoff() Then

      If TypeOf e.ItemAdded Is cCaseReopen Then
        If DirectCast(e.ItemAdded, cCaseReopen).CaseReopenCaseCharges.GetByCaseReopenIDCaseChargeID(e.ItemAdded.ID, Me.CaseCharge.ID) IsNot Nothing Then
          Dim _cur As Int32 = fg.Row
          LoadFG()
          fg.Row = _cur
        End If

      End If

      If TypeOf e.ItemAdded Is cCaseRearrest AndAlso Me.CurrentReopen IsNot Nothing Then
        If DirectCast(e.ItemAdded, cCaseRearrest).CaseReopenID = Me.CurrentReopen.ID Then
          Me.RefreshRow(Me.CurrentReopen)
          Me.SetRearrest()
        End If
      End If

    End If

  End Sub

  Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged

    If Me.CaseObject IsNot Nothing AndAlso Me.CaseCharge IsNot Nothing AndAlso Not Bugoff() Then


      If TypeOf e.Item Is cCaseReopen AndAlso e.Item.ID > 0 Then

        Me.RefreshRow(DirectCast(e.Item, cCaseReopen))

      End If

      ' The sentencing-date column is derived per reopen and charge, so a sentence change on this
      ' charge's reopen link refreshes the owning reopen's row.
      If TypeOf e.Item Is cCaseReopenCaseCharge AndAlso Me.CaseCharge IsNot Nothing AndAlso e.PropertyName = "CaseChargeSentenceID" Then

        If DirectCast(e.Item, cCaseReopenCaseCharge).CaseChargeID = Me.CaseCharge.ID Then

          Me.RefreshRow(TryCast(e.Item.ParentCollection.ParentItem, cCaseReopen))

        End If
      End If
    End If

  End Sub

  ''' <summary>
  ''' After the reload the old row index is clamped: for example, a cursor at 4 with a new Count of
  ''' 3 selects row 2. Nothing is selected when at most one row remains.
  ''' </summary>
  Private Sub _case_ChildRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _case.ChildRemoved

    If TypeOf e.ItemRemoved Is cCaseReopen AndAlso e.ItemRemoved.ID > 0 Then
      If DirectCast(e.ItemRemoved, cCaseReopen).CaseReopenCaseCharges.GetByCaseReopenIDCaseChargeID(e.ItemRemoved.ID, Me.CaseCharge.ID) IsNot Nothing Then
        Dim _cur As Int32 = fg.Row
        LoadFG()
        If fg.Rows.Count > 1 Then
          fg.Row = Math.Min(_cur, fg.Rows.Count - 1)
        End If
      End If
    End If


  End Sub

#End Region

#Region "Properties"

  Private ReadOnly Property CaseObject As cCase
    Get
      Return _case
    End Get
  End Property

  Public Property CaseCharge() As cCaseCharge
    Get
      Return _caseCharge
    End Get
    Set(ByVal value As cCaseCharge)
      ' Changing the charge also moves _case to its parent, which rewires the case handlers, and
      ' the grid is rebuilt every time.
      _caseCharge = value
      If _caseCharge IsNot Nothing Then
        _case = _caseCharge.ParentCase
      End If
      Me.LoadFG()
    End Set
  End Property

  Private Property CurrentReopen() As cCaseReopen
    Get
      Return _currentReopen
    End Get
    Set(ByVal value As cCaseReopen)
      ' The outgoing reopen and its rearrest are saved on every assignment, even when the value is
      ' unchanged. SetRearrest runs only when the reopen really changes.
      If _currentReopen IsNot Nothing Then
        _currentReopen.Save()
        If _currentReopen.Rearrest IsNot Nothing Then
          _currentReopen.Rearrest.Save()
        End If
      End If

      If _currentReopen IsNot value Then
        _currentReopen = value
        Me.SetRearrest()

      End If

    End Set
  End Property

  Private ReadOnly Property RearrestDetail() As ucRearrestDetail
    Get
      ' The detail control starts hidden, fills pnlPanel2Base and sits behind pnlNoRearrest until
      ' SetRearrest shows it.
      If _ucrearresrDetail Is Nothing Then
        _ucrearresrDetail = New ucRearrestDetail(Nothing)
        _ucrearresrDetail.Dock = DockStyle.Fill
        _ucrearresrDetail.Name = "rearrestdetail"
        _ucrearresrDetail.Visible = False
        _ucrearresrDetail.SendToBack()
        Me.pnlPanel2Base.Controls.Add(_ucrearresrDetail)
      End If

      Return _ucrearresrDetail

    End Get
  End Property

  Private Sub SetRearrest()

    ' Exactly one of the two overlapping views is visible and in front. The detail control's
    ' Rearrest is cleared whenever it is hidden.
    If Me.CurrentReopen Is Nothing OrElse Me.CurrentReopen.Rearrest Is Nothing Then
      Me.pnlNoRearrest.Visible = True
      Me.pnlNoRearrest.BringToFront()
      Me.RearrestDetail.Visible = False
      Me.RearrestDetail.SendToBack()
      Me.RearrestDetail.Rearrest = Nothing
    Else
      Me.pnlNoRearrest.Visible = False
      Me.pnlNoRearrest.SendToBack()
      Me.RearrestDetail.Visible = True
      Me.RearrestDetail.BringToFront()
      Me.RearrestDetail.Rearrest = Me.CurrentReopen.Rearrest
    End If

  End Sub

#End Region

#Region "Private methods"

  ''' <summary>
  ''' Case events can arrive after the grid is disposed or while it is disposing, so every grid
  ''' access checks this first.
  ''' </summary>
  Private Function Bugoff() As Boolean
    Return Me.fg.IsDisposed OrElse Me.fg.Disposing
  End Function

  Private Function IndexOutOfRange(ByVal index As Int32) As Boolean
    ' True for fixed header rows, for indexes past the last row (including -1), and for a disposed
    ' grid.
    Return Bugoff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
  End Function

  Private Sub ClearFG()

    If Not Bugoff() Then

      For i As Int32 = 0 To fg.Rows.Count - 1
        ' UserData is cleared before the rows are cut back to the fixed rows. Setting
        ' CurrentReopen to Nothing then saves any pending edits.
        fg.Rows(i).UserData = Nothing
      Next
      fg.Rows.Count = fg.Rows.Fixed
      Me.CurrentReopen = Nothing

    End If

  End Sub

  Private Sub LoadFG()

    If Not Bugoff() Then

      Me.ClearFG()

      If Me.CaseObject IsNot Nothing Then

        Dim r As C1.Win.C1FlexGrid.Row = Nothing

        For Each cr As cCaseReopen In Me.CaseObject.CaseReopens

          For Each crc As cCaseReopenCaseCharge In cr.CaseReopenCaseCharges
            ' One row is added for each reopen-charge link that matches this charge, so a reopen
            ' listing the charge twice gets two rows.
            If crc.CaseChargeID = Me.CaseCharge.ID Then
              r = fg.Rows.Add
              r.UserData = cr
              RefreshRow(r.Index)
            End If
          Next

        Next

      End If

      ' Clearing the selection first makes the jump to the first data row a real row change. That
      ' change goes through fg_AfterRowColChange and sets CurrentReopen.
      fg.Row = -1

      If fg.Rows.Count > fg.Rows.Fixed Then
        fg.Row = fg.Rows.Fixed
      End If

    End If

  End Sub

  Private Sub RefreshRow(ByVal index As Int32)

    If Not IndexOutOfRange(index) Then

      Dim _row As C1.Win.C1FlexGrid.Row = fg.Rows(index)

      Dim _r As cCaseReopen = TryCast(_row.UserData, cCaseReopen)

      If _r IsNot Nothing Then

        With _r

          _row(eCol.Reason) = .ReopenReasonDescription
          ' Dates equal to Date.MinValue count as unset and show as empty cells.
          _row(eCol.ReopenDate) = IIf(.ReopenDate > Date.MinValue, Format(.ReopenDate, "M/d/yyyy"), String.Empty)
          _row(eCol.ReopenCloseDate) = IIf(.ReopenCloseDate > Date.MinValue, Format(.ReopenCloseDate, "M/d/yyyy"), String.Empty)
          ' The sentencing date comes from the case for this reopen and this charge, not from the
          ' reopen itself.
          _row(eCol.SentencingDate) = IIf(Me.CaseObject.ReopenSentenceDate(.ID, Me.CaseCharge.ID) > Date.MinValue,
                                          Format(Me.CaseObject.ReopenSentenceDate(.ID, Me.CaseCharge.ID), "M/d/yyyy"), String.Empty)

        End With

      End If

    End If

  End Sub

  Private Sub RefreshRow(ByVal pcr As cCaseReopen)

    If Not Bugoff() Then

      For i As Int32 = 0 To fg.Rows.Count - 1

        ' Rows are matched by reference, and only the first matching row is refreshed. A reopen
        ' with no row is ignored.
        If fg.Rows(i).UserData Is pcr Then

          Me.RefreshRow(i)

          Return

        End If

      Next

    End If

  End Sub

  Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange

    ' Moving to a header row or clearing the selection leaves CurrentReopen as it was.
    If Not IndexOutOfRange(e.NewRange.r1) Then
      Me.CurrentReopen = TryCast(fg.Rows(e.NewRange.r1).UserData, cCaseReopen)
    End If

  End Sub

#End Region

#Region "Toolbar Stuff"

  Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

    Select Case e.Tool.Key
      Case "Add"
        Me.AddRearrest()
      Case "Delete"
        Me.DeleteRearrest()
    End Select

  End Sub

  Private Sub AddRearrest()

    If Me.CurrentReopen Is Nothing Then
      MessageBox.Show("Please select a reopen.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Exit Sub
    End If

    ' The new rearrest is linked to the case and the selected reopen by ID before it is saved.
    ' SetRearrest then shows whatever Rearrest returns for the reopen.
    Dim _r As cCaseRearrest = Me.CaseObject.CaseRearrests.CreateNew

    _r.CaseID = Me.CaseObject.ID
    _r.CaseReopenID = Me.CurrentReopen.ID
    _r.Save()

    Me.SetRearrest()

  End Sub

  Private Sub DeleteRearrest()

    If Me.CurrentReopen Is Nothing Then
      MessageBox.Show("Please select a reopen.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Exit Sub
    End If

    ' Does nothing without a rearrest, and deletes only after the user confirms.
    If Me.CurrentReopen.Rearrest Is Nothing Then
      Exit Sub
    End If

    If MessageBox.Show("Are you sure you wish to delete this rearrest?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
      Me.CurrentReopen.Rearrest.Delete(True)
      Me.SetRearrest()
    End If

  End Sub

#End Region

#Region "Disposers"

  Public Sub DisposeControl()
    ' The detail control is saved, emptied and disposed only when it holds a rearrest. The reopen
    ' is saved directly rather than through the CurrentReopen setter.
    If _ucrearresrDetail IsNot Nothing AndAlso _ucrearresrDetail.Rearrest IsNot Nothing Then
      _ucrearresrDetail.Rearrest.Save()
      _ucrearresrDetail.Rearrest = Nothing
      _ucrearresrDetail.Dispose()
    End If

    If Me.CurrentReopen IsNot Nothing Then
      Me.CurrentReopen.Save()
    End If

    _caseCharge = Nothing
    _case = Nothing
    _ucrearresrDetail = Nothing
    _currentReopen = Nothing

  End Sub

#End Region

#Region "Column enumeration"

  ''' <summary>
  ''' Values double as the grid column indexes written in RefreshRow.
  ''' </summary>
  Private Enum eCol
    Reason
    ReopenDate
    ReopenCloseDate
    SentencingDate
  End Enum

#End Region

End Class
