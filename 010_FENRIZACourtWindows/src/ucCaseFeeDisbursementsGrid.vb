' Shows a case fee's disbursements in a C1FlexGrid, one row per disbursement, and writes user
' edits back to those disbursement objects. BindData clears the grid down to its header row and
' calls AddFeeDisbursementRow for each disbursement, which stores the object in the row's UserData
' and fills the cells through RefreshRow. AfterEdit copies an edited cell into the object's field
' of the same column name, and for the waive reason it calls SetWaived, which stamps waiver data
' and saves the parent fee. A toolbar combo and WaiveAll apply one waive reason to every
' disbursement at once. The _bUpdating flag is raised around each of these passes and exposed
' through Updating, while ReadOnly gates editing, the toolbar and the row colours.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports C1.win.C1FlexGrid
Imports FENRIZA.Court.Windows.CourtGlobal
Imports System.Collections.ObjectModel

Public Class ucCaseFeeDisbursementsGrid
    Inherits DradaNo.FENRIZABaseCollectionUC

#Region "Declarations..."
    ''' <summary>
    ''' Each value is used directly as a grid column index, so the order must match the grid's
    ''' column layout. Index 0 holds the row number that RefreshRow writes as text such as "3.".
    ''' </summary>
    Private Enum eCol
        RowIndicator = 0
        WaivedReason = 1
        DisbursementCode = 2
        GLNumber = 3
        GLDescription = 4
        CalculatedAmount = 5
        DisburseAmount = 6
        LienAmount = 7
        AmountPaid = 8
        WaivedAmount = 9
        AmountOutstanding = 10
        WaivedDate = 11
        FSReference = 12
        PaymentPriority = 13
        Inactive = 14
    End Enum

    ''' <summary>
    ''' WithEvents lets _CaseFee_ChildChanged react to the fee's disbursements. Setting the field to
    ''' Nothing in Disposed unhooks that handler.
    ''' </summary>
    Private WithEvents _CaseFee As cCaseFee = Nothing
    Private mbLoading As Boolean = False
    Private miPreviousRow As Integer = 0
    Private miPreviousCol As Integer = 0
    ''' <summary>
    ''' True while this control writes to the grid or to the disbursements itself. Outside code
    ''' reads it through Updating to tell these writes apart from user edits.
    ''' </summary>
    Private _bUpdating As Boolean = False
    ''' <summary>
    ''' Only ever set to True in this code, after a committed cell edit. Whoever reads it is
    ''' responsible for resetting it.
    ''' </summary>
    Public FeeDisbursementChanged As Boolean = False
#End Region

    ''' <summary>
    ''' The base class receives the collection before InitializeComponent runs. The field is set
    ''' directly rather than through CaseFee, so no binding happens here; the grid is filled in
    ''' Load.
    ''' </summary>
    Public Sub New(ByRef pcCaseFee As cCaseFee)
        MyBase.New(pcCaseFee.CaseFeeDisbursements)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _CaseFee = pcCaseFee
    End Sub

#Region "Properties..."
    ''' <summary>
    ''' The setter takes the fee's disbursement collection through CaseFeeDisbursements, which
    ''' rebinds the grid at once. It shows the Inactive column only when the collection reports
    ''' inactive disbursements. Assigning Nothing leaves the current rows in place.
    ''' </summary>
    Public Property CaseFee As cCaseFee
        Get
            Return _CaseFee
        End Get
        Set(ByVal Value As cCaseFee)
            _CaseFee = Value
            If _CaseFee IsNot Nothing Then
                CaseFeeDisbursements = _CaseFee.CaseFeeDisbursements
                fgFeeDisbursements.Cols(eCol.Inactive).Visible = CaseFeeDisbursements.HasInactiveDisbursements
            End If
        End Set
    End Property

    Public ReadOnly Property Updating As Boolean
        Get
            Return _bUpdating
        End Get
    End Property

    ''' <summary>
    ''' Backed by the base class's ClassObject. Every assignment rebuilds the grid through BindData.
    ''' </summary>
    Public Property CaseFeeDisbursements As cCaseFeeDisbursements
        Get
            Return ClassObject
        End Get
        Set(ByVal Value As cCaseFeeDisbursements)
            ClassObject = Value
            BindData()
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The disbursement collection is saved before the base save runs, and the base save's result
    ''' is returned.
    ''' </summary>
    Public Overrides Function Save() As Integer
        CaseFeeDisbursements.Save()

        Return MyBase.Save
    End Function

    ''' <summary>
    ''' Refreshes only the grid's current row when a bound item changes. The refresh is skipped
    ''' after the grid is disposed and while the case fee reports a single or full waive in
    ''' progress.
    ''' </summary>
    Private Sub ucCaseFeeDisbursementsGrid_BaseItemChanged(sender As Object, e As BaseItemChangedEventArgs) Handles Me.BaseItemChanged
        If Not fgFeeDisbursements.IsDisposed Then
            If Not CaseFee.WaivingFeeDisbursement AndAlso Not CaseFee.WaivingAllFeeDisbursements Then
                RefreshRow(fgFeeDisbursements.Row)
            End If
        End If
    End Sub

    Private Sub ucCaseFeeDisbursementsGrid_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        _CaseFee = Nothing
    End Sub

    ''' <summary>
    ''' Enables or disables the whole toolbar and turns the cell background grey for read-only mode
    ''' or white for editable mode.
    ''' </summary>
    Private Sub ucCaseFeeDisbursementsGrid_ReadOnlyChanged(sender As Object, e As EventArgs) Handles Me.ReadOnlyChanged
        SetToolPermissions()

        If [ReadOnly] = True Then
            fgFeeDisbursements.Styles("Normal").BackColor = System.Drawing.SystemColors.Control
            fgFeeDisbursements.Styles("Alternate").BackColor = System.Drawing.SystemColors.Control
        Else
            fgFeeDisbursements.Styles("Normal").BackColor = System.Drawing.SystemColors.Window
            fgFeeDisbursements.Styles("Alternate").BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' Defines the named cell styles once, then builds the waive dropdown, binds the data and
    ''' applies permissions in that order. mbLoading stays True for the whole load, even if a step
    ''' throws.
    ''' </summary>
    Private Sub ucCaseFeeDisbursementsGrid_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim rCellStyle As CellStyle

        Try
            mbLoading = True

            ' The foreground matches the background, so any text in a cell with this style cannot
            ' be seen.
            rCellStyle = fgFeeDisbursements.Styles.Add("NoCell")
            rCellStyle.Border.Style = BorderStyleEnum.None
            rCellStyle.BackColor = System.Drawing.Color.AliceBlue
            rCellStyle.ForeColor = System.Drawing.Color.AliceBlue

            rCellStyle = fgFeeDisbursements.Styles.Add("WaivedReason")
            rCellStyle.DataType = Type.GetType("System.String")
            ' The waive reason list comes from the field defaults for tblCaseFeeDisbursement. With
            ' no default or an empty list, the column stays a plain string cell. A list starting
            ' with "-" or "#" becomes a DataMap through GetDataMap; any other list is used as the
            ' cell's ComboList.
            Dim oFieldDefaults As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName("WaivedReason", "tblCaseFeeDisbursement")
            If oFieldDefaults Is Nothing OrElse oFieldDefaults.ComboListValue = String.Empty Then
            Else
                If oFieldDefaults.ComboListValue.StartsWith("-") OrElse oFieldDefaults.ComboListValue.StartsWith("#") Then
                    rCellStyle.DataMap = GetDataMap(oFieldDefaults)
                Else
                    rCellStyle.ComboList = oFieldDefaults.ComboListValue
                End If
            End If
            rCellStyle = Nothing

            rCellStyle = fgFeeDisbursements.Styles.Add("Currency")
            rCellStyle.DataType = Type.GetType("System.Decimal")
            rCellStyle.Format = "$#,##0.00"
            rCellStyle.TextAlign = TextAlignEnum.RightCenter

            rCellStyle = fgFeeDisbursements.Styles.Add("NoEditCurrency")
            rCellStyle.Border.Style = BorderStyleEnum.None
            rCellStyle.BackColor = System.Drawing.Color.AliceBlue
            rCellStyle.DataType = Type.GetType("System.Decimal")
            rCellStyle.Format = "$#,##0.00"
            rCellStyle.TextAlign = TextAlignEnum.RightCenter

            rCellStyle = fgFeeDisbursements.Styles.Add("NoEditString")
            rCellStyle.Border.Style = BorderStyleEnum.None
            rCellStyle.BackColor = System.Drawing.Color.AliceBlue
            rCellStyle.DataType = Type.GetType("System.String")

            ' Same hidden look as NoCell, typed as string. RefreshRow gives it to the Inactive
            ' cell of rows that have no inactive date.
            rCellStyle = fgFeeDisbursements.Styles.Add("Nothing")
            rCellStyle.Border.Style = BorderStyleEnum.None
            rCellStyle.BackColor = System.Drawing.Color.AliceBlue
            rCellStyle.ForeColor = System.Drawing.Color.AliceBlue
            rCellStyle.DataType = Type.GetType("System.String")

            InitToolbarWaivedDropDown()

            BindData()

            SetToolPermissions()
        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' The column's Name doubles as the field name, so grid column names must equal
    ''' cCaseFeeDisbursement field names. For example, an edit in the DisburseAmount column writes
    ''' oRow("DisburseAmount") into FieldByName("DisburseAmount"). Rows without a bound disbursement
    ''' are ignored.
    ''' </summary>
    Private Sub fgFeeDisbursements_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgFeeDisbursements.AfterEdit
        ' *****************************************************************
        ' Save the updated data to the collection.
        ' *****************************************************************
        Dim oRow As Row = fgFeeDisbursements.Rows(fgFeeDisbursements.Row)
        If oRow.UserData IsNot Nothing Then
            _bUpdating = True

            CType(oRow.UserData, cCaseFeeDisbursement).FieldByName(fgFeeDisbursements.Cols(fgFeeDisbursements.Col).Name) = oRow(fgFeeDisbursements.Cols(fgFeeDisbursements.Col).Name)

            ' Of the editable columns, only the waive reason does extra work after the copy;
            ' SetWaived stamps who waived and when, then saves.
            Select Case fgFeeDisbursements.Col
                Case eCol.WaivedReason
                    SetWaived()
                Case eCol.DisburseAmount
                Case eCol.WaivedDate
            End Select

            FeeDisbursementChanged = True

            _bUpdating = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps keyboard movement on the editable columns WaivedReason and DisburseAmount. Tab or
    ''' Right from WaivedReason goes to DisburseAmount in the same row. From any other column it
    ''' goes to WaivedReason on the next row, and on the last row it wraps to cell (1,1). For
    ''' example, with three data rows (Rows.Count = 4), Tab on row 3 in DisburseAmount selects row
    ''' 1, column 1.
    ''' </summary>
    Private Sub fgFeeDisbursements_KeyDown(sender As Object, e As KeyEventArgs) Handles fgFeeDisbursements.KeyDown
        Select Case e.KeyData
            Case Keys.Tab, Keys.Right
                If fgFeeDisbursements.Col = eCol.DisburseAmount AndAlso fgFeeDisbursements.Row = fgFeeDisbursements.Rows.Count - 1 Then
                    fgFeeDisbursements.Select(1, 1)
                Else
                    If fgFeeDisbursements.Row = fgFeeDisbursements.Rows.Count - 1 Then
                        ' *****************************************************************
                        ' At last row and column (col=DisburseAmount, row=last)...
                        ' *****************************************************************
                        If fgFeeDisbursements.Col = eCol.WaivedReason Then
                            fgFeeDisbursements.Select(fgFeeDisbursements.Row, eCol.DisburseAmount)
                        Else
                            fgFeeDisbursements.Select(1, 1)
                        End If
                    Else
                        ' *****************************************************************
                        ' Back to left column going down-
                        ' *****************************************************************
                        If fgFeeDisbursements.Col = eCol.WaivedReason Then
                            fgFeeDisbursements.Select(fgFeeDisbursements.Row, eCol.DisburseAmount)
                        Else
                            fgFeeDisbursements.Select(fgFeeDisbursements.Row + 1, eCol.WaivedReason)
                        End If
                    End If
                End If

                ' Marking the key handled stops the grid's own Tab and arrow movement from also
                ' running.
                e.Handled = True

            ' Left or Shift+Tab from WaivedReason moves to the previous row's DisburseAmount. This
            ' happens only from row 2 down, because row 1 is the first data row. From
            ' DisburseAmount it moves back to WaivedReason. Other columns keep the grid's default
            ' behaviour.
            Case Keys.Left, Keys.Shift Or Keys.Tab
                Select Case fgFeeDisbursements.Col
                    Case eCol.WaivedReason
                        If fgFeeDisbursements.Row >= 2 Then
                            fgFeeDisbursements.Select(fgFeeDisbursements.Row - 1, eCol.DisburseAmount)
                        End If

                        e.Handled = True

                    Case eCol.DisburseAmount
                        fgFeeDisbursements.Select(fgFeeDisbursements.Row, eCol.WaivedReason)

                        e.Handled = True

                End Select

            ' Delete on the waive reason cell clears it and runs SetWaived; the key is left
            ' unhandled.
            Case Keys.Delete
                Select Case fgFeeDisbursements.Col
                    Case eCol.WaivedReason
                        If [ReadOnly] = True Then Exit Sub
                        fgFeeDisbursements.Rows(fgFeeDisbursements.Row)(eCol.WaivedReason) = String.Empty
                        SetWaived()

                        ' The date is cleared only if the reason is still empty afterwards.
                        ' SetWaived puts the old reason back when the user declines the override.
                        If String.IsNullOrEmpty(CStr(fgFeeDisbursements.Rows(fgFeeDisbursements.Row)(eCol.WaivedReason))) Then
                            fgFeeDisbursements.Rows(fgFeeDisbursements.Row)(eCol.WaivedDate) = Nothing
                        End If
                End Select
        End Select
    End Sub

    Private Sub fgFeeDisbursements_KeyDownEdit(sender As Object, e As KeyEditEventArgs) Handles fgFeeDisbursements.KeyDownEdit
        Dim kc As Keys = e.KeyData
    End Sub

    ''' <summary>
    ''' Any selection that lands outside the three editable columns is sent to DisburseAmount on the
    ''' same row. The nested Select raises this event again, but that pass lands on DisburseAmount
    ''' and stops.
    ''' </summary>
    Private Sub fgFeeDisbursements_RowColChange(sender As Object, e As EventArgs) Handles fgFeeDisbursements.RowColChange
        Select Case fgFeeDisbursements.Col
            Case eCol.WaivedReason
            Case eCol.DisburseAmount
            Case eCol.WaivedDate
            Case Else
                fgFeeDisbursements.Select(fgFeeDisbursements.Row, eCol.DisburseAmount)
        End Select

        miPreviousCol = fgFeeDisbursements.Col
        miPreviousRow = fgFeeDisbursements.Row
    End Sub

    ''' <summary>
    ''' Cancels editing while the grid is being disposed, and for header rows or out-of-range rows.
    ''' Every column other than WaivedReason, DisburseAmount and WaivedDate is cancelled in the Case
    ''' Else branch.
    ''' </summary>
    Private Sub fgFeeDisbursements_StartEdit(sender As Object, e As RowColEventArgs) Handles fgFeeDisbursements.StartEdit
        If fgFeeDisbursements.IsDisposed OrElse fgFeeDisbursements.Disposing Then
            e.Cancel = True

            Exit Sub
        ElseIf e.Row < fgFeeDisbursements.Rows.Fixed OrElse e.Row >= fgFeeDisbursements.Rows.Count Then
            e.Cancel = True

            Exit Sub
        End If

        Select Case fgFeeDisbursements.Col
            Case eCol.WaivedReason
                If [ReadOnly] = True Then
                    e.Cancel = True

                    Exit Sub
                End If

            Case eCol.DisburseAmount
                If [ReadOnly] = True Then
                    e.Cancel = True

                    Exit Sub
                End If

                ' The disburse amount is locked when the disbursement disallows grid editing. It
                ' is also locked when the parent fee already has any payment or waiver, unless the
                ' fee is a drawdown fee. For example, with AmountPaid = 10 and DrawdownFee = False
                ' the edit is cancelled with a message; with DrawdownFee = True it is allowed.
                Dim oCaseFeeDisbursement As cCaseFeeDisbursement = TryCast(fgFeeDisbursements.Rows(e.Row).UserData, cCaseFeeDisbursement)
                If oCaseFeeDisbursement IsNot Nothing Then
                    e.Cancel = Not oCaseFeeDisbursement.AllowEditInCaseFeesGrid
                    If e.Cancel = True Then
                        MessageBox.Show("The disburse amount may not be edited.", "Edit Disabled", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End If

                    Dim oCaseFee As cCaseFee = oCaseFeeDisbursement.ParentCaseFee
                    If oCaseFee IsNot Nothing Then
                        If oCaseFee.AmountPaid > 0 OrElse oCaseFee.WaivedAmount > 0 Then
                            e.Cancel = Not oCaseFee.DrawdownFee
                        End If
                    End If
                    If e.Cancel = True Then
                        MessageBox.Show("This disbursement cannot be modified because its parent fee has been partially paid or waived.", "Disbursement Cannot Be Modified", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End If
                Else
                    ' A row without a bound disbursement is left editable; only the handler exits.
                    oCaseFeeDisbursement = Nothing
                    Exit Sub
                End If

            Case eCol.WaivedDate
                If [ReadOnly] = True Then
                    e.Cancel = True

                    Exit Sub
                End If

                ' The waive date can be edited only after the row's disbursement has a waive
                ' reason.
                Dim oRow As Row = fgFeeDisbursements.Rows(fgFeeDisbursements.Row)
                If oRow.UserData IsNot Nothing Then
                    If CType(oRow.UserData, cCaseFeeDisbursement).WaivedReason = String.Empty Then
                        e.Cancel = True

                        Exit Sub
                    End If
                End If

            Case Else
                e.Cancel = True
        End Select

    End Sub

    ''' <summary>
    ''' Applies the toolbar combo's reason to every disbursement. The steps are confirm, check
    ''' rights when clearing, resolve the date, update each item, save the fee once, then rebind the
    ''' grid. The wait cursor is switched off on every exit path shown.
    ''' </summary>
    Public Sub WaiveAll()
        ' *****************************************************************
        ' Perform validation here...
        ' *****************************************************************
        If [ReadOnly] = True Then
            Exit Sub
        End If

        ' When nothing is selected, the reason code stays empty and the text stays "(Not Waived)",
        ' so the call acts as an undo-all.
        Dim oValueListItem As Infragistics.Win.ValueListItem = CType(utmMain.Tools("cboWaiveReason"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem
        Dim sReason As String = ""
        Dim sDescription As String = "(Not Waived)"

        If oValueListItem IsNot Nothing Then
            sReason = FENRIZALib.StringUtils.GetString(oValueListItem.DataValue, "")
            sDescription = oValueListItem.DisplayText
        End If

        System.Windows.Forms.Application.UseWaitCursor = True

        If MessageBox.Show("Are you sure you wish to Waive All items (Set to: " & sDescription & ")?", _
                           "Waive All?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
            System.Windows.Forms.Application.UseWaitCursor = False

            Exit Sub
        End If

        ' Clearing all waivers needs the WaiveFees right through CheckRights. The test compares
        ' display text, which matches the "(Not Waived)" item that InitToolbarWaivedDropDown adds
        ' first.
        If sDescription = "(Not Waived)" Then
            System.Windows.Forms.Application.UseWaitCursor = False
            If Not (CheckRights(CaseFee.ToBaseItem, "Undo All Waive Fee", "WaiveFees")) Then
                System.Windows.Forms.Application.UseWaitCursor = False

                Exit Sub
            End If
        End If

        ' A DateTime compared with Nothing is tested against DateTime.MinValue. An unset picker
        ' therefore falls back to the database's current time.
        Dim dWaivedDate As DateTime = pdbWaivedDate.Value
        If dWaivedDate = Nothing Then
            dWaivedDate = DataLayer.DataBase.GetCurrentDateTime
        End If

        Dim iRowIndex As Integer = 1

        Dim oToolProgress As Infragistics.Win.UltraWinToolbars.ProgressBarTool = CType(utmMain.Tools("Progress2"), Infragistics.Win.UltraWinToolbars.ProgressBarTool)

        oToolProgress.Maximum = CaseFeeDisbursements.Count
        oToolProgress.SharedProps.Visible = True

        _bUpdating = True

        ' *****************************************************************
        ' Get setting from first found item (It must be a single value, not a composite.)
        ' *****************************************************************
        Dim bWaived As Boolean = False
        ' Waived follows the chosen reason's WaiveFee setting. An empty or unknown code leaves it
        ' False, while the reason code itself is still written to each item.
        If Globals.WaiveReasons.GetByCode(sReason) IsNot Nothing Then
            bWaived = Globals.WaiveReasons.GetByCode(sReason).WaiveFee
        End If

        For Each oCaseFeeDisbursement As cCaseFeeDisbursement In Me.CaseFeeDisbursements
            oToolProgress.Value = iRowIndex
            iRowIndex += 1

            oCaseFeeDisbursement.Waived = bWaived
            oCaseFeeDisbursement.WaivedReason = sReason

            ' A non-empty reason stamps the current user and the resolved date on the
            ' disbursement. An empty reason clears both.
            If sReason <> String.Empty Then
                oCaseFeeDisbursement.WaivedByID = CurrentUser.PartyID
                oCaseFeeDisbursement.WaivedDate = dWaivedDate
            Else
                oCaseFeeDisbursement.WaivedDate = Nothing
                oCaseFeeDisbursement.WaivedByID = 0
            End If
        Next oCaseFeeDisbursement

        ' One save covers every changed disbursement. BindData then redraws all rows from the
        ' updated objects.
        CaseFee.Save()

        System.Windows.Forms.Application.UseWaitCursor = False

        oToolProgress.SharedProps.Visible = False

        ' *****************************************************************
        ' Refresh the grid
        ' *****************************************************************
        BindData()

        _bUpdating = False
    End Sub

    ''' <summary>
    ''' The row is bound before RefreshRow fills it, so RefreshRow finds the disbursement in
    ''' UserData instead of creating a new one.
    ''' </summary>
    Private Sub AddFeeDisbursementRow(ByRef pcCaseFeeDisbursement As cCaseFeeDisbursement)
        _bUpdating = True

        Dim oRow As Row = fgFeeDisbursements.Rows.Add

        oRow.UserData = pcCaseFeeDisbursement

        RefreshRow(oRow.Index)

        _bUpdating = False
    End Sub

    ''' <summary>
    ''' Sorting reorders the shared global WaiveReasons list by description. The first item always
    ''' has an empty code labelled "(Not Waived)", and inactive reasons are left out.
    ''' </summary>
    Private Sub InitToolbarWaivedDropDown()
        Dim oToolWaived As Infragistics.Win.UltraWinToolbars.ComboBoxTool = Nothing

        ' *****************************************************************
        ' Add toolbar dropdown fields...
        ' *****************************************************************
        oToolWaived = CType(utmMain.Tools("cboWaiveReason"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
        Globals.WaiveReasons.Sort("Description ASC")

        oToolWaived.ValueList.ValueListItems.Clear()
        oToolWaived.ValueList.ValueListItems.Add(CType("", Object), "(Not Waived)")

        For Each oItem As cWaiveReason In Globals.WaiveReasons
            If oItem.Active Then
                oToolWaived.ValueList.ValueListItems.Add(CType(oItem.Code, Object), oItem.Description)
            End If
        Next oItem
    End Sub

    ''' <summary>
    ''' Setting Rows.Count to 1 removes every data row and keeps the header row. Each disbursement
    ''' gets its parent fee's FeeID as MemoryFeeID, which RefreshRow needs to find its fee
    ''' definition in Globals.Fees.
    ''' </summary>
    Public Sub BindData()

        _bUpdating = True

        ' *****************************************************************
        ' Add the data to the grid...
        ' *****************************************************************
        fgFeeDisbursements.Rows.Count = 1

        If CaseFeeDisbursements IsNot Nothing Then
            For Each oCaseFeeDisbursement As cCaseFeeDisbursement In CaseFeeDisbursements
                oCaseFeeDisbursement.MemoryFeeID = oCaseFeeDisbursement.ParentCaseFeeDisbursements.ParentCaseFee.FeeID
                AddFeeDisbursementRow(oCaseFeeDisbursement)
            Next oCaseFeeDisbursement
        End If

        _bUpdating = False
    End Sub

    ''' <summary>
    ''' Row 0 is the header, so indexes of 0 or less are ignored. A row with no bound object gets a
    ''' new disbursement from CreateNew in the collection.
    ''' </summary>
    Private Sub RefreshRow(piRow As Integer)

        If piRow <= 0 Then Exit Sub

        Dim oRow As Row = fgFeeDisbursements.Rows(piRow)
        oRow(0) = piRow.ToString & "."

        Dim oDisb As cCaseFeeDisbursement = Nothing
        If oRow.UserData Is Nothing Then
            oDisb = CaseFeeDisbursements.CreateNew
            oRow.UserData = oDisb
        Else
            'InCourt change
            oDisb = CType(oRow.UserData, cCaseFeeDisbursement)
        End If

        With oDisb
            Dim oFeeDisbursement As cFeeDisbursement = Nothing
            ' The disbursement code comes from the global fee definition, keyed by MemoryFeeID and
            ' FeeDisbursementID. If the definition has no matching entry, the cell is left empty.
            If Globals.Fees(.MemoryFeeID).FeeDisbursements.Contains(.FeeDisbursementID) Then
                oFeeDisbursement = Globals.Fees(.MemoryFeeID).FeeDisbursements(.FeeDisbursementID)
                oRow(eCol.DisbursementCode) = oFeeDisbursement.DisbursementCode
            Else
                oRow(eCol.DisbursementCode) = String.Empty
            End If

            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.DisbursementCode, "NoEditString")

            oRow(eCol.GLNumber) = .GLNumber
            oRow(eCol.GLDescription) = .GLDescription
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.GLNumber, "NoEditString")
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.GLDescription, "NoEditString")

            oRow(eCol.CalculatedAmount) = .CalculatedAmount
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.CalculatedAmount, "NoEditCurrency")
            oRow(eCol.DisburseAmount) = .DisburseAmount
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.DisburseAmount, "Currency")
            oRow(eCol.AmountPaid) = .AmountPaid
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.AmountPaid, "NoEditCurrency")
            oRow(eCol.AmountOutstanding) = .AmountOutstanding
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.AmountOutstanding, "NoEditCurrency")

            ' *****************************************************************
            ' Make sure the latest waive reason is shown...
            ' A partial waive is still shown as a waive, so the last waive that
            ' waived an amount takes priority over the last waive that did not.
            ' *****************************************************************
            Dim oWaive As cCaseFeeWaive = CaseFee.CaseFeeWaives.LastWaiveThatWaivedAnAmountForThisCaseFeeDisbursement(.CaseFeeDisbursementID)
            ' The reason text is looked up by WaiveReasonID in the global list. An id missing from
            ' that list shows an empty reason but still shows the waive date.
            If oWaive IsNot Nothing Then
                If Globals.WaiveReasons.Contains(oWaive.WaiveReasonID) Then
                    oRow(eCol.WaivedReason) = Globals.WaiveReasons(oWaive.WaiveReasonID).Description
                Else
                    oRow(eCol.WaivedReason) = String.Empty
                End If
                oRow(eCol.WaivedDate) = oWaive.WaiveDate
            Else
                'Only consider FeeWaives where the Disbursement was NOT waived.
                oWaive = CaseFee.CaseFeeWaives.LastWaiveThatDoesNotWaiveFeeForThisDisbursement(.CaseFeeDisbursementID)
                If oWaive IsNot Nothing Then
                    If Globals.WaiveReasons.Contains(oWaive.WaiveReasonID) Then
                        oRow(eCol.WaivedReason) = Globals.WaiveReasons(oWaive.WaiveReasonID).Description
                    Else
                        oRow(eCol.WaivedReason) = String.Empty
                    End If
                    oRow(eCol.WaivedDate) = oWaive.WaiveDate
                Else
                    oRow(eCol.WaivedReason) = String.Empty
                    oRow(eCol.WaivedDate) = Nothing
                End If
            End If
            oWaive = Nothing

            ' The waive reason cell uses the non-editable style here; StartEdit still allows
            ' editing it when the control is not read-only.
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.WaivedReason, "NoEditString")
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.WaivedDate, "WaivedDate")

            oRow(eCol.WaivedAmount) = .WaivedAmount
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.WaivedAmount, "NoEditCurrency")

            oRow(eCol.LienAmount) = .LienAmount
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.LienAmount, "NoEditCurrency")

            ' The FS reference appears only for a positive FeeDisbursementID that exists in the
            ' fee definition; otherwise the cell is an empty string.
            If .FeeDisbursementID > 0 AndAlso Globals.Fees(.MemoryFeeID).FeeDisbursements.Contains(.FeeDisbursementID) Then
                Dim oDisbursement As cFeeDisbursement = Globals.Fees(.MemoryFeeID).FeeDisbursements(.FeeDisbursementID)
                oRow(eCol.FSReference) = oDisbursement.FSReference
            Else
                oRow(eCol.FSReference) = ""
            End If

            oRow(eCol.PaymentPriority) = .PaymentPriority
            fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.PaymentPriority, "NoEditString")

            ' Comparing with Nothing means comparing with DateTime.MinValue, so any date that is
            ' set shows as a short date. An unset date gets the hidden "Nothing" style and an
            ' empty cell.
            If .InactivePerStatuteFeeChange > Nothing Then
                fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.Inactive, CType(Nothing, CellStyle))
                oRow(eCol.Inactive) = .InactivePerStatuteFeeChange.ToShortDateString
            Else
                fgFeeDisbursements.SetCellStyle(oRow.Index, eCol.Inactive, "Nothing")
                oRow(eCol.Inactive) = Nothing
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reads the new reason from the grid cell and applies it to the bound disbursement, then saves
    ''' the whole case fee.
    ''' </summary>
    Private Sub SetWaived()

        _bUpdating = True

        Dim oRow As Row = fgFeeDisbursements.Rows(fgFeeDisbursements.Row)
        If TypeOf oRow.UserData Is cCaseFeeDisbursement Then
            Dim oCaseFeeDisbursement As cCaseFeeDisbursement = oRow.UserData
            Dim sNewWaivedReason As String = oRow(eCol.WaivedReason).ToString

            ' Clearing a reason without the WaiveFees right opens the override form. If the form
            ' is not accepted, the cell's reason and date are restored from the object and nothing
            ' is saved.
            If sNewWaivedReason.Length = 0 AndAlso Database.CurrentUser.Rights.CanAccess("WaiveFees") = False Then
                Using oOverrideForm As New frmOverride(oCaseFeeDisbursement.ToBaseItem, "Undo Waive Fee")

                    If oOverrideForm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        oRow(eCol.WaivedReason) = oCaseFeeDisbursement.WaivedReason
                        oRow(eCol.WaivedDate) = oCaseFeeDisbursement.WaivedDate

                        _bUpdating = False

                        Exit Sub
                    End If
                End Using
            End If

            ' An empty reason clears the waived flag, the user and the date. Otherwise the current
            ' user and the database time are stamped.
            If sNewWaivedReason = String.Empty Then
                oCaseFeeDisbursement.Waived = False
                oCaseFeeDisbursement.WaivedByID = 0
                oCaseFeeDisbursement.WaivedDate = Nothing
            Else
                Dim oWaiveReason As cWaiveReason = Globals.WaiveReasons.GetByCode(oCaseFeeDisbursement.WaivedReason)
                oCaseFeeDisbursement.Waived = oWaiveReason IsNot Nothing AndAlso oWaiveReason.WaiveFee
                oCaseFeeDisbursement.WaivedByID = DataLayer.DataBase.CurrentUser.PartyID
                oCaseFeeDisbursement.WaivedDate = DataLayer.DataBase.GetCurrentDateTime
            End If

            oCaseFeeDisbursement.WaivedReason = sNewWaivedReason

            CaseFee.Save()
        End If

        _bUpdating = False
    End Sub

    'Was added to allow the Edit Fee Waive pemission to change
    'the rights based on read only.
    Protected Sub SetToolPermissions()
        utmMain.Enabled = Not [ReadOnly]
    End Sub

    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Only the "Waive All" tool key has an action; other tool keys are ignored.
        Select Case e.Tool.Key

            Case "Waive All"
                WaiveAll()
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the date picker in step with the combo. Choosing "(Not Waived)" clears the date.
    ''' Choosing a reason fills in the current database time only when the picker is empty, so a
    ''' date the user already picked is kept.
    ''' </summary>
    Private Sub utmMain_ToolValueChanged(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles utmMain.ToolValueChanged

        Dim oValueListItem As Infragistics.Win.ValueListItem = CType(utmMain.Tools("cboWaiveReason"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).SelectedItem
        Dim sReason As String = ""
        Dim sDescription As String = "(Not Waived)"

        If oValueListItem IsNot Nothing Then
            sReason = FENRIZALib.StringUtils.GetString(oValueListItem.DataValue, "")
            sDescription = oValueListItem.DisplayText
        End If

        If sReason = "" Then
            pdbWaivedDate.Value = Nothing
        Else
            If pdbWaivedDate.Value = Nothing Then
                pdbWaivedDate.Value = DataLayer.DataBase.GetCurrentDateTime
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the Inactive column as soon as any disbursement gains an inactive date. This handler
    ''' only ever makes the column visible; it never hides it.
    ''' </summary>
    Private Sub _CaseFee_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _CaseFee.ChildChanged
        If TypeOf e.Item Is cCaseFeeDisbursement Then
            If e.PropertyName = "InactivePerStatuteFeeChange" Then
                If CType(e.Item, cCaseFeeDisbursement).InactivePerStatuteFeeChange > Nothing Then
                    fgFeeDisbursements.Cols(eCol.Inactive).Visible = True
                End If
            End If
        End If
    End Sub

End Class
