' Hosts an admin form with a main grid (fg) and a child grid (fgChildren), fed by the binding
' sources bsAdmin and bsChildren. The constructor takes a query key, keeps its second
' underscore-separated segment, and tags each control name with it. SetTools sets toolbar buttons
' from the active query's permissions and the form's ReadOnly flag, then rebuilds their tooltips
' from the configured key bindings. On activation the form sets its MDI tab icon and clears the
' wait cursor. On closing it saves pending changes for both binding sources, saves the layout for
' both flag values, and clears the globals tied to _sTable.
Option Explicit On

Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports CourtDataLayer
Imports CourtDataLayer.Extensions
Imports FENRIZA.Court.Business
Imports FENRIZALib.Extensions
Imports DradaNo
Imports FENRIZA.eRecord.Business

Partial Public Class frmAdmin : Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

#Region " Controls "
    Private WithEvents UltraDockManager1 As Infragistics.Win.UltraWinDock.UltraDockManager
    Private WithEvents _frmAdminUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Private WithEvents _frmAdminUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Private WithEvents _frmAdminUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Private WithEvents _frmAdminUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Private WithEvents _frmAdminAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Private WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Private WithEvents ugQA As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents ug As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
#End Region

#Region " Variables "
    Private _bJustDeleted As Boolean = False
    Private _bSaveLayout As Boolean = True
    Private _Currentcol As Int32 = 0
    Private _CurrentRow As Int32 = 0
    Private _MaxAutosizedRows As Integer = 0
    Private _sActiveFilter As String = ""
    Private _sActiveFilterValue As String = ""
    Private _sChildTable As String = String.Empty
    Private _sQueryKey As String = String.Empty
    Private _sTable As String = String.Empty
    Private _UpdatedCol As Int32 = 0
    Private _FindRowCol As New Point(0, 0)
    Private _UpdatedRow As Int32 = 0
    Private _passwordEditor As New MaskedTextBox()
#End Region

#Region " Sorting Variables "
    ''' <summary>
    ''' Sort state is kept in separate fields for the main grid and, below, for the child grid; each
    ''' starts Descending on column 0.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _Sorting As Boolean = False
    Private _SortOrder As SortFlags = SortFlags.Descending
    Private _LastSortCol As Integer = 0

    Private _sortOrderChild As SortFlags = SortFlags.Descending
    Private _lastSortColumChild As Integer = 0

    Private _sortColumn As Integer = 0
    Private _SizingColumn As Boolean = False
    Private _MovingColumn As Boolean = False
    Private _FilteringColumn As Boolean = False
#End Region

#Region " Embed Word "
    Private _editors As List(Of Windows.frmWordEditor) = New List(Of Windows.frmWordEditor)()
#End Region

#Region " Exposed Properties "
    ''' <summary>
    ''' Returns whichever grid has focus, or Nothing when neither does, so callers must handle
    ''' Nothing, for example when a toolbar button holds focus.
    ''' </summary>
    Private ReadOnly Property FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
        Get
            If (fg.Focused) Then
                Return fg
            ElseIf (fgChildren.Focused) Then
                Return fgChildren
            End If
            Return Nothing
        End Get
    End Property

#End Region

#Region " Methods "
    '6/22/12
    'Changed to take a query key instead of a table name
    Public Sub New(psQueryKey As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Dim sQueryKey() As String
        ' Only the second segment is used, so "Admin_tblFee" gives "tblFee" and any later segments
        ' are ignored; a key without an underscore makes index 1 throw IndexOutOfRangeException.
        sQueryKey = psQueryKey.Split("_"c)
        _sQueryKey = sQueryKey(1)
        ' Add any initialization after the InitializeComponent() call.
        For Each ctrl As Control In Controls
            ' Only the form's direct child controls are renamed; controls nested inside containers
            ' keep their designer names.
            ctrl.Name = $"{ctrl.Name}_{_sQueryKey}"
        Next
        ' This is an exact, case-sensitive match, unlike the trimmed, lowercased key checks in
        ' SetTools.
        If _sQueryKey = "DocumentTemplate" Then
            Me.EditTemplateButton.Visible = True

            Me.AddTemplateButton.Visible = True
            ' For document templates, the template-specific add button takes the place of the
            ' generic Add.
            Me.btnAdd.Visible = False
        End If

    End Sub

    Public Sub SetTools()
        If Not _ActiveQuery Is Nothing Then
            ' Add needs all three conditions: the query allows adds, the form is not read-only,
            ' and no "NoAdd" program control exists. The child Add uses the same rule.
            btnAdd.Enabled = (_ActiveQuery.CanAdd() AndAlso
                              Not [ReadOnly] AndAlso
                              Not _ActiveQuery.ProgramControlExists("NoAdd"))
            btnAddChild.Enabled = (_ActiveQuery.CanAdd() AndAlso
                              Not [ReadOnly] AndAlso
                              Not _ActiveQuery.ProgramControlExists("NoAdd"))

            btnDelete.Enabled = (_ActiveQuery.CanDelete() AndAlso
                              Not [ReadOnly] AndAlso
                              Not _ActiveQuery.ProgramControlExists("NoDelete"))
            btnDeleteChild.Enabled = (_ActiveQuery.CanDelete() AndAlso
                              Not [ReadOnly] AndAlso
                              Not _ActiveQuery.ProgramControlExists("NoDelete"))
            ' Copy follows Add because a copy creates a new row.
            btnCopy.Enabled = btnAdd.Enabled
            btnEdit.Enabled = (_ActiveQuery.CanUpdate() AndAlso
                               Not [ReadOnly])
            ' Because the key is trimmed and lowercased, " TblFee " also matches; the button also
            ' needs the current user's access right.
            btnUpdateFeesPerStatute.Visible = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("UpdateFeesPerStatuteChange") AndAlso _ActiveQuery.QueryKey.Trim.ToLower = "tblfee"
            btnEditNotificationType.Visible = _ActiveQuery.QueryKey.Trim.ToLower = "tblnotificationtype"
            ViewAuditRow.Enabled = CourtGlobal.Globals.LoggedInParty.Rights.CanAccess("ViewAuditHistory")
        Else
            ' With no active query, every row tool is disabled and the fee-update button is
            ' hidden.
            btnAdd.Enabled = False
            btnAddChild.Enabled = False
            btnDelete.Enabled = False
            btnDeleteChild.Enabled = False
            btnCopy.Enabled = False
            btnEdit.Enabled = False
            btnEditNotificationType.Enabled = False
            btnUpdateFeesPerStatute.Visible = False
            ViewAuditRow.Enabled = False
        End If

        ' Grid editing follows ReadOnly whether or not a query is active.
        fg.AllowEditing = Not [ReadOnly]
        fgChildren.AllowEditing = Not [ReadOnly]

        ' Tooltips are rebuilt on every call, so changed key bindings appear the next time
        ' SetTools runs.
        SetToolTipsAccordingTo_tblCommandMap()

    End Sub

    Private Sub SetToolTipsAccordingTo_tblCommandMap()
        ' The key binding's text is comma-separated, so each comma becomes "+", turning "A, B"
        ' into "A+ B".
        btnAdd.ToolTipText = "Add New Item ( " + CourtGlobal.CourtKeys.AddRow.ToString.Replace(",", "+") + " )"
        btnAddChild.ToolTipText = "Add New Item ( " + CourtGlobal.CourtKeys.AddRow.ToString.Replace(",", "+") + " )"
        btnDelete.ToolTipText = "Delete Selected Row ( " + CourtGlobal.CourtKeys.DeleteRow.ToString.Replace(",", "+") + " )"
        btnDeleteChild.ToolTipText = "Delete Selected Row ( " + CourtGlobal.CourtKeys.DeleteRow.ToString.Replace(",", "+") + " )"

        btnEdit.ToolTipText = "Edit Row ( " + CourtGlobal.CourtKeys.ShowDetail.ToString.Replace(",", "+") + " )"
        btnEditChild.ToolTipText = "Edit Row ( " + CourtGlobal.CourtKeys.ShowDetail.ToString.Replace(",", "+") + " )"
        btnEditNotificationType.ToolTipText = "Edit Notification Type"

        ViewAuditRow.ToolTipText = "View Audit History of Selected Row ( " + CourtGlobal.CourtKeys.ViewAudit.ToString.Replace(",", "+") + " )"

    End Sub

#End Region

#Region " Events "
    Private Sub frmAdmin_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The tab icon is set only when the form is hosted in frmMain, and only if the tab has no
        ' image yet, so an existing image is never overwritten.
        If Me.MdiParent IsNot Nothing AndAlso TypeOf Me.MdiParent Is frmMain Then
            Dim frmMdiParent As frmMain = CType(Me.MdiParent, frmMain)
            Dim currentTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = frmMdiParent.utMDI.TabFromForm(Me)
            If currentTab IsNot Nothing AndAlso currentTab.Settings.TabAppearance.Image Is Nothing Then
                currentTab.Settings.TabAppearance.Image = My.Resources.Toolbox_Metal_24
            End If
        End If
        ' The wait cursor is cleared on every activation, including repeat ones.
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub frmAdmin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both binding sources are saved before the layouts, so pending edits are written even if
        ' saving a layout fails afterward.
        SaveChanges(bsAdmin)
        SaveChanges(bsChildren)
        SaveLayout(False)
        SaveLayout(True)
        ' Globals for _sTable are cleared last, after saves that may still need them.
        CourtGlobal.Globals.ClearGlobals(_sTable)
    End Sub
#End Region
End Class
