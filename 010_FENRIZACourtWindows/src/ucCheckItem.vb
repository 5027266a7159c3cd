' Renders one check as a collapsible row: a header strip painted by hand with the check's dates,
' number, status, payee, address, amount and reason, plus two grids shown when the row is
' expanded, one for the check's detail lines and one for its print and approval history. The
' wrapped cCheck drives everything. Its PropertyChanged events and the shared
' cTransaction.CheckChanged event repaint the header, and the shared event also reloads the detail
' grid. The first expand loads both grids, then the control's height is set from their row counts;
' collapsing returns it to a 21-pixel header. Mouse and checkbox input is mostly passed to the
' hosting form through this control's events, after a permission check where a context menu is
' wanted.
Imports System.Data
Imports FENRIZA.Court.Business
Imports FENRIZALib

''' <summary>
''' Callers create it through the public constructor that takes the check and its row colour. The
''' parameterless constructor is private and only does the shared setup.
''' </summary>
Public Class ucCheckItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    ''' <summary>
    ''' True while the row is expanded. pic1_Click flips it and uses it to decide between growing
    ''' the control and shrinking it back to 21 pixels.
    ''' </summary>
    Private _open As Boolean
    ''' <summary>
    ''' Set after the first expand has filled both grids, so later expands reuse the rows already
    ''' loaded. Refreshed data comes only from UpdateCheck, which reloads the detail grid.
    ''' </summary>
    Private _loaded As Boolean
    ''' <summary>
    ''' Declared WithEvents so that _check_PropertyChanged is bound to whichever check is assigned
    ''' here. The public constructor assigns it, and every painting and loading method reads it
    ''' without a null check.
    ''' </summary>
    Private WithEvents _check As cCheck
    ''' <summary>
    ''' Header colour used when the row is not highlighted. It is replaced by yellow while Highlight
    ''' is True.
    ''' </summary>
    Private _bgColor As Color = Color.White
    ''' <summary>
    ''' Detail rows built by LoadDetails and bound to fg. Its row count also drives the expanded
    ''' height.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Print and approval history rows bound to fgApprovals. When it has no rows, that grid is
    ''' hidden and adds no height.
    ''' </summary>
    Private dtApprovals As DataTable
    ''' <summary>
    ''' Re-entry guard for chkSelect_CheckedChanged. That handler sets chkSelect.Checked itself,
    ''' which raises CheckedChanged again.
    ''' </summary>
    Private _SettingCheckBox As Boolean = False
    ''' <summary>
    ''' Backing field for Highlight. Both paint routines read it to choose between yellow and
    ''' _bgColor.
    ''' </summary>
    Private _HighLight As Boolean = False

    ''' <summary>
    ''' None of these events act on anything here. Highlighting, context menus, selection tracking
    ''' and row selection are left to whoever subscribes, usually the hosting check list.
    ''' </summary>
    Public Event RequestContextMenu(sender As ucCheckItem, e As MouseEventArgs)
    Public Event RequestHighLight(sender As ucCheckItem, e As MouseEventArgs)
    Public Event CheckItemCheckedChanged(sender As ucCheckItem, e As EventArgs)
    Public Event frmCheckRowSelectionChanged(sender As ucCheckItem, e As EventArgs)

    ReadOnly Property Check As cCheck
        Get
            Return _check
        End Get
    End Property

    ''' <summary>
    ''' Only properties that appear in the header cause a repaint. Invalidate followed by Update
    ''' paints at once instead of waiting for the next idle paint.
    ''' </summary>
    Private Sub _check_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _check.PropertyChanged
        Select Case e.PropertyName
            Case "ReIssueCheckID", "CheckName", "Address1", "Address2", "City", "State", "Zip", "CheckNumber", "CheckAmount", "VoidDate", "CheckDate"
                ' A change of CheckDate can change whether the check may be viewed, so the report
                ' icon's visibility is recalculated as well.
                If e.PropertyName = "CheckDate" Then
                    pbCheck.Visible = DetermineViewCheckVisibility(Me.Check)
                End If
                pnlHeader.Invalidate()
                pnlHeader.Update()
        End Select
    End Sub

    ''' <summary>
    ''' The icon is shown only when the control has a check, the user has the
    ''' "ViewChecksInfrmChecks" right, CheckDate is later than the default Date, VoidDate is still
    ''' the default Date and ReIssueCheckID is 0. The pcheck argument is not read; Me.Check is
    ''' tested instead.
    ''' </summary>
    Public Function DetermineViewCheckVisibility(pcheck As cCheck) As Boolean
        Return If(Me.Check Is Nothing, False, CurrentUser.Rights.OnlyCanAccess("ViewChecksInfrmChecks") AndAlso Me.Check.CheckDate > Nothing AndAlso Me.Check.VoidDate = Nothing AndAlso Me.Check.ReIssueCheckID = 0)
    End Function

    ''' <summary>
    ''' Reports False no matter what and discards assignments, so this control stays out of whatever
    ''' the base class does with UI persistence.
    ''' </summary>
    Public Overrides Property AllowPersistUI() As Boolean
        Get
            Return False
        End Get
        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Setting it repaints the header at once in yellow or in _bgColor. The hosting form decides
    ''' which row is highlighted after RequestHighLight.
    ''' </summary>
    Public Property Highlight As Boolean
        Get
            Return Me._HighLight
        End Get
        Set(ByVal value As Boolean)
            Me._HighLight = value
            pnlHeader.Invalidate()
            pnlHeader.Update()
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the checkbox directly. Setting it to True therefore runs
    ''' chkSelect_CheckedChanged, including the CanPrint test and its message box.
    ''' </summary>
    Public Property Selected As Boolean
        Get
            Return chkSelect.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSelect.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Shared setup that runs for every instance before the check is known. It must not read
    ''' _check, which is still Nothing here.
    ''' </summary>
    Private Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Double buffering with painting only in WM_PAINT keeps the header from flickering during
        ' its frequent Invalidate and Update repaints. ResizeRedraw repaints it when the expanded
        ' height changes.
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)


        ' 21 pixels is the collapsed height, the header strip alone. The same figure is the base
        ' of every expanded-height calculation.
        Me.Height = 21
        SetGridColors(fg, "")
        SetGridColors(fgApprovals, "")


        ' The tables' columns must exist before LoadDetails and LoadPrintApprovalHistory add rows
        ' to them.
        SetupDataTable()
        SetupDataTableApprovals()

        fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        ' Runs only after InitializeComponent, because it goes over the child controls the
        ' designer created.
        AddHandlers()
        ' CheckChanged is reached through the type name, so it is a shared event. Removing before
        ' adding keeps this instance to a single subscription. ucCheckItem_Disposed removes it
        ' again so the shared event stops holding the control.
        RemoveHandler cTransaction.CheckChanged, AddressOf UpdateCheck
        AddHandler cTransaction.CheckChanged, AddressOf UpdateCheck
    End Sub

    ''' <summary>
    ''' Reacts to any check changed anywhere in the program and acts only when the changed check's
    ''' CheckID matches this row's check. It then re-reads the check, repaints the header and
    ''' rebuilds the detail grid, but it leaves the approval history and the control's height as
    ''' they are.
    ''' </summary>
    Private Sub UpdateCheck(ByVal sender As cCheck)
        If sender IsNot Nothing AndAlso sender.CheckID = Me.Check.ID AndAlso Me._check IsNot Nothing Then
            Me._check.Refresh()
            pnlHeader.Invalidate()
            pnlHeader.Update()
            LoadDetails()
        End If
    End Sub

    'this is used to keep the click event of the main form from containing the node
    Private Sub AddHandlers()
        ' Only direct children are wired. Controls nested inside panels do not forward their
        ' MouseDown here.
        For Each c As Control In Me.Controls
            RemoveHandler c.MouseDown, AddressOf ucCheckItem_MouseDown
            AddHandler c.MouseDown, AddressOf ucCheckItem_MouseDown
        Next
    End Sub

    ''' <summary>
    ''' Every column is text except CaseDocketID. Net Amount is stored already formatted, so the
    ''' grid shows the string and does not format a number itself.
    ''' </summary>
    Private Sub SetupDataTable()
        dt = New Data.DataTable()
        With dt
            .Columns.Add("Case #", GetType(System.String))
            .Columns.Add("Bond #", GetType(System.String))
            .Columns.Add("Invoice #", GetType(System.String))
            .Columns.Add("Net Amount", GetType(System.String))
            .Columns.Add("Description", GetType(System.String))
            .Columns.Add("CaseDocket", GetType(System.String))
            ' Holds the parsed docket ID next to its display text. SetInitialFgColumnEditability
            ' hides this column.
            .Columns.Add("CaseDocketID", GetType(System.Int32))
            .Columns.Add("Permanent Vendor ID", GetType(System.String))
            .Columns.Add("Attorney File #", GetType(System.String))
        End With
    End Sub

    ''' <summary>
    ''' All history columns are plain strings copied from the check's history table, with no
    ''' conversion.
    ''' </summary>
    Private Sub SetupDataTableApprovals()
        dtApprovals = New Data.DataTable()
        With dtApprovals
            .Columns.Add("Date", GetType(System.String))
            .Columns.Add("Stage", GetType(System.String))
            .Columns.Add("User", GetType(System.String))
            .Columns.Add("Status", GetType(System.String))
            .Columns.Add("ReadyToPrint", GetType(System.String))
            .Columns.Add("Comment", GetType(System.String))
        End With
    End Sub

    ''' <summary>
    ''' Runs the private constructor first, so the tables and grids exist before the check is
    ''' attached and the report icon's visibility is worked out.
    ''' </summary>
    Public Sub New(pcCheck As cCheck, bgColor As Color)
        Me.New()
        Me._check = pcCheck
        Me._bgColor = bgColor

        pbCheck.Visible = DetermineViewCheckVisibility(Me.Check)

        ' Repeats the subscription already made in the private constructor. The Remove before Add
        ' keeps it to one handler per instance.
        RemoveHandler cTransaction.CheckChanged, AddressOf UpdateCheck
        AddHandler cTransaction.CheckChanged, AddressOf UpdateCheck
    End Sub

    ''' <summary>
    ''' Toggles between expanded and collapsed. While the height changes, layout is suspended and
    ''' the wait cursor shown, because the first expand makes both database loads.
    ''' </summary>
    Private Sub pic1_Click(sender As System.Object, e As System.EventArgs) Handles pic1.Click
        Me.SuspendLayout()
        Application.UseWaitCursor = True

        If _open = False Then
            ' Lazy loading means a check whose row is never expanded never loads its details or
            ' history.
            If _loaded = False Then
                LoadDetails()
                LoadPrintApprovalHistory()
                _loaded = True
            End If
            ' Adds one band per data row plus one for the header row. Each band is the first row's
            ' display height plus 10. For example, with 3 detail rows 20 pixels high, 21 + (20 +
            ' 10) × (3 + 1) = 141.
            If dt.Rows.Count > 0 Then
                ' The increase is added to the current height, which is 21 here because collapsing
                ' always resets it.
                Me.Height += (fg.Rows(0).HeightDisplay + 10) * (dt.Rows.Count + 1)
            Else
                Me.Height = 21
            End If
            If dtApprovals.Rows.Count > 0 Then
                Me.Height += (fgApprovals.Rows(0).HeightDisplay + 10) * (dtApprovals.Rows.Count + 1)
            End If
            pic1.Image = My.Resources.minus
            _open = True
            ' A minimum scroll width of 928 lets the expanded grids scroll sideways inside a
            ' narrow host. Collapsing sets it back to zero.
            Me.AutoScrollMinSize = New System.Drawing.Size(928, 0)
        Else
            ' Collapsing does not clear the tables, so re-expanding reuses the rows and only
            ' recalculates the height.
            Me.AutoScrollMinSize = New System.Drawing.Size(0, 0)
            Me.Height = 21
            pic1.Image = My.Resources.plus
            _open = False
        End If

        Application.UseWaitCursor = False
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Rebuilds the detail grid from scratch on every call, which makes it safe to call again from
    ''' UpdateCheck. It copies each source row into dt with string defaults for missing values,
    ''' binds the grid, sets column editability, and then applies any field defaults stored for
    ''' "ucCheckItem".
    ''' </summary>
    Private Sub LoadDetails()
        dt.Rows.Clear()
        Dim dr As DataRow 'to populate datatable        


        ' The order of these rows fixes the grid's row order. The fg handlers match grid row N to
        ' CheckDetails item N - 1 by position alone.
        Dim detailsDT As DataTable = Me._check.LoadDetailsForCheck()
        Dim caseDocketID As Integer = 0
        For Each dtr As DataRow In detailsDT.Rows
            dr = dt.NewRow
            dr.Item("Case #") = FENRIZALib.Shared.GetString(dtr.Item("CaseNumber"), "")
            dr.Item("Bond #") = FENRIZALib.Shared.GetString(dtr.Item("BondNumber"), "")
            dr.Item("Invoice #") = FENRIZALib.Shared.GetString(dtr.Item("InvoiceNumber"), "")
            ' A numeric format with two fixed decimals, for example 1234.5 becomes "1234.50" and 0
            ' becomes "0.00". Negative values keep their sign.
            dr.Item("Net Amount") = Format(FENRIZALib.Conversion.CDecFromObj(dtr.Item("NetAmount")), "####0.00")
            dr.Item("Description") = FENRIZALib.Shared.GetString(dtr.Item("Description"), "")
            dr.Item("CaseDocket") = FENRIZALib.Shared.GetString(dtr.Item("CaseDocket"), String.Empty)
            With dr
                ' TryParse writes 0 into caseDocketID when the text is empty or not a number, so a
                ' value from an earlier row never carries over.
                Integer.TryParse(FENRIZALib.Shared.GetString(dtr.Item("CaseDocketID"), String.Empty), caseDocketID)
                .Item("CaseDocketID") = caseDocketID
            End With


            dr.Item("Permanent Vendor ID") = FENRIZALib.Shared.GetString(dtr.Item("PermanentVendorID"), "")
            dr.Item("Attorney File #") = FENRIZALib.Shared.GetString(dtr.Item("AttorneyFileNumber"), "")
            dt.Rows.Add(dr)
        Next
        ' Rebinding rebuilds the grid's columns from dt. Editability therefore has to be set again
        ' after every bind, in the next call.
        fg.DataSource = dt
        ' This runs before the field defaults, so a stored default that makes CaseDocketID visible
        ' can undo the hiding done here.
        SetInitialFgColumnEditability()

        ' Maps field names as stored in the field defaults (keys) to dt's column names (values).
        ' The defaults are looked up by the key, and the grid column is found by the value.
        Dim fieldsToLoad As New Dictionary(Of String, String)
        fieldsToLoad.Add("CaseNumber", "Case #")
        fieldsToLoad.Add("BondNumber", "Bond #")
        fieldsToLoad.Add("InvoiceNumber", "Invoice #")
        fieldsToLoad.Add("NetAmount", "Net Amount")
        fieldsToLoad.Add("Description", "Description")
        fieldsToLoad.Add("CaseDocket", "CaseDocket")
        fieldsToLoad.Add("CaseDocketID", "CaseDocketID")
        fieldsToLoad.Add("PermanentVendorID", "Permanent Vendor ID")
        fieldsToLoad.Add("AttorneyFileNumber", "Attorney File #")

        'Load normal
        Dim tablename As String = "ucCheckItem"
        ' Field defaults let a site hide or rename detail columns. With none stored, the columns
        ' keep their dt names and the visibility set above.
        Dim afds As cFieldDefaults = Globals.FieldDefaults_GetByTablename(tablename)

        If afds IsNot Nothing AndAlso (afds.Count > 0) Then
            Dim fd As cFieldDefault = Nothing

            For Each fieldName As String In fieldsToLoad.Keys
                Dim gridName As String = fieldsToLoad.Item(fieldName)

                'find related flex grid column and get visible value from that if available
                fd = afds.GetByTableNameFieldName(tablename, fieldName)
                If fd IsNot Nothing Then
                    ' Only Visible and Caption change. Caption changes the heading shown, while
                    ' the column is still addressed by its dt name.
                    fg.Cols(gridName).Visible = fd.FieldVisible
                    fg.Cols(gridName).Caption = fd.GridColumnName
                End If
            Next
        End If

        ' Sizing comes last so that renamed captions and hidden columns are taken into account.
        fg.AutoSizeCols()
    End Sub

    ''' <summary>
    ''' Each column is tested before use so that a missing column is skipped instead of failing.
    ''' Only CaseDocket and Permanent Vendor ID are left editable.
    ''' </summary>
    Private Sub SetInitialFgColumnEditability()
        If fg.Cols.Contains("Case #") Then fg.Cols("Case #").AllowEditing = False
        If fg.Cols.Contains("Bond #") Then fg.Cols("Bond #").AllowEditing = False
        If fg.Cols.Contains("Invoice #") Then fg.Cols("Invoice #").AllowEditing = False
        If fg.Cols.Contains("Net Amount") Then fg.Cols("Net Amount").AllowEditing = False
        If fg.Cols.Contains("Description") Then fg.Cols("Description").AllowEditing = False
        ' The "..." ComboList gives the docket cell an ellipsis button with a documents image.
        ' Clicking it raises CellButtonClick, which opens the detail-image viewer.
        If fg.Cols.Contains("CaseDocket") Then fg.Cols("CaseDocket").AllowEditing = True : fg.Cols("CaseDocket").ComboList = "..." : fg.CellButtonImage = My.Resources.Documents_16
        ' The numeric ID stays in the bound table for reference but is hidden and cannot be
        ' edited.
        If fg.Cols.Contains("CaseDocketID") Then fg.Cols("CaseDocketID").Visible = False : fg.Cols("CaseDocketID").AllowEditing = False
        ' Edits here are written back to the matching cCheckDetail in fg_AfterEdit.
        If fg.Cols.Contains("Permanent Vendor ID") Then fg.Cols("Permanent Vendor ID").AllowEditing = True
    End Sub

    ''' <summary>
    ''' Fills the history grid and arranges the docking of the two grids. With addOffset True, it
    ''' also recalculates the height using the same per-row formula as pic1_Click. pic1_Click calls
    ''' it without the offset because it sizes the control itself afterwards.
    ''' </summary>
    Public Sub LoadPrintApprovalHistory(Optional addOffset As Boolean = False)
        dtApprovals.Rows.Clear()
        Dim dr As DataRow 'to populate datatable

        Dim detailsDT As DataTable = Me._check.LoadPrintApprovalHistory
        For Each dtr As DataRow In detailsDT.Rows
            dr = dtApprovals.NewRow
            dr.Item("Date") = FENRIZALib.Shared.GetString(dtr.Item("Date"), "")
            dr.Item("Stage") = FENRIZALib.Shared.GetString(dtr.Item("Stage"), "")
            dr.Item("User") = FENRIZALib.Shared.GetString(dtr.Item("User"), "")
            dr.Item("Status") = FENRIZALib.Shared.GetString(dtr.Item("Status"), "")
            dr.Item("ReadyToPrint") = FENRIZALib.Shared.GetString(dtr.Item("ReadyToPrint"), "")
            dr.Item("Comment") = FENRIZALib.Shared.GetString(dtr.Item("Comment"), "")
            dtApprovals.Rows.Add(dr)
        Next
        fgApprovals.DataSource = dtApprovals
        ' An empty history hides its grid completely instead of showing an empty header.
        fgApprovals.Visible = dtApprovals.Rows.Count > 0

        ' With no history, the detail grid fills the whole body. Otherwise the detail grid docks
        ' at the top and the history grid takes the rest.
        If fgApprovals.Visible = False Then
            fg.Dock = DockStyle.Fill
        Else
            fg.Dock = DockStyle.Top
            fgApprovals.Dock = DockStyle.Fill

            ' The height is recalculated only when there is history to show. With addOffset True
            ' and an empty history, the current height is left unchanged.
            If addOffset Then
                'update the height to account for the print / approval history grid
                Me.Height = 21
                If dt.Rows.Count > 0 Then
                    Me.Height += (fg.Rows(0).HeightDisplay + 10) * (dt.Rows.Count + 1)
                Else
                    Me.Height = 21
                End If
                If dtApprovals.Rows.Count > 0 Then
                    Me.Height += (fgApprovals.Rows(0).HeightDisplay + 10) * (dtApprovals.Rows.Count + 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the "frmChecks" field defaults on every paint. If any exist, the configurable
    ''' layout is used; otherwise the fixed classic layout is drawn.
    ''' </summary>
    Private Sub pnlHeader_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlHeader.Paint
        ' The header columns follow the check list form's field settings, not this control's own
        ' "ucCheckItem" settings.
        Dim fds As cFieldDefaults = Globals.FieldDefaults_GetByTablename("frmChecks")
        If fds IsNot Nothing AndAlso fds.Count > 0 Then
            pnlHeader_Paint_WithFieldDefaults(fds, e)
        Else
            pnlHeader_Paint_Classic(e)
        End If
    End Sub

    ''' <summary>
    ''' Draws the enabled header fields left to right in a fixed order. Each visible field is placed
    ''' at xRectCalc + yIncrement, and xRectCalc then advances by that field's width, so hidden
    ''' fields leave no gap. Several fields make database loads, and these run on every repaint.
    ''' </summary>
    Private Sub pnlHeader_Paint_WithFieldDefaults(fds As cFieldDefaults, e As System.Windows.Forms.PaintEventArgs)

        Dim bgColor As New Color
        ' Highlight takes precedence over the row's own colour.
        If Highlight Then
            bgColor = Color.Yellow
        Else
            bgColor = _bgColor
        End If
        Dim rectBg As New Rectangle(Me.pnlHeader.Location, Me.pnlHeader.Size)

        Dim tableName As String = "frmChecks"

        Dim pnt As New Point(Me.pnlHeader.Location.X + 1, Me.pnlHeader.Location.Y + 1)

        Dim recTextClip As New Rectangle(Me.pnlHeader.Location.X, Me.pnlHeader.Location.Y, Me.pnlHeader.Width - 1, Me.pnlHeader.Height - 1)

        Using sfLeftAlign As New StringFormat
            With sfLeftAlign
                .FormatFlags = StringFormatFlags.NoWrap
                .Trimming = StringTrimming.EllipsisWord
                .Alignment = StringAlignment.Near
                .LineAlignment = StringAlignment.Center
            End With

            Using sfRightAlign As New StringFormat
                With sfRightAlign
                    .FormatFlags = StringFormatFlags.NoWrap
                    .Trimming = StringTrimming.EllipsisWord
                    .Alignment = StringAlignment.Far
                    .LineAlignment = StringAlignment.Far
                End With

                Using bgBrush As New SolidBrush(bgColor)
                    Dim g As Graphics = e.Graphics
                        g.FillRectangle(bgBrush, rectBg)

                        Dim fontField As New Font("Microsoft Sans Serif", 7.25F, FontStyle.Regular, GraphicsUnit.Point)


                        'draw the field label text
                        Dim xRectCalc As Integer = 0
                        ' A fixed left margin of 40 pixels added to every field's x position,
                        ' which leaves room for the controls at the start of the row.
                        Dim yIncrement As Integer = 40
                        Dim xIncrement As Integer = 0

                        Dim width_CreateDate As Integer = 65
                        Dim width_LastReconcile As Integer = 85
                        Dim width_LastPrintedOn As Integer = 90
                        Dim width_CheckNumber As Integer = 100
                        Dim width_Status As Integer = 120
                        Dim width_ReissueID As Integer = 76
                        Dim width_PartyName As Integer = 220
                        Dim width_Address As Integer = 280
                        Dim width_Amount As Integer = 58
                        Dim width_Reason As Integer = 280
                        Dim width_LawFirm As Integer = 220
                        Dim width_TransCode As Integer = 100

                        ' Worked example: with CreateDate and PrintDate visible but ReconcileDate
                        ' hidden, CreateDate is drawn at x = 40, PrintDate at 40 + 65 = 105, and
                        ' the next visible field at 105 + 90 = 195.
                        Dim fd As cFieldDefault = Nothing
                        fd = fds.GetByTableNameFieldName(tableName, "CreateDate")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_CreateDate, 13))
                            ' Every field sits at y = 4 in a box 13 pixels high, centred inside
                            ' the 21-pixel header.
                            g.DrawString(Me._check.CreateDate.ToShortDateString(), fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_CreateDate
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "ReconcileDate")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_LastReconcile, 13))

                            ' An unset reconcile date, the default Date, is drawn blank instead of
                            ' as the minimum date.
                            Dim rDate As String = If(Me._check.ReconcileDate = Nothing, "", Me._check.ReconcileDate.ToShortDateString())
                            g.DrawString(rDate, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_LastReconcile
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "PrintDate")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_LastPrintedOn, 13))
                            Dim drawString As String = String.Empty
                            ' The printed-on column is drawn only once a check date exists. It
                            ' shows the date followed by the login of the user in ModifyByUserID,
                            ' for example "3/4/2024 - jdoe", or only the date when no login is
                            ' found.
                            If Me._check.CheckDate <> Nothing Then
                                drawString = Me._check.CheckDate.ToShortDateString()
                                ' Loads a party on every paint of every row that has a check date.
                                Using p As New cParty(Globals.Database, Globals)
                                    p.Load(Me._check.ModifyByUserID)
                                    If p IsNot Nothing AndAlso String.IsNullOrEmpty(p.UserLogin) = False Then
                                        drawString &= " - " & p.UserLogin
                                    End If
                                End Using
                            End If

                            g.DrawString(drawString, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_LastPrintedOn
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "CheckNumber")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            ' The text box is 90 pixels wide but the layout advances by
                            ' width_CheckNumber, which is 100. The right-aligned number therefore
                            ' ends 10 pixels before the next field starts.
                            Dim rectField As New Rectangle(pntRect, New Size(90, 13))
                            g.DrawString(Me._check.CheckNumber.ToString(), fontField, Brushes.Black, rectField, sfRightAlign)

                            fd = Nothing
                            xRectCalc += width_CheckNumber
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "Status")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_Status, 13))
                            ' The base text is the check's own print and approval status. The
                            ' lines that follow override it or add to it according to the
                            ' account's latest approval status.
                            Dim printApprovalStatus As String = Me._check.StatusWithPrintApproval
                            ' Lowercased so that "reject" and "hold" match whatever case the
                            ' stored status uses.
                            Dim lastAccountApprovalStatus As String = Me._check.LoadLastCheckApprovalStatus.ToLower
                            Dim cal As cCheckAccountApprovalLevel = Me._check.LoadNextCheckAccountApprovalLevel()
                            ' A rejection with a further approval level still ahead replaces the
                            ' status with that level's name in capitals plus "(R)". For example, a
                            ' level text of "Supervisor" gives "PENDING SUPERVISOR (R)".
                            If lastAccountApprovalStatus.Contains("reject") AndAlso cal IsNot Nothing Then
                                Dim al As New cApprovalLevel(Globals.Database, Globals)
                                al.Load(cal.ApprovalLevelID)
                                printApprovalStatus = "PENDING " & al.ApprovalLevelText.ToUpper & " (R)"
                                al.Dispose()
                                al = Nothing
                            End If
                            ' " (H)" is added after whatever text was chosen above, including a
                            ' rejection text, so both markers can appear together.
                            If lastAccountApprovalStatus.Contains("hold") Then
                                printApprovalStatus &= " (H)"
                            End If

                            g.DrawString(printApprovalStatus, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_Status
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "ReIssueID")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_ReissueID, 13))
                            Dim reIssueCheckID As String = String.Empty
                            ' Zero or negative IDs are drawn blank, so only a real reissue link is
                            ' shown.
                            If Me._check.ReIssueCheckID > 0 Then reIssueCheckID = Me._check.ReIssueCheckID.ToString
                            g.DrawString(reIssueCheckID, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_ReissueID
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "Recipient")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_PartyName, 13))
                            g.DrawString(Me._check.CheckName, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_PartyName
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "Address")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_Address, 13))
                            g.DrawString(Me._check.DisplayAddress, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_Address
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "Amount")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_Amount, 13))
                            g.DrawString(Format(Me._check.CheckAmount, "#####0.00"), fontField, Brushes.Black, rectField, sfRightAlign)

                            fd = Nothing
                            xRectCalc += width_Amount
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "Reason")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_Reason, 13))
                            ' A disapproval reason takes precedence over a modify reason. With
                            ' neither, the variable stays Nothing and nothing is drawn in this
                            ' column.
                            Dim drawString As String = Nothing
                            If String.IsNullOrEmpty(Me._check.DisapproveReason) = False Then
                                drawString = String.Format("*DISAPPROVED: {0}", Me._check.DisapproveReason)
                            Else
                                If String.IsNullOrEmpty(Me._check.ModifyReason) = False Then
                                    drawString = String.Format("*MODIFIED: {0}", Me._check.ModifyReason)
                                End If
                            End If

                            g.DrawString(drawString, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_Reason
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "LawFirm")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_LawFirm, 13))
                            Dim drawString As String = String.Empty
                            ' Where the law firm comes from depends on a global setting. When the
                            ' setting is off, it is the parent party of the payee party. When it
                            ' is on, it is the parent party of the "FATT" party on the case of the
                            ' first check detail, and it is left blank when the check has no
                            ' details.
                            If Not Globals.Settings.PullLawFirmFromForeclosureAttorney Then
                                Using payeeParty As New cParty(Globals.Database, Globals)
                                    payeeParty.Load(Check.PartyID)
                                    If payeeParty IsNot Nothing AndAlso payeeParty.DefaultParentPartyID > 0 Then
                                        drawString = payeeParty.DefaultParentParty.DisplayName
                                    End If
                                End Using

                            ElseIf Me.Check.CheckDetails.Count > 0 Then
                                ' Each layer from the case to the parent party is tested before
                                ' the next is read, so any missing link leaves the column blank
                                ' instead of failing.
                                Using c As New cCase(Globals.Database, Globals)
                                    c.Load(Me.Check.CheckDetails.FirstOrDefault.CaseID)
                                    If c IsNot Nothing AndAlso c.CaseParties.ContainsCasePartyType("FATT") AndAlso c.CaseParties.GetByCasePartyType("FATT").Party IsNot Nothing AndAlso c.CaseParties.GetByCasePartyType("FATT").Party.DefaultParentParty IsNot Nothing Then
                                        drawString = c.CaseParties.GetByCasePartyType("FATT").Party.DefaultParentParty.DisplayName
                                    End If
                                End Using

                            End If

                            g.DrawString(drawString, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_LawFirm
                        End If

                        fd = fds.GetByTableNameFieldName(tableName, "TransCode")
                        If fd IsNot Nothing AndAlso fd.FieldVisible Then
                            Dim pntRect As New Point(xRectCalc + yIncrement, 4)
                            Dim rectField As New Rectangle(pntRect, New Size(width_TransCode, 13))
                            Dim transCode As String = String.Empty

                            ' The trans code is reached through a chain: first check detail, then
                            ' its transaction, then that transaction's first detail's fee, then
                            ' the fee's mandatory code looked up in the "TransactionType" lookup
                            ' group. It is left blank if any step is missing or zero.
                            If Me._check.CheckDetails IsNot Nothing AndAlso Me._check.CheckDetails.Count > 0 Then
                                'get first check detail
                                Dim firstChkDetail As cCheckDetail = Me._check.CheckDetails.ByIndex(0)
                                ' Only the first detail is used. Checks whose details point to
                                ' several transactions still show a single code.
                                Dim transId As Integer = firstChkDetail.TransactionID
                                If transId > 0 Then
                                    Dim appliedFeeId As Integer = 0
                                    Using t As New cTransaction(Globals.Database, Globals)
                                        t.Load(transId)
                                        ' Only the first transaction detail's fee is taken.
                                        If t IsNot Nothing And t.TransactionDetails IsNot Nothing AndAlso t.TransactionDetails.Count > 0 Then
                                            appliedFeeId = t.TransactionDetails.ByIndex(0).FeeID
                                        End If
                                    End Using
                                    If appliedFeeId > 0 Then
                                        ' Fees and lookups come from the in-memory collections on
                                        ' Globals, so only the transaction load reads the database
                                        ' here.
                                        Dim f As cFee = Globals.Fees.GetByID(appliedFeeId)
                                        If f IsNot Nothing AndAlso f.CCOCMandatoryCode > 0 Then
                                            ' The lookup is by the fee's numeric code turned into
                                            ' text within the "TransactionType" group, and its
                                            ' Description becomes the displayed code.
                                            Dim cco As cLookup = Globals.Lookups.GetByCodeLookupGroup(f.CCOCMandatoryCode.ToString, "TransactionType")
                                            If cco IsNot Nothing AndAlso String.IsNullOrEmpty(cco.Description) = False Then
                                                transCode = cco.Description
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            g.DrawString(transCode, fontField, Brushes.Black, rectField, sfLeftAlign)

                            fd = Nothing
                            xRectCalc += width_TransCode
                        End If

                        ' Two nested rectangles one pixel apart make a two-pixel red frame. They
                        ' are sized from the whole control, so the frame follows the control's
                        ' current height.
                        Dim pntLoc As New Point(0, 0)
                        Dim rectOuterBorder As New Rectangle(pntLoc, New Size(Me.Width, Me.Height - 1))

                        Dim pntNew As New Point(1, 1)
                        Dim rectInnerBorder As New Rectangle(pntNew, New Size(Me.Width - 2, Me.Height - 3))

                        ' Only checks marked for immediate disbursement get the red frame; the
                        ' others have no border.
                        If Me._check.DisburseImmediately Then
                            g.DrawRectangle(Pens.Red, rectOuterBorder)
                            g.DrawRectangle(Pens.Red, rectInnerBorder)
                        End If
                End Using
            End Using
        End Using


    End Sub

    ''' <summary>
    ''' A fallback header with fixed x positions, used when "frmChecks" has no field defaults. It
    ''' draws the same first nine fields as the configurable layout, but not the law firm or the
    ''' trans code.
    ''' </summary>
    Private Sub pnlHeader_Paint_Classic(e As System.Windows.Forms.PaintEventArgs)

        Dim bgColor As New Color
        If Highlight Then
            bgColor = Color.Yellow
        Else
            bgColor = _bgColor
        End If

        ' The fixed positions roughly follow 40 plus the running widths of the configurable
        ' layout, for example 40 + 65 = 105 for the reconcile date. A change to one of these
        ' positions has to be matched in its neighbours.
        Dim pntCreateDate As New Point(40, 4)
        Dim rectCreateDate As New Rectangle(pntCreateDate, New Size(65, 13))

        Dim pntReconcileDate As New Point(105, 4)
        Dim rectReconcileDate As New Rectangle(pntReconcileDate, New Size(85, 13))

        Dim pntCheckDate As New Point(190, 4)
        Dim rectCheckDate As New Rectangle(pntCheckDate, New Size(90, 13))
        Dim CheckDateText As String = String.Empty

        ' Same rule as the configurable layout: date plus the login of the modifying user, drawn
        ' only once a check date exists.
        If Me._check.CheckDate <> Nothing Then
            CheckDateText = Me._check.CheckDate.ToShortDateString()
            Dim p As cParty = New cParty(Globals.Database, Globals)
            ' The party is fetched with the shared LoadById, which replaces the instance created
            ' on the line above. It is disposed below when found.
            p = cParty.LoadById(Me._check.ModifyByUserID)
            If p IsNot Nothing AndAlso String.IsNullOrEmpty(p.UserLogin) = False Then
                CheckDateText &= " - " & p.UserLogin
            End If
            If p IsNot Nothing Then p.Dispose()
            p = Nothing
        End If

        Dim pntCheckNumber As New Point(280, 4)
        Dim rectCheckNumber As New Rectangle(pntCheckNumber, New Size(75, 13))

        Dim pntStatus As New Point(365, 4)
        Dim rectStatus As New Rectangle(pntStatus, New Size(120, 13))
        ' Same status rules as the configurable layout: a rejection with a next level becomes
        ' "PENDING <LEVEL> (R)", and a hold adds " (H)".
        Dim printApprovalStatus As String = Me._check.StatusWithPrintApproval

        Dim lastAccountApprovalStatus As String = Me._check.LoadLastCheckApprovalStatus.ToLower
        Dim cal As cCheckAccountApprovalLevel = Me._check.LoadNextCheckAccountApprovalLevel

        If lastAccountApprovalStatus.Contains("reject") AndAlso cal IsNot Nothing Then
            Dim al As New cApprovalLevel(Globals.Database, Globals)
            al.Load(cal.ApprovalLevelID)
            printApprovalStatus = "PENDING " & al.ApprovalLevelText.ToUpper & " (R)"
            al.Dispose()
            al = Nothing
        End If

        If lastAccountApprovalStatus.Contains("hold") Then
            printApprovalStatus &= " (H)"
        End If

        Dim pntReissueID As New Point(475, 4)
        Dim rectReissueID As New Rectangle(pntReissueID, New Size(76, 13))
        Dim reIssueCheckID As String = String.Empty
        If Me._check.ReIssueCheckID > 0 Then reIssueCheckID = Me._check.ReIssueCheckID.ToString

        Dim pntPartyName As New Point(551, 4)
        Dim rectPartyName As New Rectangle(pntPartyName, New Size(220, 13)) 'applies to payee

        Dim pntAddress As New Point(771, 4)
        Dim rectAddress As New Rectangle(pntAddress, New Size(280, 13))  'displayaddress

        ' Amount and check number are right-aligned, and every other field is left-aligned.
        Dim pntCheckAmount As New Point(1051, 4)
        Dim rectCheckAmount As New Rectangle(pntCheckAmount, New Size(58, 13))

        Dim pntReason As New Point(1109, 4)
        Dim rectReason As New Rectangle(pntReason, New Size(280, 13))

        Dim pntLoc As New Point(0, 0)
        Dim rectOuterBorder As New Rectangle(pntLoc, New Size(Me.Width, Me.Height - 1))

        Dim pntNew As New Point(1, 1)
        Dim rectInnerBorder As New Rectangle(pntNew, New Size(Me.Width - 2, Me.Height - 3))

        Dim fontLabel As New Font("Microsoft Sans Serif", 7.25F, FontStyle.Regular, GraphicsUnit.Point)

        Dim rectBg As New Rectangle(Me.pnlHeader.Location, Me.pnlHeader.Size)

        Dim pnt As New Point(Me.pnlHeader.Location.X + 1, Me.pnlHeader.Location.Y + 1)

        Dim recTextClip As New Rectangle(Me.pnlHeader.Location.X, Me.pnlHeader.Location.Y, Me.pnlHeader.Width - 1, Me.pnlHeader.Height - 1)

        Using sfLeftAlign As New StringFormat
            With sfLeftAlign
                .FormatFlags = StringFormatFlags.NoWrap
                .Trimming = StringTrimming.EllipsisWord
                .Alignment = StringAlignment.Near
                .LineAlignment = StringAlignment.Center
            End With

            Using sfRightAlign As New StringFormat
                With sfRightAlign
                    .FormatFlags = StringFormatFlags.NoWrap
                    .Trimming = StringTrimming.EllipsisWord
                    .Alignment = StringAlignment.Far
                    .LineAlignment = StringAlignment.Far
                End With

                Using bgBrush As New SolidBrush(bgColor)
                    Dim g As Graphics = e.Graphics
                        g.FillRectangle(bgBrush, rectBg)

                        ' An unset reconcile date is drawn blank here too.
                        Dim rDate As String = If(Me._check.ReconcileDate = Nothing, "", Me._check.ReconcileDate.ToShortDateString())
                        g.DrawString(Me._check.CreateDate.ToShortDateString(), fontLabel, Brushes.Black, rectCreateDate, sfLeftAlign)
                        g.DrawString(rDate, fontLabel, Brushes.Black, rectReconcileDate, sfLeftAlign)
                        g.DrawString(CheckDateText, fontLabel, Brushes.Black, rectCheckDate, sfLeftAlign)
                        g.DrawString(Me._check.CheckNumber.ToString(), fontLabel, Brushes.Black, rectCheckNumber, sfRightAlign)

                        g.DrawString(printApprovalStatus, fontLabel, Brushes.Black, rectStatus, sfLeftAlign)
                        g.DrawString(reIssueCheckID, fontLabel, Brushes.Black, rectReissueID, sfLeftAlign)
                        g.DrawString(Me._check.CheckName, fontLabel, Brushes.Black, rectPartyName, sfLeftAlign)
                        g.DrawString(Me._check.DisplayAddress, fontLabel, Brushes.Black, rectAddress, sfLeftAlign)
                        g.DrawString(Format(Me._check.CheckAmount, "#####0.00"), fontLabel, Brushes.Black, rectCheckAmount, sfRightAlign)
                        ' A disapproval reason takes precedence over a modify reason. With
                        ' neither, the column gets no text.
                        Dim strToPrint As String = Nothing
                        If String.IsNullOrEmpty(Me._check.DisapproveReason) = False Then
                            strToPrint = String.Format("*DISAPPROVED: {0}", Me._check.DisapproveReason)
                        Else
                            If String.IsNullOrEmpty(Me._check.ModifyReason) = False Then
                                strToPrint = String.Format("*MODIFIED: {0}", Me._check.ModifyReason)
                            End If
                        End If
                        g.DrawString(strToPrint, fontLabel, Brushes.Black, rectReason, sfLeftAlign)

                        If Me._check.DisburseImmediately Then
                            g.DrawRectangle(Pens.Red, rectOuterBorder)
                            g.DrawRectangle(Pens.Red, rectInnerBorder)
                        End If
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Only a change to checked is tested. Unchecking passes straight through to the event.
    ''' </summary>
    Private Sub chkSelect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelect.CheckedChanged
        ' The guard stops the nested CheckedChanged caused by the assignment below from running
        ' the CanPrint test again.
        If Not _SettingCheckBox And chkSelect.Checked Then
            _SettingCheckBox = True
            ' When the check cannot be printed, the box is cleared straight away. That raises a
            ' nested CheckedChanged, which skips this block and raises CheckItemCheckedChanged
            ' with the box unchecked. When printing is allowed, the value stays True, so no nested
            ' event fires.
            chkSelect.Checked = chkSelect.Checked AndAlso _check.CanPrint()
            _SettingCheckBox = False
            ' A refused selection shows a message. Selecting through the Selected property shows
            ' it too.
            If Not chkSelect.Checked Then
                MessageBox.Show("You may not print this check.")
            End If
        End If

        ' Raised for every change. After a refused selection it is raised twice, first from the
        ' nested call and then from this one, and both times the box reads unchecked.
        RaiseEvent CheckItemCheckedChanged(Me, e)
    End Sub

    ''' <summary>
    ''' The checkbox swallows mouse input, so it has its own MouseDown handler instead of relying on
    ''' AddHandlers. It asks for the highlight first, then for a context menu.
    ''' </summary>
    Private Sub chkSelect_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles chkSelect.MouseDown
        RaiseEvent RequestHighLight(Me, e)
        ' A context menu is requested only on a right-click by a user who holds the
        ' "ModifyOrReissueChecks" right.
        If e.Button = MouseButtons.Right AndAlso Database.CurrentUser.Rights.CanAccess("ModifyOrReissueChecks") Then
            RaiseEvent RequestContextMenu(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Removes the shared-event subscription so the shared event stops holding a disposed control
    ''' and UpdateCheck no longer runs for it.
    ''' </summary>
    Private Sub ucCheckItem_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        RemoveHandler cTransaction.CheckChanged, AddressOf UpdateCheck
    End Sub

    ''' <summary>
    ''' Handles clicks on the control itself and on each direct child wired by AddHandlers. When a
    ''' child is clicked, e's coordinates are relative to that child.
    ''' </summary>
    Private Sub ucCheckItem_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        RaiseEvent RequestHighLight(Me, e)

        ' With this setting on, a click also tells the hosting check list form which check account
        ' is current. Nothing happens when the parent form is of any other type.
        If Globals.Settings.EnableSelectAllCheckAccounts Then
            If Me.ParentForm IsNot Nothing Then
                Dim frmChecksInstance As frmChecks = TryCast(Me.ParentForm, frmChecks)
                If frmChecksInstance IsNot Nothing Then
                    ' CheckAccountID is set on the form before frmCheckRowSelectionChanged is
                    ' raised, so subscribers see the new account.
                    frmChecksInstance.CheckAccountID = Me.Check.CheckAccountID
                    RaiseEvent frmCheckRowSelectionChanged(Me, e)
                End If
            End If
        End If

        ' Same right-click rule as the checkbox: a context menu only with the
        ' "ModifyOrReissueChecks" right.
        If e.Button = MouseButtons.Right _
            AndAlso Database.CurrentUser.Rights.CanAccess("ModifyOrReissueChecks") Then
            RaiseEvent RequestContextMenu(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' When the user moves to a detail row, that detail's images are loaded ahead of time so the
    ''' docket button can show them, and the row is made editable.
    ''' </summary>
    Private Sub fg_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        ' Row 0 is the grid's header row, so only data rows are handled.
        If fg.Row > 0 Then
            Dim check_detail_row As cCheckDetail = Nothing
            ' Grid row N matches CheckDetails item N - 1 by position. A grid row beyond the
            ' collection's count is ignored.
            If Me.Check.CheckDetails.Count >= fg.Row Then
                check_detail_row = Me.Check.CheckDetails.ElementAt(fg.Row - 1)
            End If

            If check_detail_row IsNot Nothing Then check_detail_row.LoadCheckDetailImages()

            ' Row-level AllowEditing is switched on, but column settings still decide which cells
            ' can be edited.
            fg.Rows(fg.Row).AllowEditing = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the docket documents for the current detail row. Each image's document set is
    ''' collected, empty sets are skipped, and the remaining sets go to a modal viewer.
    ''' </summary>
    Private Sub fg_CellButtonClick(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.CellButtonClick
        Dim check_detail_row As cCheckDetail = Nothing
        ' Grid row N matches CheckDetails item N - 1 by position, the same as in
        ' fg_AfterRowColChange.
        If Me.Check.CheckDetails IsNot Nothing AndAlso Me.Check.CheckDetails.Count >= fg.Row Then
            check_detail_row = Me.Check.CheckDetails.ElementAt(fg.Row - 1)
        End If

        If check_detail_row IsNot Nothing Then
            If check_detail_row.CheckDetailImages IsNot Nothing AndAlso check_detail_row.CheckDetailImages.Count > 0 Then
                'build case docket documents list and pass this to the check detail images displayer method
                Dim checkDetailImageDocuments As cDocuments = Nothing
                Dim checkDetailImageDocumentsAll As New List(Of cDocument)
                Dim checkDetailImageDocumentsList As New List(Of cDocuments)

                ' CheckDetailImages is filled by LoadCheckDetailImages in fg_AfterRowColChange.
                ' Until that has run for this row, the images count as missing.
                For Each image As cCheckDetailImage In check_detail_row.CheckDetailImages
                    checkDetailImageDocuments = Nothing
                    checkDetailImageDocuments = image.GetCheckDetailImageDocuments
                    If checkDetailImageDocuments IsNot Nothing AndAlso checkDetailImageDocuments.Count > 0 Then
                        checkDetailImageDocumentsList.Add(checkDetailImageDocuments)
                    End If
                Next

                ' If images exist but none of them has documents, nothing is shown and no message
                ' appears.
                If checkDetailImageDocumentsList.Count > 0 Then
                    Using imageViewerInstance As New frmModalCheckDetailImagesViewer(Me.Check.Description, checkDetailImageDocumentsList)
                        imageViewerInstance.InPopOutMode = True
                        imageViewerInstance.Refresh()
                        imageViewerInstance.ShowDialog()
                    End Using
                End If
            Else
                ' This message appears only when the detail row has no images at all.
                MessageBox.Show("The selected check detail item does not have any images associated to it.", "No Check Detail Images Available!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a Permanent Vendor ID edit back to the matching cCheckDetail and saves it. It reads
    ''' the current row, not e.Row, and runs after any cell edit in the grid.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Dim check_detail_row As cCheckDetail = Nothing
        ' Same positional match as the other grid handlers: grid row N is CheckDetails item N - 1.
        If Me.Check.CheckDetails IsNot Nothing AndAlso Me.Check.CheckDetails.Count >= fg.Row Then
            check_detail_row = Me.Check.CheckDetails.Items(fg.Row - 1)
        End If

        If check_detail_row IsNot Nothing Then
            Dim rowItem As C1.Win.C1FlexGrid.Row = Me.fg.Rows(Me.fg.Row)

            If rowItem IsNot Nothing Then
                ' TryCast returns Nothing for a DBNull or other non-string cell value, and that
                ' counts as empty below.
                Dim PermanentVendorID As String = TryCast(rowItem.Item("Permanent Vendor ID"), String)

                ' An empty value is not saved, so clearing the cell leaves the stored vendor ID
                ' unchanged.
                If String.IsNullOrEmpty(PermanentVendorID) = False Then
                    check_detail_row.PermanentVendorID = PermanentVendorID
                    check_detail_row.Save()
                    PermanentVendorID = Nothing
                End If

                rowItem = Nothing
            End If

            check_detail_row = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Shows the printed check as a report. It takes the report linked to the check's account,
    ''' finds its query in the cached Globals.Queries, adds the check as the report's base item and
    ''' opens a modal viewer.
    ''' </summary>
    Private Sub pbCheckImages_Click(sender As System.Object, e As System.EventArgs) Handles pbCheck.Click


        If Me.Check IsNot Nothing AndAlso Me.Check.CheckAccount IsNot Nothing Then
            'find current report id
            Dim rptId As Integer = Me.Check.CheckAccount.ReportID

            'load from globals local cache based on supplied id
            Dim q As cQuery = (From x As cQuery In Globals.Queries Where x.QueryID = Me.Check.CheckAccount.ReportID).FirstOrDefault

            ' If the account's report ID matches no cached query, the click does nothing.
            If q IsNot Nothing Then
                Using report As New cReport(q)
                    report.AddBaseItem(Me.Check.ToBaseItem, False)
                    ' The report is filled and shown only if it reports ready after the check item
                    ' is added. Otherwise the click ends silently.
                    If report.IsReady Then
                        report.RefillReport(Nothing)
                        Using frmrpt As New frmShowReport(report, "Check " & Me.Check.CheckNumber)
                            frmrpt.ShowDialog()
                        End Using
                    End If
                End Using
            End If
            q = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The hand cursor marks the report icon as clickable while the pointer is over it; MouseLeave
    ''' restores the default.
    ''' </summary>
    Private Sub pbCheck_MouseEnter(sender As Object, e As System.EventArgs) Handles pbCheck.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub pbCheck_MouseLeave(sender As Object, e As System.EventArgs) Handles pbCheck.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

End Class
