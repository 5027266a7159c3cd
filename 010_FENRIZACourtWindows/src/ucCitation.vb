' Shows one cCitation as rows in a question-and-answer grid that the control docks inside itself
' when it loads. Assigning Citation swaps the grid's source object, and a change to the citation's
' TemplateID or StatuteID rebuilds the grid's rows. The _bLoading flag is raised during Load so
' that the grid and property handlers ignore events fired by setup work. The parent ucCitations'
' Loading flag also mutes property changes. Ctrl+Space, whether or not a cell is being edited,
' calls the parent's SetPoints, and a change of cell calls the parent's FocusControl.
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid

Public Class ucCitation
  Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "Module Level Variables"
  Private mcontrFocusedControl As Control = Nothing
  ''' <summary>
  ''' True only while Load is doing setup; every handler here checks it first and returns at once.
  ''' </summary>
  Private _bLoading As Boolean = False
  Public WithEvents qagCitation As New FENRIZA.Court.CourtControls.PTGQAGrid
  ''' <summary>
  ''' The handlers that call SetPoints or FocusControl do nothing while this is Nothing; the
  ''' Disposed handler clears it.
  ''' </summary>
  Public _ParentControl As ucCitations = Nothing
  Public Index As Integer = 0
#End Region

#Region "Constructors"
  ''' <summary>
  ''' The base receives the citation first, and Citation is assigned after InitializeComponent so
  ''' the grid has its source object before Load runs.
  ''' </summary>
  Public Sub New(ByRef pcCitation As cCitation)
    MyBase.New(pcCitation)

    'This call is required by the Windows Form Designer.
    InitializeComponent()
    'Add any initialization after the InitializeComponent() call.

    Me.Citation = pcCitation

  End Sub
#End Region

#Region "Properites"
  Public Property Citation() As cCitation
    Get
      Return DirectCast(MyBase.ClassObject, cCitation)
    End Get
    Set(ByVal Value As cCitation)
      MyBase.ClassObject = Value
      ' Layout is suspended on the control and the grid so both lay out once, at the end of the
      ' setter.
      Me.SuspendLayout()
      qagCitation.SuspendLayout()
      ' If the grid already has a source object, it is replaced and the grid only refreshes, or
      ' skips the refresh when Value is Nothing. Otherwise the value is added and the grid fully
      ' rebuilds. Nothing is still added as a source object.
      If (qagCitation.SourceObjects.Count > 0) Then
        qagCitation.SourceObjects.Clear()
        qagCitation.SourceObjects.Add(Value)
        If Not Value Is Nothing Then
          qagCitation.ReFreshQA()
        End If
      Else
        qagCitation.SourceObjects.Add(Value)
        qagCitation.RebuildQA(False)
      End If
      qagCitation.Invalidate()
      qagCitation.ResumeLayout()
      Me.ResumeLayout()
    End Set
  End Property

  Public Property FocusedControl() As Control
    Get
      Return mcontrFocusedControl
    End Get
    Set(ByVal Value As Control)
      mcontrFocusedControl = Value
    End Set
  End Property

#End Region

#Region "Events"
  Public Event TemplateIDChanged()
  Public Event CitationDeleted()

  'General values changed event
  Private Sub ucCitation_ClassValueChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles Me.ClassValueChanged
    ' Property changes are ignored during this control's load, during the parent collection's
    ' load, when no citation type is chosen, and for a deleted citation.
    If _bLoading Then Exit Sub
    If ((Not Me.ParentCollectionControl Is Nothing) AndAlso DirectCast(Me.ParentCollectionControl, ucCitations).Loading) Then
      Exit Sub
    End If
    If ttbCitationType.Value Is Nothing Then Exit Sub
    If Citation.IsDeleted Then Exit Sub
    Select Case e.PropertyName
      Case "TemplateID"
        ' TemplateIDChanged is raised before the grid takes the new template, so listeners run
        ' before the rebuild. Errors are shown, not rethrown.
        Try
          RaiseEvent TemplateIDChanged()
          If Citation Is Nothing Then
            qagCitation.TemplateID = 0
          Else
            qagCitation.TemplateID = Me.Citation.TemplateID
          End If
          qagCitation.RebuildQA(False)
        Catch ex As Exception
          CourtGlobal.ShowError(ex, "")
        End Try
      Case "StatuteID"
        ' The statute changes the rows, but the grid keeps its current template.
        qagCitation.RebuildQA(False)
    End Select
  End Sub

  Private Sub ucCitation_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    _ParentControl = Nothing
  End Sub

  Private Sub ucCitation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      _bLoading = True
      ' With no citation, the grid is never filled, wired up or added to the control.
      If Citation Is Nothing Then
        _bLoading = False
        Exit Sub
      End If
      qagCitation.TemplateID = Me.Citation.TemplateID
      qagCitation.SourceObjects.Clear()
      qagCitation.SourceObjects.Add(Citation)
      qagCitation.RebuildQA(False)

      ' These handlers are attached here rather than with Handles, so they only fire once Load has
      ' run with a citation.
      AddHandler qagCitation.AfterRowColChange, AddressOf qagCitation_AfterRowColChange
      AddHandler qagCitation.BeforeRowColChange, AddressOf qagCitation_BeforeRowColChange
      AddHandler qagCitation.KeyDown, AddressOf qagCitation_KeyDown
      AddHandler qagCitation.KeyDownEdit, AddressOf qagCitation_KeyDownEdit

      CourtGlobal.FreezePainting(Me, True)
      Me.Controls.Add(qagCitation)
      qagCitation.Dock = DockStyle.Fill
      qagCitation.BringToFront()
      CourtGlobal.FreezePainting(Me, False)
      qagCitation.ReadOnly = Me.ReadOnly

      ' The flag is cleared before Focus and the row change, so AfterRowColChange fires and the
      ' parent moves focus. Row is reset to -1 and then set to the first non-fixed row: with one
      ' fixed row and three rows in all, Row becomes 1. A grid with only fixed rows stays at -1.
      _bLoading = False
      qagCitation.Focus()

      qagCitation.Row = -1
      If qagCitation.Rows.Count > qagCitation.Rows.Fixed Then
        qagCitation.Row = qagCitation.Rows.Fixed
      End If
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    Finally
      ' Also reset here, so an exception cannot leave every handler muted.
      _bLoading = False
      CourtGlobal.FreezePainting(Me, False)
    End Try
  End Sub

  Private Sub qagCitation_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
    Try
      If _bLoading Then Exit Sub
      ' Only a data row whose UserData is set gets past this check; fixed rows and rows without
      ' item info return.
      If (qagCitation.Row > qagCitation.Rows.Fixed - 1) Then
        If (qagCitation.Rows(qagCitation.Row).UserData Is Nothing) Then
          Exit Sub
        End If
        Dim lqai As PTGQAGrid.QAGridItemInfo = DirectCast(DirectCast(qagCitation.Rows(qagCitation.Row).UserData, PTGQAGrid.QAGridItemInfo), PTGQAGrid.QAGridItemInfo)
        Dim lPTGT As cTemplateObject = lqai.TemplateObject
      End If
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    End Try
  End Sub

  Private Sub qagCitation_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
    Try
      If _bLoading Then Exit Sub
      ' This is to set points for the citation points field
      If Not _ParentControl Is Nothing Then
        ' moves to first avialable edit point
        _ParentControl.FocusControl()
      End If
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    End Try
  End Sub

  Private Sub qagCitation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Try
      If _bLoading Then Exit Sub
      Select Case e.KeyCode
        Case Keys.Space
          If e.Control Then
            If Not Me._ParentControl Is Nothing Then
              Me._ParentControl.SetPoints()
              ' The key press is suppressed so the space is not typed into the cell.
              e.SuppressKeyPress = True
            End If
          End If
      End Select
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    End Try
  End Sub

  Private Sub qagCitation_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs)
    Try
      If _bLoading Then Exit Sub
      Select Case e.KeyCode
        Case Keys.Space
          If e.Control Then
            If Not Me._ParentControl Is Nothing Then
              Me._ParentControl.SetPoints()
              ' This is the edit-mode counterpart of KeyDown: Handled keeps the space out of the
              ' open editor.
              e.Handled = True
            End If
          End If
      End Select
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    End Try
  End Sub

  Private Sub qagCitation_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles qagCitation.SetupEditor
    Try
      ' Only editors in columns after column 0 are adjusted. A date editor is only limited for the
      ' ViolationDate field; a TextBox editor is made to upper-case its input.
      If qagCitation.Col > 0 Then
        If TypeOf (qagCitation.Editor) Is FENRIZA.DradaNo.FENRIZADateBox Then
          Dim qai As PTGQAGrid.QAGridItemInfo = qagCitation.GetRowQAInfo(e.Row)
          ' Dont allow future dates in Arraignment Date
          If Not qai Is Nothing AndAlso String.Compare(qai.FieldName, "ViolationDate") = 0 Then
            ' The latest allowed date comes from the database's current time, not the local clock.
            CType(qagCitation.Editor, FENRIZA.DradaNo.FENRIZADateBox).MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
            CType(qagCitation.Editor, FENRIZA.DradaNo.FENRIZADateBox).BorderStyle = BorderStyle.None
          End If
        ElseIf TypeOf (qagCitation.Editor) Is System.Windows.Forms.TextBox Then
          CType(qagCitation.Editor, System.Windows.Forms.TextBox).CharacterCasing = CharacterCasing.Upper
        End If
      End If
    Catch ex As Exception
      CourtGlobal.ShowError(ex, "")
    End Try
  End Sub

  Private Sub ucCitation_ReadOnlyBeingSet(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.ReadOnlyBeingSetEventArgs) Handles Me.ReadOnlyBeingSet
    ' Read-only changes on this control pass straight to the grid.
    Me.qagCitation.ReadOnly = e.ReadOnly
  End Sub

  Private Sub qagCitation_LookupRequested(ByVal sender As Object, ByVal e As PTGQAGrid.QALookupRequestedEventArgs) Handles qagCitation.LookupRequested
    Select Case e.QAInfo.FieldName
      Case "OfficerID"
        ' The grid's own lookup is replaced by a party search for type "OFF". Only an ID greater
        ' than zero overrides the cell value, so a result of zero or less leaves the value
        ' unchanged.
        e.ShowLookup = False
        ' Lookup officer lookup is bring displayed for
        ' use it does not consider the officer id to be a lookup field.
        Dim liOfficerID As Integer = CourtGlobal.ShowPartySearchByPartyType("OFF", False, False)
        If liOfficerID > 0 Then e.ValueOverride = liOfficerID
    End Select
  End Sub

#End Region

End Class
