' Sets up and configures a docket grid control for one case's dockets. The constructor runs in a
' fixed order: it refreshes the dockets, reads the time-format defaults and subscribes to report
' finalization. It then defines the flex grid cell styles and sort order, builds judge highlight
' colors, and finally populates, binds and prepares the add-new row. The properties decide whether
' dockets can be added or edited and switch between two layouts. With adding on, fgNewDocket sits
' above fgDockets as its header; with adding off, fgDockets gets its own fixed header row. The
' filter flags rebind the grid as soon as they are set.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports FENRIZA.Court.Business
Imports FENRIZA.CourtDataLayer
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports System.Linq.Enumerable

Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Stays -1 until a caller assigns CasePetitionID; nothing in this class changes it.
    ''' </summary>
    Private _casePetitionID As Integer = -1

    Private _AllowAddNew As Boolean = True
    Private _AllowEditing As Boolean = True
    Private _SuspendSaving As Boolean = False
    Private _AutoResizeBottom As Integer = -1
    Private _AutoResizeTop As Integer = -1

    ''' <summary>
    ''' Maps DocketCodeID to a Color for the case's judge; InitDocketColors fills it, and the first
    ''' highlight found for a code wins.
    ''' </summary>
    Private _docketColors As New Hashtable
    Private _InFormLoad As Boolean = True
    Private _LastDate As String = String.Empty
    ''' <summary>
    ''' Holds the last value passed to AllowEditing, which the setter combines with ReadOnly.
    ''' </summary>
    Private _RequestedAllowEditng As Boolean = False

    ''' <summary>
    ''' Default ordering puts the newest docket date first.
    ''' </summary>
    Private _SortColumn As eColumnNameFGCol = eColumnNameFGCol.DocketDate
    Private _SortOrder As SortFlags = SortFlags.Descending

    Private mbLoading As Boolean = False
    Private mbStartEditing As Boolean = False

    Private WithEvents _DateBoxEditor As GalsaLix.CourtDateBox = New GalsaLix.CourtDateBox
    Private WithEvents _DocketTextBox As CourtControls.DocketEntryTextBox

    Private WithEvents _docketSorter As New cDocketOrder

    Private WithEvents _CaseDockets As FENRIZA.Court.Business.cCaseDockets = Nothing

    Private _showDisburseFundsOnly As Boolean = False

    Private _showDisburseGarnishmentFundsOnly As Boolean = False

    Private WithEvents _case As cCase = Nothing

    Private _typed As String = ""
    Private _cellX As Integer = 0
    Private _cellY As Integer = 0

    Private _isMouseOver As Boolean = False

    Private _currentRowBeingEdited As Integer = 0
    Private _docketFinishEdit As Boolean = False
    Private _isNewDocketToResize As Boolean = False
    Private _currentRowToResize As Integer = 0

    Private _showWarrantScanDocketsOnly As Boolean = False

    ''' <summary>
    ''' Set by SetAddTime; true only when the CreateDate field default uses the "G" format, which
    ''' includes the time of day.
    ''' </summary>
    Private _addtimetocreate As Boolean = False

    Private _addtimetomodify As Boolean = False

    Private _dontTriggerKeyDown As Boolean = False

    ''' <summary>
    ''' Shadows the inherited DoubleClick so the control can raise it with its own delegate type.
    ''' </summary>
    Public Shadows Event DoubleClick As DoubleClickEventHandler

    ''' <summary>
    ''' InitializeComponent must run before anything touches fgDockets or fgNewDocket. Any failure
    ''' from the style setup onward is caught and shown, so the control can still be created partly
    ''' initialized.
    ''' </summary>
    Public Sub New(ByVal pcCaseDockets As FENRIZA.Court.Business.cCaseDockets, Optional ByRef pcParentControl As ucCaseDocketGridControl = Nothing)
        MyBase.New(pcCaseDockets)

        ' This call is required by Windows Form Designer.
        InitializeComponent()

        If pcCaseDockets IsNot Nothing Then
            ' With a Nothing collection the refresh is skipped and _case stays Nothing.
            pcCaseDockets.Refresh()
        End If

        SetAddTime()

        ' The handler is removed before it is added, so this instance is subscribed at most once
        ' to the Shared event. The event keeps a reference to the control for as long as the
        ' handler stays attached.
        RemoveHandler cReport.SharedFinalizeStatusChanged, AddressOf HandleReportFinalized
        AddHandler cReport.SharedFinalizeStatusChanged, AddressOf HandleReportFinalized

        ' Add any initialization after the InitializeComponent() call.

        _CaseDockets = pcCaseDockets

        ' Set before the try block, which matters because the CaseDockets setter calls
        ' ParentControl.ImageControl when it is not Nothing.
        ParentControl = pcParentControl

        ' The editor's upper limit is the database's current date and time, read once at
        ' construction and not refreshed later.
        Me._DateBoxEditor.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()

        ' This is a Shared setting, so it turns off cross-thread call checks for every control in
        ' the process, not just this one.
        Control.CheckForIllegalCrossThreadCalls = False
        If Not pcCaseDockets Is Nothing Then
            _case = pcCaseDockets.ParentCase
        Else
            _case = Nothing
        End If

        Try

            Dim tmpStyle As C1.Win.C1FlexGrid.CellStyle
            ' The row-status styles derive from the grid's "Fixed" style and differ only in back
            ' color; they are looked up by these names elsewhere.
            tmpStyle = fgDockets.Styles.Add("HiddenImage", "Fixed")
            tmpStyle.BackColor = Color.Yellow
            tmpStyle.TextAlign = TextAlignEnum.LeftCenter
            tmpStyle = fgDockets.Styles.Add("HiddenDocket", "Fixed")
            tmpStyle.BackColor = Color.Red
            tmpStyle.TextAlign = TextAlignEnum.LeftCenter
            tmpStyle = fgDockets.Styles.Add("AlwaysShow", "Fixed")
            tmpStyle.BackColor = Color.Blue
            tmpStyle.TextAlign = TextAlignEnum.LeftCenter
            tmpStyle = fgDockets.Styles.Add("HiddenImagePartial", "Fixed")
            tmpStyle.BackColor = Color.Orange
            tmpStyle.TextAlign = TextAlignEnum.LeftCenter

            tmpStyle = fgDockets.Styles.Add("SealedImage", "Fixed")
            tmpStyle.BackColor = Color.FromArgb(174, 83, 185)
            tmpStyle.TextAlign = TextAlignEnum.LeftCenter

            ' The VOR styles derive from "Normal" and center an image in the cell rather than
            ' aligning text.
            tmpStyle = fgDockets.Styles.Add("VORRequired", "Normal")
            tmpStyle.BackColor = Color.WhiteSmoke
            tmpStyle.ImageAlign = ImageAlignEnum.CenterCenter

            tmpStyle = fgDockets.Styles.Add("VORRequested", "Normal")
            tmpStyle.BackColor = Color.Yellow
            tmpStyle.ImageAlign = ImageAlignEnum.CenterCenter

            tmpStyle = fgDockets.Styles.Add("VORComplete", "Normal")
            tmpStyle.BackColor = Color.LimeGreen
            tmpStyle.ImageAlign = ImageAlignEnum.CenterCenter


            fgDockets.DoubleBuffer = True

            ' Uses the database clock rather than the local one; the short-date format depends on
            ' the current culture.
            LastDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime().Date.ToShortDateString()

            _InFormLoad = True

            ' In owner-draw mode the grid's owner-draw event gets to paint the cells.
            fgDockets.DrawMode = DrawModeEnum.OwnerDraw
            ' Docket text wraps and trims at word boundaries in both the display style and the
            ' edit style.
            fgDockets.Cols(eColumnNameFGCol.DocketText).StyleDisplay.WordWrap = True
            fgDockets.Cols(eColumnNameFGCol.DocketText).Style.WordWrap = True
            fgDockets.Cols(eColumnNameFGCol.DocketText).Style.Trimming = Drawing.StringTrimming.Word
            fgDockets.Cols(eColumnNameFGCol.DocketText).StyleDisplay.Trimming = Drawing.StringTrimming.Word


            ' Both grids carry the same sort flags: date, then sequence number, both descending,
            ' so the newest entries come first.
            fgNewDocket.Cols(eColumnNameFGCol.DocketDate).Sort = SortFlags.Descending
            fgNewDocket.Cols(eColumnNameFGCol.SequenceNumber).Sort = SortFlags.Descending

            fgDockets.Cols(eColumnNameFGCol.DocketDate).Sort = SortFlags.Descending
            fgDockets.Cols(eColumnNameFGCol.SequenceNumber).Sort = SortFlags.Descending
            InitDocketColors()


            CourtGlobal.UpdateGridWithFieldDefaults(Me.fgDockets, "tblCaseDocket")
            CourtGlobal.UpdateGridWithFieldDefaults(Me.fgNewDocket, "tblCaseDocket")
            RepopulateDocketGrid()
            ' Assigning the property to itself reruns the setter so the grid layout and visibility
            ' take effect. The setter also forces the value to False when editing is off or the
            ' control is read-only.
            AllowAddNew = AllowAddNew
            GetErecordCaseDockets()
            Bind(Nothing, Nothing, True, Nothing)

            ' Checked after Bind and after the setter above, so the add-new row is prepared only
            ' when adding survived those checks.
            If AllowAddNew Then
                InitAddNewRow()
            End If

            ' The registry column starts hidden in both grids.
            ShowRegistryFlagColumn = False
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Sorts the global highlight list by JudgeID and then JudgeDocketHighlightID, so one judge's
    ''' rows form a single contiguous block between FindFirstIndexOf and FindLastIndexOf. For
    ''' example, if judge 7's rows sit at indices 4 to 6, only those three are read. When a docket
    ''' code appears twice, the entry with the lower highlight ID keeps its color and the other is
    ''' logged as a warning. With no judge, or an unknown judge, the map ends up empty. With no
    ''' CaseDockets at all, the map is left as it was.
    ''' </summary>
    Protected Sub InitDocketColors()

        If Not CaseDockets Is Nothing Then
            _docketColors.Clear()

            If CaseDockets.ParentCase.JudgeID > 0 Then
                Dim tmpPartyJudge As cPartyJudge = CourtGlobal.Globals.PartyJudges.GetByID(CaseDockets.ParentCase.JudgeID)
                If tmpPartyJudge IsNot Nothing Then
                    ' The sort reorders the shared global collection in place, so every other
                    ' reader of that list sees the new order too.
                    CourtGlobal.Globals.JudgeDocketHighlights.Sort("JudgeID,JudgeDocketHighlightID")

                    Dim firstIndex, lastIndex, i As Integer

                    firstIndex = CourtGlobal.Globals.JudgeDocketHighlights.FindFirstIndexOf("JudgeID", tmpPartyJudge.ID)
                    lastIndex = CourtGlobal.Globals.JudgeDocketHighlights.FindLastIndexOf("JudgeID", tmpPartyJudge.ID)

                    If firstIndex >= 0 AndAlso lastIndex >= 0 Then
                        For i = firstIndex To lastIndex
                            Dim tmpJudgeHighlight As cJudgeDocketHighlight = CourtGlobal.Globals.JudgeDocketHighlights.Items(i)
                            If Not _docketColors.Contains(tmpJudgeHighlight.DocketCodeID) Then
                                ' HighlightArgb is a packed 32-bit ARGB value, turned into a Color
                                ' here.
                                _docketColors.Add(tmpJudgeHighlight.DocketCodeID, Drawing.Color.FromArgb(tmpJudgeHighlight.HighlightArgb))
                            Else
                                Dim tmpDojetCodeText As String = " (Unknown Docket)"
                                Dim tmpDocketCode As cDocketCode = CourtGlobal.Globals.DocketCodes(tmpJudgeHighlight.DocketCodeID)
                                If tmpDocketCode IsNot Nothing Then
                                    tmpDojetCodeText = "Code: " + tmpDocketCode.DocketCode + " (" + tmpDocketCode.DocketText + ")"
                                End If

                                CourtGlobal.LogMessage("Duplication on Docket Highlighting Colors: Docket Code ID " & tmpJudgeHighlight.DocketCodeID.ToString() & " [" & tmpDojetCodeText & "] is duplicated for the Judge ID " & tmpPartyJudge.ID.ToString & " [" & CourtGlobal.Globals.PartyJudges.GetDisplayNameForID(tmpPartyJudge.ID) & "] check or remove tblJudgeDocketHighlights ID# " & CStr(tmpJudgeHighlight.ID), Nothing, TraceEventType.Warning, False)
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    Public Property CasePetitionID() As Integer
        Set(ByVal Value As Integer)
            _casePetitionID = Value
        End Set
        Get
            Return _casePetitionID
        End Get
    End Property

    Public ReadOnly Property DocketSorter As cDocketOrder
        Get
            Return _docketSorter
        End Get
    End Property

    ''' <summary>
    ''' whether or not we want to see the Petition ID column
    ''' aka... garnishment flag
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ShowRegistryFlagColumn() As Boolean
        Get
            ' The getter reads only fgDockets, while the setter keeps both grids in step.
            Return fgDockets.Cols("RegistryFlag").Visible
        End Get
        Set(ByVal value As Boolean)
            fgDockets.Cols("RegistryFlag").Visible = value
            fgNewDocket.Cols("RegistryFlag").Visible = value
        End Set
    End Property

    Private ReadOnly Property ERecordDocketIDs As List(Of Integer)
        Get
            Return _listERocordDocketIDS
        End Get
    End Property

    Public Property ShowDisburseFundsOnly As Boolean
        Get
            Return _showDisburseFundsOnly
        End Get
        Set(Value As Boolean)
            _showDisburseFundsOnly = Value
            ' The grid rebinds on every assignment, even when the value does not change.
            Bind(Nothing, Nothing, True, Nothing)
        End Set
    End Property

    Public Property ShowDisburseGarnishmentFundsOnly As Boolean
        Get
            Return _showDisburseGarnishmentFundsOnly
        End Get
        Set(Value As Boolean)
            _showDisburseGarnishmentFundsOnly = Value
            ' The caption is changed on fgNewDocket only, and on every assignment whether the
            ' value is True or False. When adding is off, AllowAddNew copies these captions onto
            ' fgDockets.
            fgNewDocket.Cols("RegistryFlag").Caption = "Garnishment Flag"
            Bind(Nothing, Nothing, True, Nothing)
        End Set
    End Property


    ''' <summary>
    ''' Assigning this list does not rebind; the new IDs only take effect at the next Bind.
    ''' </summary>
    Public Property WarrantCaseDocketIDs As List(Of Integer)
        Get
            Return _warrantCaseDocketIDs
        End Get
        Set(Value As List(Of Integer))
            _warrantCaseDocketIDs = Value
        End Set
    End Property

    <DescriptionAttribute("Turn on/off the ability to add new docket rows"), _
    Category("FENRIZA Docketing"), _
    DefaultValue(True)> _
    Public Property AllowAddNew() As Boolean
        Get
            Return _AllowAddNew
        End Get
        Set(ByVal Value As Boolean)
            ' Adding can never be on while editing is off or the control is read-only. For
            ' example, with AllowEditing False, assigning True still stores False.
            If Not AllowEditing Or [ReadOnly] Then Value = False
            If _AllowAddNew <> Value Then
                _AllowAddNew = Value
            End If


            If _AllowAddNew = False Then
                fgNewDocket.Visible = False
                If DocketTextBox IsNot Nothing Then
                    DocketTextBox.Visible = False
                End If
                ' Runs only while fgDockets has no fixed row. When the grid has rows, a blank row
                ' 0 is inserted first so the first docket does not become the header; the captions
                ' are then copied from fgNewDocket, which fgDockets no longer has above it.
                If fgDockets.Rows.Fixed = 0 Then
                    If fgDockets.Rows.Count > 0 Then
                        fgDockets.Rows.Insert(0)
                    End If
                    fgDockets.Rows.Fixed = 1
                    For i As Integer = 0 To fgNewDocket.Cols.Count - 1
                        fgDockets.Cols(i).Caption = fgNewDocket.Cols(i).Caption
                    Next
                End If
            Else
                If DocketTextBox IsNot Nothing Then
                    DocketTextBox.Visible = True
                End If
                fgNewDocket.Visible = True
                ' With adding on, fgNewDocket acts as the column header, so fgDockets drops its
                ' fixed row.
                fgDockets.Rows.Fixed = 0
            End If

        End Set

    End Property


    Public Property AllowEditing() As Boolean
        Get

            Return _AllowEditing
        End Get
        Set(ByVal Value As Boolean)
            _AllowEditing = Value
            _RequestedAllowEditng = Value

            ' Adding stays on if it already was, and turns on when editing is requested on a
            ' control that is not read-only. Turning editing off reaches the AllowAddNew setter
            ' after _AllowEditing is False, which forces adding off.
            AllowAddNew = AllowAddNew OrElse (_RequestedAllowEditng AndAlso Not [ReadOnly])

            ' Both flags were just set to Value, so this comes down to Value And Not ReadOnly.
            fgDockets.AllowEditing = _AllowEditing AndAlso Not [ReadOnly] AndAlso _RequestedAllowEditng
        End Set
    End Property

    Public Property CaseDockets() As FENRIZA.Court.Business.cCaseDockets
        Get
            Return _ClassObject
        End Get
        Set(ByVal Value As FENRIZA.Court.Business.cCaseDockets)
            ' Both fields are kept pointing at the same collection. The image viewer is cleared
            ' and the e-record docket IDs are reloaded, but the grid is not rebound and the
            ' highlight colors are not rebuilt here.
            _ClassObject = Value
            _CaseDockets = Value

            If ParentControl IsNot Nothing Then
                ParentControl.ImageControl.LoadNothing()
            End If

            If _ClassObject IsNot Nothing Then
                GetErecordCaseDockets()
            End If
        End Set
    End Property

    Public Property ParentControl() As ucCaseDocketGridControl
        Get
            Return _ParentCaseDocketGridControl
        End Get
        Set(value As ucCaseDocketGridControl)
            _ParentCaseDocketGridControl = value
        End Set
    End Property

    Protected Property LastDate() As String
        Get
            Return _LastDate
        End Get
        Set(ByVal Value As String)
            _LastDate = Value
        End Set
    End Property


    Public Property MultiEditing() As Boolean
        Get
            Return _multiEditing
        End Get
        Set(ByVal Value As Boolean)
            _multiEditing = Value
        End Set
    End Property


    Public ReadOnly Property DocketTextBox() As CourtControls.DocketEntryTextBox
        Get
            ' The text box is created on first access, once a parent case exists, and until then
            ' this returns Nothing. Its court type is fixed at that moment and stays the same even
            ' if CaseDockets is later replaced.
            If _DocketTextBox Is Nothing AndAlso CaseDockets IsNot Nothing AndAlso CaseDockets.ParentCase IsNot Nothing Then
                _DocketTextBox = New CourtControls.DocketEntryTextBox(CaseDockets.ParentCase.CourtType, CourtControls.DocketEntryTextBox.DocketEntryText.Short)
            End If
            Return _DocketTextBox
        End Get
    End Property

    ''' <summary>
    ''' Each flag is true only when a field default exists and its format is exactly "G"; a missing
    ''' default leaves the flag False. The constructor calls this before the grids are populated.
    ''' </summary>
    Private Sub SetAddTime()
        Dim fieldDefault As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName("tblCaseDocket", "CreateDate")
        If fieldDefault IsNot Nothing Then
            Me._addtimetocreate = (fieldDefault.FieldFormat = "G")
        Else
            Me._addtimetocreate = False
        End If

        fieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName("tblCaseDocket", "ModifyDate")
        If fieldDefault IsNot Nothing Then
            Me._addtimetomodify = (fieldDefault.FieldFormat = "G")
        Else
            Me._addtimetomodify = False
        End If
    End Sub

End Class
