' Tests docket code scripts against real records. It lists the docket codes flagged for automatic
' dockets and the business-object types in the assembly holding cGlobal. It then runs the docket
' text and the date-default text through one FENRIZAParser, with a loaded record as owner. The ID
' in txtLoadID is shared by the run, grid view and audit view, and each of them creates the chosen
' owner type by name. Save writes the edited texts back to the docket code held in
' _CurrentDocketCode.
Imports FENRIZA.Court.Business
Imports System.Reflection
Imports FENRIZA.Court
Imports FENRIZALib
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo

Public Class ucDocketParseTest
    ''' <summary>
    ''' The same parser evaluates both the docket text and the date-default text, and each test run
    ''' sets its owner record again.
    ''' </summary>
    Private _Eval As New FENRIZAParser(False, False)
    ''' <summary>
    ''' Only the docket combo's change handler sets this, after clearing it, so Savedocket writes to
    ''' the last code selected with a positive ID, or does nothing.
    ''' </summary>
    Private _CurrentDocketCode As cDocketCode = Nothing

    ''' <summary>
    ''' Only FillCombo reads this, and FillCombo runs on Load, so the value must be set before the
    ''' control loads.
    ''' </summary>
    Protected _StartDocketCodeID As Integer = 0
    Public Property StartDocketCodeID() As Integer
        Get
            Return _StartDocketCodeID
        End Get
        Set(ByVal value As Integer)
            _StartDocketCodeID = value
        End Set
    End Property

    Public Property ShowSave() As Boolean
        Get
            Return btnSave.Visible
        End Get
        Set(ByVal value As Boolean)
            btnSave.Visible = value
        End Set
    End Property

    Protected Sub FillCombo()
        ' Only codes matching AutoDocket = 1 are offered, sorted by DocketCode.
        cmbDocketCode.DataSource = Globals.DocketCodes.GetDataViewSorted("DocketCode", "AutoDocket = 1", False).ToTable
        cmbDocketCode.DisplayMember = "DocketCode"
        cmbDocketCode.ValueMember = "DocketCodeID"

        cmbOwnerType.Items.Clear()
        ' The owner types are every type in cGlobal's assembly that can be assigned to
        ' FENRIZABaseClassItem, except names starting with cBase.
        Dim asm1() As Type = System.Reflection.Assembly.GetAssembly(GetType(cGlobal)).GetTypes
        For Each thet As Type In asm1
            If GetType(FENRIZABaseClassItem).IsAssignableFrom(thet) Then
                If Not thet.Name.StartsWith("cBase") Then
                    cmbOwnerType.Items.Add(thet.Name)
                End If
            End If
            cmbOwnerType.Text = "cCase"
        Next

        If StartDocketCodeID > 0 Then
            Dim dc As cDocketCode = Globals.DocketCodes.Item(StartDocketCodeID)
            If Not dc Is Nothing Then
                cmbDocketCode.SelectedValue = StartDocketCodeID
                If Not dc.RADTableName = "" Then
                    ' A leading tbl is swapped for c, so tblCase becomes cCase. A name without
                    ' that prefix is used unchanged.
                    cmbOwnerType.Text = If(dc.RADTableName.StartsWith("tbl", StringComparison.Ordinal), "c" & dc.RADTableName.Substring(3), dc.RADTableName)
                End If

            End If
        End If
    End Sub

    Public Sub Savedocket()

        If Not _CurrentDocketCode Is Nothing Then
            _CurrentDocketCode.DocketText = txtEvaluate.Text
            _CurrentDocketCode.DocketDateDefault = txtDocketdateDefault.Text
            _CurrentDocketCode.Save()

        End If

    End Sub

    Public Sub GetRandomIDForClass()
        Try
            Dim tmpobj As FENRIZABaseClassItem = Nothing
            ' Any exception from creating the object or picking the random ID is caught and
            ' ignored, which leaves txtLoadID unchanged.
            tmpobj = CType(DataLayer.CreateClassByName(cmbOwnerType.Text), FENRIZABaseClassItem)

            If Not tmpobj Is Nothing Then
                txtLoadID.Text = DataLayer.GetRandomIDFromClass(tmpobj).ToString

                tmpobj.Dispose()
            End If
            tmpobj = Nothing
        Catch
        End Try
    End Sub

    Public Sub ViewCurrentData()

        Dim tmpobj As FENRIZABaseClassItem = Nothing
        ' CType throws here if the created object is not a FENRIZABaseClassItem, and nothing
        ' catches it.
        tmpobj = CType(DataLayer.CreateClassByName(cmbOwnerType.Text), FENRIZABaseClassItem)
        If Not tmpobj Is Nothing Then

            Dim tmpcol As IPTGBaseClassCollection = Nothing
            ' The collection class is looked up from the item's table name and created by name, so
            ' the grid shows the single record with the typed ID.
            tmpcol = CType(DataLayer.CreateClassByName(DataLayer.GetCollectionClassTypeByTableName(tmpobj.GetTableName).Name), IPTGBaseClassCollection)

            If Not tmpcol Is Nothing Then
                tmpcol.LoadSingleItem(CIntFromObj(txtLoadID.Text))
                Using tfrm As New frmGenericGrid
                    tfrm.DataSource = tmpcol
                    tfrm.Text = "Content of ID# " & txtLoadID.Text & " for " & cmbOwnerType.Text
                    tfrm.ShowDialog()

                End Using
                ' The collection is disposed only after the modal dialog closes, because the grid
                ' uses it as its data source.
                tmpcol.Dispose()
                tmpcol = Nothing
            End If

            tmpobj.Dispose()
            tmpobj = Nothing
        End If
    End Sub

    Public Sub ViewAudithistory()
        Dim tmpobj As FENRIZABaseClassItem = Nothing

        ' TryCast gives Nothing for an unknown or unrelated type, and that case is reported in the
        ' result box.
        tmpobj = TryCast(DataLayer.CreateClassByName(cmbOwnerType.Text), FENRIZABaseClassItem)
        If tmpobj Is Nothing Then
            txtCompileResult.Text = "Can't create type of " & cmbOwnerType.Text
            Return
        End If

        tmpobj.Load(CIntFromObj(txtLoadID.Text))
        CourtGlobal.ShowAuditTree(tmpobj)

        tmpobj.Dispose()
    End Sub

    Public Sub RundocketTest()
        Dim bError As Boolean = False

        Dim tmpobj As FENRIZABaseClassItem = Nothing
        tmpobj = TryCast(DataLayer.CreateClassByName(cmbOwnerType.Text), FENRIZABaseClassItem)
        If tmpobj Is Nothing Then
            txtCompileResult.Text = "Can't create type of " & cmbOwnerType.Text
            Return
        End If
        tmpobj.Load(CIntFromObj(txtLoadID.Text))

        ' The loaded record stays the owner for the date-default evaluation below.
        _Eval.OwnerObject = tmpobj
        _Eval.Text = txtEvaluate.Text
        Dim tmpretstr As String = _Eval.Run(bError, True)

        txtCompileResult.Text = tmpretstr
        If bError Then
            txtCompileResult.ForeColor = Color.Red
        Else
            txtCompileResult.ForeColor = Color.Black
        End If


        '---Date parse
        Dim tmpdate As Date = DataLayer.DataBase.GetCurrentDateTime
        ' The date falls back to the database's current date-time when the date-default text is
        ' blank or its result is invalid.
        Dim bErrDate As Boolean = False
        If Not txtDocketdateDefault.Text.Trim = "" Then
            _Eval.Text = txtDocketdateDefault.Text
            Dim stmpdatercv As String = _Eval.Run(bErrDate, True)
            txtCompileResult.Text &= vbCrLf &
                                     "----DATE PARSING---" & vbCrLf &
                                     stmpdatercv
            ' A result that converts to Date.MinValue counts as invalid, so the current date
            ' replaces it and a note is appended.
            tmpdate = CDateFromObj(stmpdatercv)
            If tmpdate = Date.MinValue Then
                tmpdate = DataLayer.DataBase.GetCurrentDateTime
                txtCompileResult.Text &= vbCrLf & "*** Result Returned from DocketDateDefault code above was not a valid date value, current day returned."
            End If
        End If
        txtDateResult.Text = tmpdate.ToShortDateString

        tmpobj.Dispose()

    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        RundocketTest()

    End Sub

    Private Sub cmbDocketCode_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDocketCode.SelectedValueChanged

        ' Clearing first means a null or non-positive selection leaves nothing to save, in line
        ' with the disabled Save button.
        _CurrentDocketCode = Nothing

        If Not cmbDocketCode.SelectedValue Is Nothing Then
            Dim mycode As Integer = CIntFromObj(cmbDocketCode.SelectedValue)
            If mycode > 0 Then
                btnSave.Enabled = True
                Dim tmpval As cDocketCode = Globals.DocketCodes(mycode)
                ' Both editors are reloaded from the stored code, so unsaved edits made under the
                ' previous code are discarded.
                txtEvaluate.Text = tmpval.DocketText
                txtDocketdateDefault.Text = tmpval.DocketDateDefault
                _CurrentDocketCode = tmpval

                If Not _CurrentDocketCode.RADTableName = "" Then
                    ' Here the owner type comes from DataLayer's table lookup, not from
                    ' FillCombo's tbl-to-c rename. An unknown table leaves the owner type
                    ' unchanged.
                    Dim mytype As Type = DataLayer.GetClassTypeByTableName(_CurrentDocketCode.RADTableName)
                    If Not mytype Is Nothing Then
                        cmbOwnerType.Text = mytype.Name
                    End If

                End If

            Else
                btnSave.Enabled = False

            End If
        Else
            btnSave.Enabled = False


        End If
    End Sub

    Private Sub ucDocketParseTest_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _Eval = Nothing
        _CurrentDocketCode = Nothing

    End Sub

    Private Sub ucDocketParseTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCombo()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Savedocket()

    End Sub

    Private Sub cmbOwnerType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOwnerType.SelectedValueChanged
        ' Each owner-type change picks a new random ID for that type, and clicking the ID label
        ' does the same.
        GetRandomIDForClass()

    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        ViewCurrentData()

    End Sub

    Private Sub lblLoadID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLoadID.Click
        GetRandomIDForClass()

    End Sub

    Private Sub btnAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudit.Click
        ViewAudithistory()
    End Sub
End Class
