' Builds the setup side of a check window. The constructor fills the check account, approval level
' and approval status dropdowns, then disables the print and approval tools. Account and level
' entries are paired by index with the ID lists _ListCheckAccountIDs and _ListApprovalLevelIDs.
' Each fill routine holds mbLoading True while it runs, which other code can test. Helpers walk
' the ucCheckItem controls in pnlCheckItems to count or clear highlights, and ThisFormEnabled
' switches all top-level controls at once.
Imports FENRIZA.Court.Business
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Core
Imports FENRIZA.Core.cAbstractUserRight
Imports FENRIZA.Core.FENRIZAModules
Imports FENRIZA.Core.cModules
Imports FENRIZA.Core.cGlobals
Imports BMD2.Framework.FileMaker
Imports System.Drawing.Printing
Imports FENRIZA.Utilities
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Constants

Partial Public Class frmChecks
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Private WithEvents ugbexCheckInfo As Infragistics.Win.Misc.UltraExpandableGroupBox
    Private WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Private WithEvents ugbSearchCriteria As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbPredetermined As Infragistics.Win.Misc.UltraGroupBox

    Private _printedchecks As New FENRIZA.Court.Business.cChecks(Database, Globals)
    Private _count As Integer = 0
    Private _total As Decimal = 0
    Private _CheckAccountID As Integer = 0
    Private _CheckAccountApprovalLevelID As Integer = 0
    Private _CheckAccountApprovalStatus As String = ""
    ''' <summary>
    ''' Set True by each setup routine and reset in its Finally block, so it goes back to False even
    ''' when filling fails.
    ''' </summary>
    Private mbLoading As Boolean = False
    Private _LastSql As String = String.Empty
    Private _Enabled As Boolean = True
    Private mbControl As Boolean = False
    Private _StartingSeqNumSet As Boolean = False
    Private _suppressGridRefresh As Boolean = False
    Private _GridRefreshCount As Integer = 0
    Private ListOfSearchFields As New List(Of String)
    Private mbloadingsearch As Boolean = False
    Private mbSettingDatePicker As Boolean = False
    Private mbSettingTextBox As Boolean = False
    Private PreDeterminedQueries As New FENRIZA.Court.Business.cQueries(Database, Globals)
    Private _bSuppressGridRefresh As Boolean = False

    Public Sub New()
        MyBase.New()    ' This call is required by the Windows Form Designer.

        InitializeComponent()   ' Add any initialization after the InitializeComponent() call.

        'VS2005 update recommended to enable double buffering
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.DoubleBuffer, True)

        'setup some optional items
        SetupCheckTypesAndQueryFields()
        ' Runs while _CheckAccountID is still 0, so unless AllowCheckOptionsOnAllAccounts is on,
        ' only the Select All entry gets added here.
        SetupApprovalLevels()
        SetupApprovalStatuses()
        InitializeToolVisibility()

        _toolstripHandler = AddressOf toolClick
    End Sub

    Private Property ThisFormEnabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
            ' The setter stores the value before applying it, so the getter and the controls'
            ' state agree.
            SetControlsEnabled(_Enabled)
        End Set
    End Property

    Public Property CheckAccountID() As Integer
        Get
            Return _CheckAccountID
        End Get
        Set(value As Integer)
            _CheckAccountID = value
        End Set
    End Property

    Private Sub SetControlsEnabled(ByVal pEnabled As Boolean)
        ' The form takes focus first, so no child keeps input focus while it is being disabled.
        Me.Focus()
        ' Only direct children are touched; nested controls follow their container's Enabled
        ' state.
        For Each ctrl As Control In Me.Controls
            ctrl.Enabled = pEnabled
        Next
    End Sub

    Private Function NumberChecksSelected() As Integer
        Dim selectedCount As Integer = 0
        ' Only ucCheckItem controls with Highlight set are counted; other control types are
        ' skipped, and an empty panel gives 0.
        For Each ctrl As Control In pnlCheckItems.Controls
            If TypeOf ctrl Is ucCheckItem AndAlso CType(ctrl, ucCheckItem).Highlight Then
                selectedCount += 1
            End If
        Next
        Return selectedCount
    End Function

    Private Sub UnHighLightAll()
        For Each ctrl As Control In pnlCheckItems.Controls
            If TypeOf ctrl Is ucCheckItem Then
                CType(ctrl, ucCheckItem).Highlight = False
            End If
        Next
    End Sub

    Private Sub InitializeToolVisibility()
        btnPrint.Enabled = False
        btnApproveDisapprove.Enabled = False
        ' Hidden as well as disabled, so enabling it later still leaves it out of view.
        btnApproveDisapprove.Visible = False    'I now longer plan to use this but keeping it in just in case someone wants it back as an option...
        btnApprove.Enabled = False
        btnDisapprove.Enabled = False

        mnuPrintApprovals.Enabled = False
        mnuPrintApprovals.Visible = False

        cbApprovalLevel.Enabled = False
        cbApprovalStatus.Enabled = False
        lblPendingApproval.Enabled = False
        lblStatus.Enabled = False
    End Sub

    Private Sub SetupCheckTypesAndQueryFields()

        mbLoading = True

        Try

            'rewrote to use new cCheckAccount structure, will only show accounts where active and IsVisible equal true
            Dim newAccount As cCheckAccount = Nothing

            ' Created on first use and never cleared here, so a second call appends to the
            ' existing entries.
            If _ListCheckAccountIDs Is Nothing Then
                _ListCheckAccountIDs = New List(Of Integer)
            End If

            ' "ALL" is paired with ID 0, keeping dropdown index i matched to
            ' _ListCheckAccountIDs(i): "ALL" is index 0 and the first permitted account is index
            ' 1.
            If Globals.Settings.EnableSelectAllCheckAccounts Then
                cbCheckAccount.Items.Add("ALL")
                _ListCheckAccountIDs.Add(0)
            End If

            For i As Integer = 0 To Globals.CheckAccounts.Count - 1
                'If statement added here to only show active accounts
                newAccount = Globals.CheckAccounts.Items(i)
                If newAccount.Active = True Then
                    'Ensure check access rights for account.
                    If newAccount.RightName.Trim.Length = 0 OrElse CurrentUser.Rights.CanAccess(newAccount.RightName) Then
                        ' For a duplicate account name, only the first account keeps its entry and
                        ' ID; the later account's ID is not listed.
                        If Not cbCheckAccount.Items.Contains(Globals.CheckAccounts.Items(i).AccountName) Then
                            cbCheckAccount.Items.Add(Globals.CheckAccounts.Items(i).AccountName)
                            _ListCheckAccountIDs.Add(Globals.CheckAccounts.Items(i).CheckAccountID)
                        End If
                    End If
                End If
            Next

        Catch pException As Exception

            ' The error is shown and not rethrown; mbLoading is still reset.
            ShowError(pException, "")

        Finally

            mbLoading = False

        End Try

    End Sub

    Private Sub SetupApprovalLevels()

        mbLoading = True

        Try

            ' Together with the next check, this leaves the list existing and empty, whatever its
            ' prior state.
            If Not _ListApprovalLevelIDs Is Nothing AndAlso _ListApprovalLevelIDs.Count > 0 Then
                _ListApprovalLevelIDs.Clear()
            End If

            If _ListApprovalLevelIDs Is Nothing Then
                _ListApprovalLevelIDs = New List(Of Integer)
            End If

            cbApprovalLevel.Items.Clear()
            cbApprovalLevel.Items.Add("Select All")
            ' Index 0 "Select All" is paired with ID 0, matching the account list's convention.
            _ListApprovalLevelIDs.Add(0)

            Dim approvalLevels As List(Of cCheckAccountApprovalLevel) = Nothing

            ' With a positive account ID and the setting off, only that account's levels are used.
            ' With the setting on, every account's levels are used, ordered by ApprovalRank. With
            ' ID 0 and the setting off, approvalLevels stays Nothing.
            If _CheckAccountID > 0 AndAlso Globals.Settings.AllowCheckOptionsOnAllAccounts = False Then
                approvalLevels = (From x In CourtGlobal.Globals.CheckAccountApprovalLevels Where x.CheckAccountID = _CheckAccountID Select x _
                  Order By x.ApprovalRank).ToList
            ElseIf Globals.Settings.AllowCheckOptionsOnAllAccounts Then
                approvalLevels = (From x In CourtGlobal.Globals.CheckAccountApprovalLevels Order By x.ApprovalRank).ToList
            End If



            ' In that case the dropdown keeps only "Select All" and its selection is not set.
            If approvalLevels Is Nothing OrElse approvalLevels.Count = 0 Then
                'do not build dropdown for other users...
            Else

                For i As Integer = 0 To approvalLevels.Count - 1

                    ' Loads one cApprovalLevel per row to get its display text. The ID stored is
                    ' CheckAccountApprovalLevelID, not the ApprovalLevelID used for the load.
                    Dim approvalLevel As New cApprovalLevel(Globals.Database, Globals)

                    approvalLevel.Load(approvalLevels.ElementAt(i).ApprovalLevelID)

                    cbApprovalLevel.Items.Add(approvalLevel.ApprovalLevelText)
                    _ListApprovalLevelIDs.Add(approvalLevels.ElementAt(i).CheckAccountApprovalLevelID)
                Next i

                ' Selected while mbLoading is still True.
                cbApprovalLevel.SelectedIndex = 0

            End If


        Finally
            ' There is no Catch here, so a failure while loading levels reaches the caller after
            ' the flag is reset.
            mbLoading = False
        End Try

    End Sub

    Private Sub SetupApprovalStatuses()

        mbLoading = True

        Try

            ' Fixed entries with no ID list: index 0 Select All, 1 Rejected, 2 On-Hold, 3
            ' Approved.
            cbApprovalStatus.Items.Clear()
            cbApprovalStatus.Items.Add("Select All")
            cbApprovalStatus.Items.Add("Rejected")
            cbApprovalStatus.Items.Add("On-Hold")
            cbApprovalStatus.Items.Add("Approved")
            cbApprovalStatus.SelectedIndex = 0

        Finally
            mbLoading = False
        End Try

    End Sub

End Class
