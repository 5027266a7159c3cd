' Shows one court case's docket entries as a stack of ucCaseDocket rows inside pnlCaseDockets, one
' row per cCaseDocket, and tracks which row is selected. On load, the case's dockets are sorted by
' DocketDate, a row is added for each, and the last ucCaseDocket in the panel's Controls
' collection is selected. Keys and the add button move the selection with wraparound, create a new
' entry, or delete the selected one. Every selection change goes through SelectucCaseDocket. It
' saves the old row and its docket, clears Selected on the other rows, and passes the new docket
' to the parent control's SelectImage.
Option Strict On
Option Explicit On

Imports FENRIZA.Court.Business

Public Class ucCaseDockets
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' MoveSelectedRow and AddCaseDocket read _Case.CaseDockets directly rather than the lazily
    ''' cached CaseDockets property.
    ''' </summary>
    Private _Case As cCase = Nothing
    Private mcglobal As cGlobal = Nothing
    ''' <summary>
    ''' May be Nothing; SelectucCaseDocket checks it before calling SelectImage.
    ''' </summary>
    Private _ParentCaseDockets As ucCaseDocketsControl = Nothing
    ''' <summary>
    ''' Stays Nothing until the first selection; SelectucCaseDocket compares CaseDocketID against it
    ''' to skip reselecting the same row.
    ''' </summary>
    Private _SelecteducCaseDocket As ucCaseDocket = Nothing
    Private bFirstAdd As Boolean = True
    Private dWorkingDate As Date = Nothing
    Private mbLoading As Boolean = False
    Private miNumberLines As Integer = 1
    Private miCurrentDocketcodeID As Integer = 0

    Private mcCaseDockets As cCaseDockets = Nothing

    ''' <summary>
    ''' Short-date text used as the default DocketDate of new entries; if it converts to
    ''' Date.MinValue, AddCaseDocket falls back to the database's current date.
    ''' </summary>
    Public LastEnteredDate As String = CourtDataLayer.CurrentDate.ToShortDateString
    Public Sub New(ByRef pcCase As cCase, _
                    ByRef pcGlobal As cGlobal, _
                    ByRef pParentCaseDockets As ucCaseDocketsControl)
        ' MyBase.New must come first, so pcCase.CaseDockets is evaluated outside the Try below and
        ' a failure there is not caught by it.
        MyBase.New(pcCase.CaseDockets)
        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            _Case = pcCase
            mcglobal = pcGlobal
            _ParentCaseDockets = pParentCaseDockets
            ' Add any initialization after the InitializeComponent() call.

        Catch ex As Exception
            ' Errors are shown rather than rethrown, so construction still returns a control.
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Public Property CaseDockets() As cCaseDockets
        Get
            If mcCaseDockets Is Nothing Then
                mcCaseDockets = _Case.CaseDockets

            End If
            Return mcCaseDockets
        End Get
        Set(ByVal value As cCaseDockets)
            mcCaseDockets = value
        End Set
    End Property

    Public Property CourtCase() As cCase
        Get
            Return _Case
        End Get
        Set(ByVal value As cCase)
            _Case = value
        End Set
    End Property

    Public Property SelecteducCaseDocket() As ucCaseDocket
        Get
            Return _SelecteducCaseDocket
        End Get
        Set(ByVal value As ucCaseDocket)
            _SelecteducCaseDocket = value
        End Set
    End Property

    Public Sub ucCaseDockets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                    Handles Me.KeyDown
            ' Up passes +1 and Down passes -1 as an index step in _Case.CaseDockets; both suppress
            ' the key so child controls do not also handle it.
            Select Case e.KeyData
                Case Keys.Up
                    MoveSelectedRow(1)
                    e.SuppressKeyPress = True
                Case Keys.Down
                    MoveSelectedRow(-1)
                    e.SuppressKeyPress = True
                Case CourtGlobal.CourtKeys.StartEdit, _
                    CourtGlobal.CourtKeys.AddRow
                    AddCaseDocket()
                    e.SuppressKeyPress = True
                Case CourtGlobal.CourtKeys.DoLookup
                    ' Deletion needs Control held with the lookup key; the key alone is left to
                    ' the focused field.
                    If e.Control Then
                        DeleteCaseDocket(SelecteducCaseDocket)
                        e.SuppressKeyPress = True
                    End If
            End Select
    End Sub

    Private Sub DeleteCaseDocket(ByVal pucCasedocket As ucCaseDocket)
        Try
            CourtGlobal.FreezePainting(Me)

            ' The row removed is always the current selection.
            Dim pCaseDocket As ucCaseDocket = SelecteducCaseDocket
            If pCaseDocket Is Nothing Then Exit Sub
            ' The selection moves to the previous index before the docket is deleted, so IndexOf
            ' can still find it. With a single docket, index 0 minus 1 wraps to Count-1 = 0, the
            ' same row, so SelectucCaseDocket exits early and the selection is cleared below
            ' instead.
            MoveSelectedRow(-1)
            pCaseDocket.CaseDocket.Delete()
            ' The splitter keyed "spl" plus the row name is removed along with the row.
            pnlCaseDockets.Controls.RemoveByKey("spl" & pCaseDocket.Name)
            pnlCaseDockets.Controls.Remove(pCaseDocket)
            If SelecteducCaseDocket Is pCaseDocket Then SelecteducCaseDocket = Nothing
            ' The collection is saved so the Delete above is persisted.
            CaseDockets.Save()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            Call CourtGlobal.FreezePainting(Me, False)
        End Try
    End Sub

    ''' <summary>
    ''' Step with wraparound, e.g. 3 dockets: index 2 with +1 gives 3 &gt;= 3, so iGoto = 0; index 0
    ''' with -1 gives -1, so iGoto = 2.
    ''' </summary>
    Public Sub MoveSelectedRow(ByVal piDirection As Integer)
        Try
            ' With nothing selected, the direction is ignored and the search walks back from the
            ' last panel control until it reaches a ucCaseDocket.
            If SelecteducCaseDocket Is Nothing Then
                Dim dtl As ucCaseDocket = Nothing
                Dim ii As Integer = 1
                If pnlCaseDockets.Controls.Count > 0 Then

                    While dtl Is Nothing
                        dtl = TryCast(pnlCaseDockets.Controls(pnlCaseDockets.Controls.Count - ii), ucCaseDocket)
                        ii = ii + 1
                    End While
                    SelectucCaseDocket(dtl)
                End If
                Exit Sub
            End If
            Dim iGoto As Integer = -1
            ' The position comes from the case's collection order, not panel order, so the target
            ' row is found by matching its docket ID.
            Dim iIndex As Integer = _Case.CaseDockets.IndexOf(SelecteducCaseDocket.CaseDocket)
            If (iIndex + piDirection) < 0 Then
                iGoto = _Case.CaseDockets.Count - 1
            ElseIf (iIndex + piDirection) >= _Case.CaseDockets.Count Then
                iGoto = 0
            Else
                iGoto = iIndex + piDirection
            End If
            If iGoto >= 0 Then
                Dim cTenEightCodeID As Integer = _Case.CaseDockets.Items(iGoto).CaseDocketID
                For Each dtl As Control In pnlCaseDockets.Controls
                    Dim pTemp As ucCaseDocket = TryCast(dtl, ucCaseDocket)
                    If pTemp IsNot Nothing Then
                        If pTemp.CaseDocket.ID = cTenEightCodeID Then
                            Dim ctlToFocus As String = String.Empty
                            ' Remembers which child of the old row holds focus, so the same field
                            ' gets focus in the new row; otherwise txtDocketText gets it.
                            For Each pcontrol As Control In SelecteducCaseDocket.Controls
                                If pcontrol.ContainsFocus = True Then
                                    ctlToFocus = pcontrol.Name
                                    Exit For
                                End If
                            Next

                            SelectucCaseDocket(pTemp)

                            If ctlToFocus <> "" Then
                                pTemp.Controls.Item(ctlToFocus).Focus()
                            Else
                                pTemp.Controls.Item("txtDocketText").Focus()

                            End If

                            Exit For
                        End If
                    End If
                Next
            End If


        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub ucCaseDockets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' mbLoading marks the load and is cleared in Finally even if loading fails.
            mbLoading = True
            Call LoadControl()
            LoadCaseDockets()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            mbLoading = False
        End Try
    End Sub

    Public Sub AddCaseDocket()
        Try
            ' A case still at CaseID 0 is saved first so the new docket gets a real CaseID.
            If _Case.CaseID = 0 Then _Case.Save()
            Dim pcCasedocket As cCaseDocket = _Case.CaseDockets.CreateNew
            pcCasedocket.CaseID = _Case.CaseID
            ' The docket is saved right after CaseID is set; the date, code and text defaults
            ' below are assigned after that save.
            pcCasedocket.Save()
            ' For example, LastEnteredDate "3/4/2020" becomes the new DocketDate; text that yields
            ' Date.MinValue uses the database date instead.
            If CDateFromObj(LastEnteredDate) <> Date.MinValue Then
                pcCasedocket.DocketDate = CDateFromObj(LastEnteredDate)
            Else
                pcCasedocket.DocketDate = CDateFromObj(CourtGlobal.Database.GetCurrentDateTime.ToShortDateString)
            End If
            pcCasedocket.DocketCodeID = 0
            pcCasedocket.DocketText = ""

            AddCaseDocket(pcCasedocket, True)

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Private Sub AddCaseDocket(ByRef pcCaseDocket As cCaseDocket, Optional ByVal pbNewDocketEntry As Boolean = False)
        ' The row is created before the Try so the Finally block can select it.
        Dim pCaseDocket As New ucCaseDocket(pcCaseDocket)
        Try

            Call CourtGlobal.FreezePainting(Me)
            Call CourtGlobal.FreezePainting(pnlCaseDockets)

            With pCaseDocket
                ' The row name embeds the docket ID; the Finally block and DeleteCaseDocket's
                ' splitter key both rely on it.
                .Name = "ucCaseDocket" & .CaseDocket.ID.ToString
                .Dock = DockStyle.Top
                .BackColor = Color.LightSteelBlue

                pnlCaseDockets.Controls.Add(pCaseDocket)

                ' SendToBack moves the row to the end of the panel's Controls collection, which is
                ' why the last-control searches find the most recently added row.
                .SendToBack()

            End With
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            ' Painting resumes in reverse order of freezing, before any selection or focus change.
            Call CourtGlobal.FreezePainting(pnlCaseDockets, False)
            Call CourtGlobal.FreezePainting(Me, False)
            ' Only new entries are selected, and focus goes to txtDocketCode by looking the row up
            ' by its name in the panel.
            If pbNewDocketEntry Then
                Call SelectucCaseDocket(pCaseDocket, True)
                pnlCaseDockets.Controls(pCaseDocket.Name).Controls.Item("txtDocketCode").Focus()

            End If
        End Try
    End Sub


    Public Sub butAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Try
            AddCaseDocket()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    Public Sub LoadCaseDockets()
        Try
            Dim pucLastCaseDocket As ucCaseDocket = Nothing
            ' Sorting by DocketDate makes rows go in in date order, so the row selected below
            ' belongs to the last docket in that order.
            _Case.CaseDockets.Sort("DocketDate")
            Me.SuspendLayout()
            For Each acasedocket As cCaseDocket In _Case.CaseDockets
                Call AddCaseDocket(acasedocket)
            Next
            Me.ResumeLayout(False)

            Dim ii As Integer = 1
            If pnlCaseDockets.Controls.Count > 0 Then

                While pucLastCaseDocket Is Nothing
                    pucLastCaseDocket = TryCast(pnlCaseDockets.Controls(pnlCaseDockets.Controls.Count - ii), ucCaseDocket)
                    ii = ii + 1
                End While
                SelectucCaseDocket(pucLastCaseDocket)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    Public Sub SaveCaseDockets()
        Try
            Save()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Central selection routine: KeyDown, MoveSelectedRow, LoadCaseDockets and new-entry creation
    ''' all end up here.
    ''' </summary>
    Public Sub SelectucCaseDocket(ByRef pucCaseDocket As ucCaseDocket, Optional ByRef pbNewDocketEntry As Boolean = False)
        Dim pFormerSelectedCasedocket As ucCaseDocket = SelecteducCaseDocket
        Try
            Call CourtGlobal.FreezePainting(Me, True)

            ' Exit Sub still runs the Finally block, so painting is always unfrozen.
            If pucCaseDocket Is Nothing Then Exit Sub
            If SelecteducCaseDocket IsNot Nothing Then
                ' Reselecting a row with the same CaseDocketID does nothing, so no save occurs.
                If SelecteducCaseDocket.CaseDocket.CaseDocketID = pucCaseDocket.CaseDocket.CaseDocketID Then Exit Sub
            End If

            Dim pstrControlToEDit As String = ""
            If SelecteducCaseDocket IsNot Nothing Then
                ' The old row's focused control name is reused to focus the same field in the new
                ' row.
                pstrControlToEDit = SelecteducCaseDocket.SelectedControlName

                ' The old row and then its docket are saved before it is deselected, so switching
                ' rows commits edits.
                SelecteducCaseDocket.Save()
                SelecteducCaseDocket.CaseDocket.Save()
                SelecteducCaseDocket.Selected = False
            End If

            SelecteducCaseDocket = pucCaseDocket
            SelecteducCaseDocket.Selected = True
            If pstrControlToEDit <> "" Then
                SelecteducCaseDocket.Controls.Item(pstrControlToEDit).Focus()
            End If

            ' Every other row is deselected by ID, not just the former selection.
            For Each dtl As Control In pnlCaseDockets.Controls
                Dim pucCaseDocketTemp As ucCaseDocket = TryCast(dtl, ucCaseDocket)
                If pucCaseDocketTemp IsNot Nothing Then
                    If pucCaseDocketTemp.CaseDocket.CaseDocketID _
                            <> SelecteducCaseDocket.CaseDocket.CaseDocketID Then
                        pucCaseDocketTemp.Selected = False
                    End If

                End If
            Next

            ' The parent receives the newly selected docket through SelectImage.
            If _ParentCaseDockets IsNot Nothing Then
                _ParentCaseDockets.SelectImage(SelecteducCaseDocket.CaseDocket)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            Call CourtGlobal.FreezePainting(Me, False)
        End Try

    End Sub

End Class
