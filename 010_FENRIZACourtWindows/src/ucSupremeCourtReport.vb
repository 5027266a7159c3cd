' Shows a case's supreme court reports in an editable FlexGrid. The constructor passes the report
' collection to the base class and stores the case, then builds columns from the field defaults
' for "tblSupremeCourtReport". It then adds one row per report, keeping the report object on the
' row. Columns must exist before rows are bound, because cells are filled only for existing
' columns.
Imports FENRIZA.Court.Business
Public Class ucSupremeCourtReport

#Region "Class Variables"
    Private WithEvents _case As Court.Business.cCase = Nothing

#End Region

#Region "Properties"
    Public Property CaseObject() As Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As Court.Business.cCase)
            _case = Value
        End Set
    End Property

#End Region

#Region "Methods"
    Public Sub New(ByVal pcase As Court.Business.cCase)
        ' pcase must not be Nothing, since its reports are read before anything else runs.
        MyBase.New(pcase.SupremeCourtReports)
        InitializeComponent()     ' This call is required by the Windows Form Designer
        CaseObject = pcase
        ' Runs after CaseObject is set because BindData reads the reports through it.
        SetupDisplay()
    End Sub

    Private Sub SetupDisplay()
        SetupFgUsingFieldDefaults()
        BindData()

    End Sub

    Private Sub SetupFgUsingFieldDefaults()
        Dim lFields As List(Of cFieldDefault)

        ' Make sure we have something to add
        If CourtGlobal.Globals.FieldDefaults_GetByTablename("tblSupremeCourtReport").Count() = 0 Then Exit Sub

        With CourtGlobal.Globals.FieldDefaults_GetByTablename("tblSupremeCourtReport")
            ' Sorting by DisplayOrder sets left-to-right column order, e.g. order 2 appears before
            ' order 5.
            lFields = .OrderBy(Function(z) z.DisplayOrder).ToList()
            If lFields IsNot Nothing AndAlso lFields.Count > 0 Then
                For Each lField As cFieldDefault In lFields
                    Dim lCol As C1.Win.C1FlexGrid.Column
                    lCol = fgSCR.Cols.Add
                    lCol.AllowEditing = Not (lField.FieldReadOnly)
                    lCol.Visible = lField.FieldVisible
                    lCol.Caption = lField.FieldQuestion
                    ' Lower-cased so RefreshRow can match each column name against the report's
                    ' fields.
                    lCol.Name = lField.FieldName.ToLower
                    lCol.DataType = lField.GetFieldTypeDataType
                    lCol.Format = lField.FieldFormat
                    If Not String.IsNullOrEmpty(lField.LookupGroup) Then
                        Dim ltempcbo As New ComboBox
                        ltempcbo.ValueMember = lField.LookupValueField
                        ltempcbo.DisplayMember = lField.LookupDisplayField
                        ltempcbo.DataSource = CourtGlobal.Globals.Lookups.GetComboList(lField.LookupGroup)
                        ' DropDownList limits entry to lookup items; the ValueMember value is
                        ' stored while DisplayMember text is shown.
                        ltempcbo.DropDownStyle = ComboBoxStyle.DropDownList
                        fgSCR.Cols(lField.FieldName).Editor = ltempcbo
                    End If
                Next
            End If
        End With
    End Sub

    Private Sub BindData()
        If CaseObject.SupremeCourtReports IsNot Nothing AndAlso CaseObject.SupremeCourtReports.Count() > 0 Then
            For Each lSCR As cSupremeCourtReport In CaseObject.SupremeCourtReports
                Dim lRow As C1.Win.C1FlexGrid.Row
                lRow = fgSCR.Rows.Add
                ' The report object rides on the row so RefreshRow can read it back.
                lRow.UserData = lSCR
                RefreshRow(lRow)
            Next
        End If
        fgSCR.AutoSizeCols()
    End Sub

    Private Sub RefreshRow(ByVal row As C1.Win.C1FlexGrid.Row)
        If row Is Nothing OrElse row.UserData Is Nothing Then Exit Sub
        Dim lSCR As cSupremeCourtReport
        lSCR = TryCast(row.UserData, cSupremeCourtReport)
        If lSCR IsNot Nothing Then
            For Each lCol As C1.Win.C1FlexGrid.Column In fgSCR.Cols
                ' Column 0 is skipped; in a FlexGrid it is by default the fixed row-header column.
                If lCol.Index <> 0 Then
                    ' Columns with no matching field on the report are left blank rather than
                    ' failing.
                    If lSCR.FieldExists(lCol.Name) Then
                        row(lCol.Index) = lSCR.FieldByName(lCol.Name)
                    End If
                End If
            Next
        End If
    End Sub


#End Region
End Class
