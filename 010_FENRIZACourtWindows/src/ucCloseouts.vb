' Shows closeouts in an upper grid and the transaction payments of the selected closeout in a
' lower grid. LoadCloseouts empties the shared cCloseouts collection and rebuilds it from
' GetCloseouts for the date, the supervisor flag and the current user. It drops closeouts with no
' unreconciled payments, sorts the rest and writes one fgCloseouts row per closeout, keeping the
' object in the row's UserData. Row changes reload fgTransactionPayments from that UserData, and
' cell edits write back to the object by column name. The mbLoadingCloseouts flag stops row events
' from reloading payments while the closeout grid is rebuilt.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports CourtGlobal


Public Class ucCloseouts
    Inherits DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Passed to GetCloseouts on each load, so it decides which closeouts are fetched.
    ''' </summary>
    Private mbSupervisorCloseout As Boolean = False
    ''' <summary>
    ''' True only inside LoadCloseouts, which holds the grid's Select call until after it is
    ''' cleared; while set, RowColChange and LoadTransactionPayments return at once.
    ''' </summary>
    Private mbLoadingCloseouts As Boolean = False

    ''' <summary>
    ''' Used both as the query date and as the CloseoutDate stamped on each new closeout.
    ''' </summary>
    Public CloseoutDate As Date = Nothing

    ''' <summary>
    ''' The closeout row whose payments were last shown, so a column-only move within the same row
    ''' does not reload payments.
    ''' </summary>
    Private miRow As Integer = 0

    ''' <summary>
    ''' The collection goes to the base control, and the Closeouts property reads it back from
    ''' _ClassObject.
    ''' </summary>
    Public Sub New(ByRef pcCloseouts As cCloseouts, pbSupervisorCloseout As Boolean, pdtCloseoutDate As Date)
        MyBase.New(CType(pcCloseouts, IPTGBaseClassCollection))

        InitializeComponent()
        Me.mbSupervisorCloseout = pbSupervisorCloseout
        Me.CloseoutDate = pdtCloseoutDate
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from the data source after the base refresh.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        LoadCloseouts()
    End Sub


    Public Property Closeouts As cCloseouts
        Get
            Return DirectCast(_ClassObject, cCloseouts)
        End Get
        Set(value As cCloseouts)
            ClassObject = value
        End Set
    End Property

    Private Sub ucCloseouts_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LoadCloseouts()
    End Sub

    Private Sub fgCloseouts_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCloseouts.AfterEdit
        Dim fgrCurrentRow As C1.Win.C1FlexGrid.Row = Me.fgCloseouts.Rows(e.Row)
        Dim fgcCurrentColumn As C1.Win.C1FlexGrid.Column = Me.fgCloseouts.Cols(e.Col)

        Dim oCloseout As cCloseout = TryCast(fgrCurrentRow.UserData, cCloseout)
        ' The column Name doubles as the field name, so the edited value goes to the matching
        ' field; rows without a cCloseout in UserData are left alone.
        If oCloseout IsNot Nothing Then oCloseout.FieldByName(fgcCurrentColumn.Name) = fgrCurrentRow.Item(fgcCurrentColumn.Name)

    End Sub

    Private Sub fgCloseouts_RowColChange(sender As Object, e As System.EventArgs) Handles fgCloseouts.RowColChange
        If mbLoadingCloseouts = True Then Exit Sub

        ' Payments are reloaded only when the row changes to a data row; row 0 is never given a
        ' closeout.
        If miRow <> Me.fgCloseouts.Row Then
            If Me.fgCloseouts.Row > 0 Then Call LoadTransactionPayments()
        End If

        miRow = Me.fgCloseouts.Row
    End Sub

    Private Sub LoadCloseouts()
        mbLoadingCloseouts = True

        ' Keeps only row 0, the one row that never holds a closeout, and miRow is reset to match.
        Me.fgCloseouts.Rows.Count = 1
        miRow = 0

        ' Closeouts from an earlier load are dropped so that each load starts empty.
        Dim lstPrevious As New List(Of FENRIZA.Court.Business.cCloseout)
        ' Copied to a separate list first, so removal and disposal never run while the collection
        ' itself is being enumerated.
        For Each oPrevious As FENRIZA.Court.Business.cCloseout In Me.Closeouts
            lstPrevious.Add(oPrevious)
        Next
        For Each oPrevious As FENRIZA.Court.Business.cCloseout In lstPrevious
            Me.Closeouts.Remove(oPrevious)
            oPrevious.Dispose()
        Next

        Dim oCloseout As FENRIZA.Court.Business.cCloseout = Nothing
        ' Only CashierByUserID is read from each returned row; each row becomes a new closeout in
        ' the collection.
        Using oCBEnumerator As DataSet = cCloseouts.GetCloseouts(mbSupervisorCloseout, Me.CloseoutDate, DataLayer.CurrentUserID)
            For Each dr As DataRow In oCBEnumerator.Tables(0).Rows

                oCloseout = Me.Closeouts.CreateNew

                With oCloseout

                    .CashierByUserID = FENRIZALib.Conversion.CIntFromObj(dr("CashierByUserID"))
                    .CloseoutDate = Me.CloseoutDate

                    .LoadUnreconciledPayments()

                    ' Closeouts with no unreconciled payments are removed and disposed, so only
                    ' cashiers with pending payments get a grid row.
                    If .TransactionPayments.Count = 0 Then
                        Me.Closeouts.Remove(oCloseout)
                        .Dispose()
                        oCloseout = Nothing
                    End If

                End With

            Next
        End Using

        Me.Closeouts.Sort("CashierByUserID,CloseoutSequence")
        For Each oCloseout In Me.Closeouts
            AddCloseoutRow(oCloseout)
        Next

        mbLoadingCloseouts = False

        ' Selecting row 1 happens after the flag is cleared, so it may itself trigger a payments
        ' load.
        If Me.fgCloseouts.Rows.Count > 1 Then
            Me.fgCloseouts.Select(1, 0)
            SetColumnDefaults(Me.fgCloseouts)
        End If

        ' Runs even when no closeout rows exist, so the payments grid is always cleared and styled
        ' after a load.
        LoadTransactionPayments()

    End Sub

    Private Sub AddCloseoutRow(ByRef pcCloseout As FENRIZA.Court.Business.cCloseout)

        Dim rRow As C1.Win.C1FlexGrid.Row = Nothing

        rRow = Me.fgCloseouts.Rows.Add

        For Each c As C1.Win.C1FlexGrid.Column In Me.fgCloseouts.Cols
            ' Unnamed columns have no matching field and are skipped.
            If c.Name <> String.Empty Then
                rRow(c.Name) = pcCloseout.FieldByName(c.Name)
            End If
        Next

        rRow.UserData = pcCloseout
    End Sub

    Private Sub LoadTransactionPayments()
        If mbLoadingCloseouts = True Then Exit Sub
        Me.fgTransactionPayments.Rows.Count = 1

        ' The selected row's UserData holds the closeout that AddCloseoutRow stored there.
        If Me.fgCloseouts.Row > 0 Then
            Dim oCloseout As FENRIZA.Court.Business.cCloseout = DirectCast(Me.fgCloseouts.Rows(Me.fgCloseouts.Row).UserData, FENRIZA.Court.Business.cCloseout)
            If oCloseout IsNot Nothing Then
                For Each tp As FENRIZA.Court.Business.cTransactionPayment In oCloseout.TransactionPayments
                    AddTransactionPaymentRow(tp)
                Next
            End If
        End If

        SetColumnDefaults(Me.fgTransactionPayments)
    End Sub

    Private Sub AddTransactionPaymentRow(ByRef pcTransactionPayment As FENRIZA.Court.Business.cTransactionPayment)

        Dim rRow As C1.Win.C1FlexGrid.Row = Nothing

        rRow = Me.fgTransactionPayments.Rows.Add

        For Each c As C1.Win.C1FlexGrid.Column In Me.fgTransactionPayments.Cols
            If c.Name <> String.Empty Then
                rRow(c.Name) = pcTransactionPayment.FieldByName(c.Name)
            End If
        Next

        rRow.UserData = pcTransactionPayment
    End Sub

    Private Sub SetColumnDefaults(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim fgcColumn As C1.Win.C1FlexGrid.Column = Nothing, fgs As C1.Win.C1FlexGrid.CellStyle = Nothing
        With FlexGrid
            Dim sTablename As String = String.Empty
            ' Any grid not named fgCloseouts, compared without case, is styled from
            ' tblTransactionPayment defaults.
            If FlexGrid.Name.ToLower = "fgcloseouts" Then
                sTablename = "tblCloseout"
            Else
                sTablename = "tblTransactionPayment"
            End If

            Dim oFieldDefaults As FENRIZA.Court.Business.cFieldDefaults = Globals.FieldDefaults_GetByTablename(sTablename)

            For Each oFieldDefault As FENRIZA.Court.Business.cFieldDefault In oFieldDefaults

                ' A field default with no usable column is skipped, whether the lookup throws or
                ' gives Nothing.
                Try
                    fgcColumn = .Cols(oFieldDefault.FieldName)
                Catch
                    Continue For
                End Try

                If fgcColumn IsNot Nothing Then

                    fgcColumn.Visible = oFieldDefault.FieldVisible

                    ' One style per field, named after it, is later applied to that column's data
                    ' cells.
                    fgs = FlexGrid.Styles.Add(oFieldDefault.FieldName)
                    With fgs
                        .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

                        Select Case oFieldDefault.FieldName.ToLower

                            Case "createdate", "modifydate"
                                .Format = "MM/dd/yyyy h:mm:ss tt"
                                .DataType = Type.GetType("System.String")

                        End Select

                        If oFieldDefault.FieldReadOnly = True Then
                            .ForeColor = Drawing.Color.Gray
                        End If

                        ' Set the combo list value if one is specified
                        If oFieldDefault.ComboListValue <> String.Empty Then
                            ' A "-" or "#" prefix means the rest is
                            ' "table|valueField|displayField|clause", which must have at least
                            ' four parts; for example "#tblA|Code|Code|" runs a DISTINCT query
                            ' because both fields match.
                            If oFieldDefault.ComboListValue.Substring(0, 1) = "-" OrElse
                               oFieldDefault.ComboListValue.Substring(0, 1) = "#" Then
                                Dim sFields() As String = Split(oFieldDefault.ComboListValue.Substring(1), "|")
                                Dim dtList As DataTable = Nothing

                                If sFields(1) = sFields(2) Then
                                    dtList = Database.GetDataSet("SELECT DISTINCT " & sFields(1) & " FROM " & sFields(0) & " " & sFields(3) & " ORDER BY " & sFields(2), True).Tables(0)
                                Else
                                    dtList = Database.GetDataSet("SELECT " & sFields(1) & "," & sFields(2) & " FROM " & sFields(0) & " " & sFields(3) & " ORDER BY " & sFields(2), True).Tables(0)
                                End If

                                ' "#" gives a plain list of first-column values, so rows "X" and
                                ' "Y" produce "|X|Y"; "-" gives a map from value field to display
                                ' field.
                                If oFieldDefault.ComboListValue.Substring(0, 1) = "#" Then
                                    Dim sb As New System.Text.StringBuilder
                                    For Each r As DataRow In dtList.Rows
                                        sb.Append("|")
                                        sb.Append(r(0))
                                    Next
                                    .ComboList = sb.ToString
                                Else
                                    .DataMap = New C1.Win.C1FlexGrid.MultiColumnDictionary(dtList, sFields(1), New String() {sFields(2)}, 0)
                                End If

                            Else

                                ' Otherwise "key;display" pairs split by "|", such as
                                ' "1;Open|2;Closed", become a map from Int16 keys 1 and 2 to the
                                ' display texts; every key must convert to Int16.
                                If oFieldDefault.ComboListValue.Contains(";") Then
                                    Dim saServers() As String = Nothing
                                    saServers = Split(oFieldDefault.ComboListValue, "|")

                                    Dim dtList As DataTable = New DataTable
                                    dtList.Columns.Add("KeyValue", Type.GetType("System.Int16"))
                                    dtList.Columns.Add("DisplayValue", Type.GetType("System.String"))

                                    Dim drRow As DataRow = Nothing
                                    For i As Integer = 0 To UBound(saServers)
                                        Dim saKeyDisplay() As String = Split(saServers(i), ";")
                                        drRow = dtList.Rows.Add()
                                        drRow("KeyValue") = CType(saKeyDisplay(0), Int16)
                                        drRow("DisplayValue") = saKeyDisplay(1)
                                    Next

                                    .DataMap = New C1.Win.C1FlexGrid.MultiColumnDictionary(dtList, "KeyValue", New String() {"DisplayValue"}, 0)
                                Else
                                    ' Without ";" the text is used as the combo list unchanged.
                                    .ComboList = oFieldDefault.ComboListValue
                                End If
                            End If
                        End If

                        If oFieldDefault.FieldQuestion <> String.Empty Then
                            fgcColumn.Caption = oFieldDefault.FieldQuestion
                        End If
                    End With  'fgs

                    ' The style covers rows 1 to the last row of this column, so only data cells
                    ' get it, and only when data rows exist.
                    If .Rows.Count > 1 Then
                        Dim crRange As C1.Win.C1FlexGrid.CellRange = .GetCellRange(1, fgcColumn.Index, .Rows.Count - 1, fgcColumn.Index)
                        crRange.Style = fgs
                    End If

                End If

            Next

            .AutoSizeCols(0, 0, .BottomRow, .Cols.Count, 0, C1.Win.C1FlexGrid.AutoSizeFlags.None)
            .AutoSizeRows(0, 0, .BottomRow, .Cols.Count, 0, C1.Win.C1FlexGrid.AutoSizeFlags.None)
            ' Scrolls the selected row to the top when it lies below the first data row.
            If .Row > 1 Then .TopRow = .Row

        End With

    End Sub


End Class
