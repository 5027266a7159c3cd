' Shows a dialog that asks for a query's parameters. SetupFields builds one input control for each
' visible field of a cQuery, stores that field in the control's Tag, and fills it from the field
' default or a saved value. On Search the values are copied back into the fields, checked and,
' optionally, written through QuerySaves. The dialog then runs the query into SearchResult, puts
' its evaluated text in QueryText, or, in command mode, puts a DbCommand in QueryCommand. The
' caller reads these after DialogResult becomes OK. QuerySaves and SourceObjectItem must both be
' set before Load for saved values to be restored and recorded.
Imports System.Data.Common
Imports CourtGlobal
Imports FENRIZA.Court.Business

Public Class frmSearch

#Region "Private variables"

  ''' <summary>
  ''' The query whose fields are edited; it comes from the constructor, or from Globals.Queries in
  ''' SetupFields when miQueryID is not 0.
  ''' </summary>
  Private mcQuery As cQuery = Nothing
  ''' <summary>
  ''' Zero means the cQuery passed to the constructor is used as is.
  ''' </summary>
  Private miQueryID As Integer = 0
  ''' <summary>
  ''' When True, a successful search clears the query's entered values afterwards.
  ''' </summary>
  Private mbClearQueryFieldsAfterRun As Boolean = False
  Private msQueryText As String = String.Empty
  ''' <summary>
  ''' True runs the query into dsSearchResult; False only builds msQueryText from the evaluated
  ''' fields.
  ''' </summary>
  Private mbRunQuery As Boolean = True
  ''' <summary>
  ''' Filled only by a successful search in run mode; it stays Nothing otherwise.
  ''' </summary>
  Private dsSearchResult As DataSet
  Private _SourceObjectItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem = Nothing
  Private _QuerySaves As cQuerySaves = Nothing

#End Region

#Region "Properties"

  Public ReadOnly Property SearchResult As DataSet
    Get
      Return dsSearchResult
    End Get
  End Property

#End Region

#Region "Constructor"

  ''' <summary>
  ''' Loads the query by ID during Load, and by default runs it and clears its field values after a
  ''' successful search.
  ''' </summary>
  Sub New(ByVal QueryID As Integer, Optional ByVal pbClearQueryFieldsAfterRun As Boolean = True, Optional ByVal pbRunQuery As Boolean = True)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    System.Windows.Forms.Application.UseWaitCursor = False

    ' The query itself is not looked up here; SetupFields resolves this ID when the form loads.
    miQueryID = QueryID
    mbClearQueryFieldsAfterRun = pbClearQueryFieldsAfterRun
    mbRunQuery = pbRunQuery

  End Sub

  ''' <summary>
  ''' Uses a query object already in hand; the query is never run or cleared here, so Search yields
  ''' QueryText, or QueryCommand when returnCommand is True.
  ''' </summary>
  Public Sub New(ByVal pcQuery As cQuery, Optional returnCommand As Boolean = False)
    MyBase.New()
    InitializeComponent()
    System.Windows.Forms.Application.UseWaitCursor = False

    mcQuery = pcQuery

    mbClearQueryFieldsAfterRun = False
    mbRunQuery = False

    ' Sends the Search button to GetCommand instead of its own run path.
    _returnCommand = returnCommand

  End Sub

#End Region

#Region "Properties"

  Private _returnCommand As Boolean = False
  ''' <summary>
  ''' Set only by GetCommand after the fields pass validation.
  ''' </summary>
  Private _queryCommand As DbCommand = Nothing
  Public ReadOnly Property QueryCommand As DbCommand
    Get
      Return _queryCommand
    End Get
  End Property

  Public Property QuerySaves As cQuerySaves
    Get
      Return _QuerySaves
    End Get
    Set(value As cQuerySaves)
      _QuerySaves = value
    End Set
  End Property

  Public ReadOnly Property QueryText As String
    Get
      Return msQueryText
    End Get
  End Property

  Public Property SourceObjectItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem
    Get
      Return _SourceObjectItem
    End Get
    Set(ByVal Value As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
      _SourceObjectItem = Value
    End Set
  End Property
#End Region

#Region "Event handlers"

  ''' <summary>
  ''' Drops the references the form holds so that a disposed form does not keep the result set,
  ''' command or saved values alive.
  ''' </summary>
  Private Sub frmSearch_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

    _QuerySaves = Nothing
    _SourceObjectItem = Nothing
    dsSearchResult = Nothing
    _queryCommand = Nothing

  End Sub

  Private Sub frmSearch_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    SetupFields()

  End Sub
#End Region

#Region "Local Methods"

  ''' <summary>
  ''' Copies each control's value into the cQueryField held in its Tag, validates the values, then
  ''' saves, runs the query and closes with OK; any validation message keeps the dialog open.
  ''' </summary>
  Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

    If _returnCommand Then

      GetCommand()

    Else
      ' Remembers the application-wide wait cursor state so the Finally block can restore it,
      ' including after each early Exit Sub.
      Dim bWait = System.Windows.Forms.Application.UseWaitCursor
      Try
        System.Windows.Forms.Application.UseWaitCursor = True
        System.Windows.Forms.Application.DoEvents()
        Dim lsErrorMessage = New List(Of String)
        Dim ldStartDate As DateTime = DateTime.MinValue
        Dim ldEndDate As DateTime = DateTime.MinValue

        Dim lsValidMessage As String
        For Each lcSearchItem As SearchItemInterface In tlpParameters.Controls

          Dim ltQueryField As cQueryField = CType(CType(lcSearchItem, System.Windows.Forms.Control).Tag, cQueryField)
          ltQueryField.FieldValue = Nothing
          ltQueryField.FieldValue = lcSearchItem.ParamValue
          Dim QuerySave As cQuerySave = Nothing
          ' Saved values are recorded only when both QuerySaves and SourceObjectItem are set; a
          ' missing entry is created for this source row and field ID.
          If Me.QuerySaves IsNot Nothing AndAlso Me.SourceObjectItem IsNot Nothing Then
            QuerySave = Me.QuerySaves.GetByQueryFieldID(ltQueryField.ID)
            If QuerySave Is Nothing Then
              QuerySave = Me.QuerySaves.CreateNew
              QuerySave.SourceTableName = Me.SourceObjectItem.GetTableName
              QuerySave.SourceTableID = Me.SourceObjectItem.ID
              QuerySave.QueryFieldID = ltQueryField.ID
            End If
            QuerySave.EnteredValue = lcSearchItem.ParamValue
          End If

          ' ValidData branches on FieldDBType, so the control's type must be copied before
          ' validating.
          ltQueryField.FieldDBType = lcSearchItem.ParamFieldType
          lsValidMessage = ValidData(ltQueryField)
          If lsValidMessage <> "" Then
            lsErrorMessage.Add(lsValidMessage)
          End If

          If ltQueryField.FieldName.ToLower = "begindate" Then
            ' TryParse leaves the date at MinValue when the text is blank or cannot be parsed, so
            ' either case counts as unassigned for a required begin date.
            DateTime.TryParse(FENRIZALib.Conversion.CStrFromObj(ltQueryField.FieldValue), ldStartDate)
            If ldStartDate = DateTime.MinValue AndAlso ltQueryField.Required Then
              MessageBox.Show("Begin Date must be assigned.", "Invalid Begin Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
              Me.UseWaitCursor = False
              Exit Sub
            End If
          ElseIf ltQueryField.FieldName.ToLower = "enddate" Then
            DateTime.TryParse(FENRIZALib.Conversion.CStrFromObj(ltQueryField.FieldValue), ldEndDate)
            If ldEndDate = DateTime.MinValue AndAlso ltQueryField.Required Then
              MessageBox.Show("End Date must be assigned.", "Invalid End Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
              Me.UseWaitCursor = False
              Exit Sub
            End If
          End If
        Next

        ' Compared only when both dates were parsed; for example, a begin date on the 10th and an
        ' end date on the 5th of the same month stops here.
        If ldStartDate <> DateTime.MinValue AndAlso
            ldEndDate <> DateTime.MinValue AndAlso
          ldStartDate > ldEndDate Then
          MessageBox.Show("Begin Date must be less than or equal to the End Date.", "Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Me.UseWaitCursor = False
          Exit Sub
        End If

        If lsErrorMessage.Count() = 0 Then
          If Me.QuerySaves IsNot Nothing AndAlso Me.SourceObjectItem IsNot Nothing Then
            ' Entered values are written out before the query runs, so they stay saved even if the
            ' query then fails.
            Me.QuerySaves.Save()
          End If
          Try
            If mbRunQuery Then
              dsSearchResult = mcQuery.RunQuery(Nothing, Nothing)
            Else
              msQueryText = mcQuery.GetQueryTextWithEvaluatedQueryFields
            End If
          Catch ltReqEx As FENRIZALib.FieldRequiredException
            MessageBox.Show(ltReqEx.Message, "Valid Search Criteria Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.UseWaitCursor = False
            Exit Sub
          Catch ex As QueryFailedException
            ShowError(ex, "")
            Me.UseWaitCursor = False
            Exit Sub
          Catch ex As Exception
            ShowError(ex, "")
            Me.UseWaitCursor = False
            Exit Sub
          End Try

          If mbClearQueryFieldsAfterRun Then
            mcQuery.ClearQueryFieldValues(False)
          End If
          ' Setting DialogResult closes a modal dialog and reports success to the caller.
          Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
          Dim lsMessage As String = String.Empty

          For Each s As String In lsErrorMessage
            lsMessage += s & vbLf
          Next

          MessageBox.Show(lsMessage, "Valid Search Criteria Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
          ' None keeps the dialog open so the user can correct the listed fields.
          Me.DialogResult = System.Windows.Forms.DialogResult.None
        End If
      Catch ex As Exception
        ShowError(ex, "")
        mcQuery.ClearQueryFieldValues(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Finally
        System.Windows.Forms.Application.UseWaitCursor = bWait
      End Try


    End If

  End Sub

  ''' <summary>
  ''' Does the same collection, saving and validation as btnSearch_Click, but asks the query for a
  ''' DbCommand instead of running it. The dates are read directly from FieldValue, and no per-field
  ''' required-date message is shown.
  ''' </summary>
  Private Sub GetCommand()
    Dim bWait = System.Windows.Forms.Application.UseWaitCursor

    Try
      System.Windows.Forms.Application.UseWaitCursor = True
      System.Windows.Forms.Application.DoEvents()
      Dim lsErrorMessage = New List(Of String)
      Dim ldStartDate As DateTime = DateTime.MinValue
      Dim ldEndDate As DateTime = DateTime.MinValue

      Dim lsValidMessage As String
      For Each lcSearchItem As SearchItemInterface In tlpParameters.Controls

        Dim ltQueryField As cQueryField = CType(CType(lcSearchItem, System.Windows.Forms.Control).Tag, cQueryField)
        ltQueryField.FieldValue = Nothing
        ltQueryField.FieldValue = lcSearchItem.ParamValue
        Dim QuerySave As cQuerySave = Nothing
        If Me.QuerySaves IsNot Nothing AndAlso Me.SourceObjectItem IsNot Nothing Then
          QuerySave = Me.QuerySaves.GetByQueryFieldID(ltQueryField.ID)
          If QuerySave Is Nothing Then
            QuerySave = Me.QuerySaves.CreateNew
            QuerySave.SourceTableName = Me.SourceObjectItem.GetTableName
            QuerySave.SourceTableID = Me.SourceObjectItem.ID
            QuerySave.QueryFieldID = ltQueryField.ID
          End If
          QuerySave.EnteredValue = lcSearchItem.ParamValue
        End If

        ltQueryField.FieldDBType = lcSearchItem.ParamFieldType
        lsValidMessage = ValidData(ltQueryField)
        If lsValidMessage <> "" Then
          lsErrorMessage.Add(lsValidMessage)
        End If

        If ltQueryField.FieldName.ToLower = "begindate" Then
          ldStartDate = ltQueryField.FieldValue
        End If
        If ltQueryField.FieldName.ToLower = "enddate" Then
          ldEndDate = ltQueryField.FieldValue
        End If
      Next

      If ldStartDate <> DateTime.MinValue AndAlso
        ldEndDate <> DateTime.MinValue AndAlso
        ldStartDate > ldEndDate Then

        MessageBox.Show("Begin Date must be less than or equal to the End Date.", "Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Me.UseWaitCursor = False

        Exit Sub
      End If

      If lsErrorMessage.Count() = 0 Then
        If Me.QuerySaves IsNot Nothing AndAlso Me.SourceObjectItem IsNot Nothing Then

          Me.QuerySaves.Save()

        End If
        Try

          ' On success the caller reads QueryCommand; a failure leaves any earlier value in place
          ' and the dialog open.
          _queryCommand = mcQuery.RunQuery_ReturnCommand(Nothing, Nothing)
        Catch ltReqEx As FENRIZALib.FieldRequiredException
          MessageBox.Show(ltReqEx.Message, "Valid Search Criteria Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Me.UseWaitCursor = False
          Exit Sub
        Catch ex As QueryFailedException
          ShowError(ex, "")
          Me.UseWaitCursor = False
          Exit Sub
        Catch ex As Exception
          ShowError(ex, "")
          Me.UseWaitCursor = False
          Exit Sub
        End Try

        If mbClearQueryFieldsAfterRun Then
          mcQuery.ClearQueryFieldValues(False)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

      Else
        Dim lsMessage As String = String.Empty

        For Each s As String In lsErrorMessage
          lsMessage += s & vbLf
        Next

        MessageBox.Show(lsMessage, "Valid Search Criteria Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Me.DialogResult = System.Windows.Forms.DialogResult.None
      End If

    Catch ex As Exception
      ShowError(ex, "")
      mcQuery.ClearQueryFieldValues(False)
      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Finally
      System.Windows.Forms.Application.UseWaitCursor = bWait
    End Try
  End Sub

  ''' <summary>
  ''' Clears the entered values on the query object before closing with Cancel.
  ''' </summary>
  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

    mcQuery.ClearQueryFieldValues(False)
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

  End Sub

  ''' <summary>
  ''' Returns an empty string when the field's value fits its DbType, otherwise one message built
  ''' from FieldQuestion. Types other than Int32, Currency, DateTime and String are not checked.
  ''' </summary>
  Private Shared Function ValidData(ByRef ptQueryField As cQueryField) As String

    Dim lsErrorMessage As String = ""

    Dim liInt As Int32 = 0
    Dim ldecDecimal As Decimal = Nothing
    Dim ldtDate As DateTime = DateTime.MinValue

    Select Case ptQueryField.FieldDBType
      Case System.Data.DbType.Int32
        ' A blank value also fails TryParse, so an empty integer field gives an error even when it
        ' is not required.
        If Int32.TryParse(ptQueryField.FieldValue.ToString, liInt) = False Then
          lsErrorMessage = ptQueryField.FieldQuestion & " must be an integer."
        End If
      Case System.Data.DbType.Currency
        If Decimal.TryParse(ptQueryField.FieldValue.ToString, ldecDecimal) = False Then
          lsErrorMessage = ptQueryField.FieldQuestion & " must be a decimal."
        End If
      Case System.Data.DbType.DateTime
        ' A blank date is accepted unless the field is required; only non-blank text must parse as
        ' a date.
        If ptQueryField.FieldValue.ToString = String.Empty Then
          If ptQueryField.Required Then
            lsErrorMessage = ptQueryField.FieldQuestion & " is a required field and cannot be left blank."
          End If
        ElseIf DateTime.TryParse(ptQueryField.FieldValue.ToString, ldtDate) = False Then
          lsErrorMessage = ptQueryField.FieldQuestion & " must be a valid date."
        End If
      Case System.Data.DbType.String
        If ptQueryField.FieldValue.ToString = "" And ptQueryField.Required = True Then
          lsErrorMessage = ptQueryField.FieldQuestion & " is a required field and cannot be left blank."
        End If
    End Select

    Return lsErrorMessage

  End Function

  ''' <summary>
  ''' Resolves the query, then adds one control per field, in field order, to the first column of
  ''' tlpParameters. Fields typed "subreport" or with a non-empty FieldObject are skipped both when
  ''' counting rows and when adding controls.
  ''' </summary>
  Private Sub SetupFields()

    Dim x As Integer

    If miQueryID <> 0 Then
      mcQuery = Globals.Queries(miQueryID)
    End If

    Me.Text = mcQuery.Description

    Dim liLast As Integer = mcQuery.QueryFields.Count - 1

    Dim liRowCount As Integer = 0
    For x = 0 To liLast
      If mcQuery.QueryFields.ElementAt(x).FieldType.ToLower <> "subreport" AndAlso mcQuery.QueryFields.ElementAt(x).FieldObject = String.Empty Then
        liRowCount += 1
      End If
    Next

    ' The panel's RowCount is set to one fewer than the number of controls added below. For
    ' example, 4 visible fields give RowCount 3 and 3 AutoSize row styles.
    liRowCount -= 1

    If liRowCount > 0 Then
      tlpParameters.RowCount = liRowCount
      For x = 1 To liRowCount
        tlpParameters.RowStyles.Add(New RowStyle(SizeType.AutoSize))
      Next
    Else
      tlpParameters.RowCount = 0
    End If
    Dim tabindexer As Integer = 0
    liRowCount = 0
    For x = 0 To liLast

      If mcQuery.QueryFields.ElementAt(x).FieldType.ToLower <> "subreport" AndAlso mcQuery.QueryFields.ElementAt(x).FieldObject = String.Empty Then
        Dim lItem As FENRIZA.Court.Windows.SearchItemInterface
        Dim ltDBType As DbType = mcQuery.QueryFields.ElementAt(x).FieldDBType
        Select Case ltDBType
          Case DbType.DateTime
            lItem = New FENRIZA.Court.Windows.ucSearchItemDateTime()

            ' A DateTime default is a keyword, optionally followed by a distance and an interval.
            ' For example, "today -1 days" gives a distance of -1 and the interval "days".
            Dim values() As String = mcQuery.QueryFields.ElementAt(x).FieldDefault.Split(" "c)
            Dim distance As Integer = 0
            Dim interval As String = String.Empty

            If values.Length > 1 Then
              distance = CInt(values(1))
              interval = values(2)
            End If

            ' The base date is the current date and time that the database layer returns.
            Dim value As Date = DataLayer.DataBase.GetCurrentDateTime()

            Select Case values(0).ToString.ToLower
              Case "today"
                lItem.ParamValue = value.ToShortDateString
              Case "yesterday"
                lItem.ParamValue = value.AddDays(-1).ToShortDateString
              Case "yearbegin"
                lItem.ParamValue = CType("1/1/" & value.Year.ToString, Date).ToShortDateString
              Case "yearend"
                lItem.ParamValue = CType("12/31/" & value.Year.ToString, Date).ToShortDateString
              Case "monthbegin"
                ' Builds a month/day/year string for the first day of the current month and
                ' converts it back to a Date.
                lItem.ParamValue = CType(value.Month.ToString & "/1/" & value.Year.ToString, Date).ToShortDateString
              Case "monthend"
                ' In December the month end is found as the day before the first day of next year;
                ' otherwise it is the day before the first of the following month.
                If value.Month = 12 Then
                  Dim EOM As Date = CType("1/1/" + (value.Year + 1).ToString, Date).AddDays(-1)
                  lItem.ParamValue = EOM.ToShortDateString
                Else
                  Dim EOM As Date = CType((value.Month + 1).ToString & "/1/" & value.Year.ToString, Date).AddDays(-1)
                  lItem.ParamValue = EOM.ToShortDateString
                End If
              Case "priormonthbegin"
                Dim TOM As Date = CType(value.Month.ToString & "/1/" & value.Year.ToString, Date).AddMonths(-1)
                lItem.ParamValue = TOM.ToShortDateString
              Case "priormonthend"
                ' The first of the current month minus one day is the last day of the prior month.
                Dim TOM As Date = CType(value.Month.ToString & "/1/" & value.Year.ToString, Date).AddDays(-1)
                lItem.ParamValue = TOM.ToShortDateString
              Case "nextmonthbegin"
                Dim TOM As Date = CType(value.Month.ToString & "/1/" & value.Year.ToString, Date).AddMonths(1)
                lItem.ParamValue = TOM.ToShortDateString
              Case "nextmonthend"
                ' Two months after the first of this month, minus one day, is the last day of next
                ' month.
                Dim TOM As Date = CType(value.Month.ToString & "/1/" & value.Year.ToString, Date).AddMonths(2).AddDays(-1)
                lItem.ParamValue = TOM.ToShortDateString
            End Select

            ' The offset is applied only when a keyword produced a date. For example, "monthbegin
            ' 1 months" moves the first of this month to the first of next month.
            If lItem.ParamValue <> String.Empty AndAlso interval <> String.Empty Then
              Select Case interval.ToLower
                Case "days"
                  lItem.ParamValue = CDate(lItem.ParamValue).AddDays(distance).ToShortDateString
                Case "months"
                  lItem.ParamValue = CDate(lItem.ParamValue).AddMonths(distance).ToShortDateString
                Case "years"
                  lItem.ParamValue = CDate(lItem.ParamValue).AddYears(distance).ToShortDateString
              End Select
            End If
          Case DbType.Int32, DbType.String
            ' An integer or string field gets a combo control when it has a ComboListValue; only
            ' the text control receives the field default here.
            If Not mcQuery.QueryFields.ElementAt(x).ComboListValue = String.Empty Then
              lItem = New FENRIZA.Court.Windows.ucSearchItemCombo(mcQuery.QueryFields.ElementAt(x).ComboListValue)
            Else
              lItem = New FENRIZA.Court.Windows.ucSearchItemText
              lItem.ParamValue = mcQuery.QueryFields.ElementAt(x).FieldDefault
            End If

          Case DbType.Boolean
            lItem = New FENRIZA.Court.Windows.ucSearchItemBoolean()
            lItem.ParamValue = FENRIZALib.Conversion.CBoolFromObj(mcQuery.QueryFields.ElementAt(x).FieldDefault).ToString

          Case Else
            lItem = New FENRIZA.Court.Windows.ucSearchItemText
            lItem.ParamValue = mcQuery.QueryFields.ElementAt(x).FieldDefault

        End Select

        Dim QuerySave As cQuerySave = Nothing

        With lItem
          .ParamQuestion = mcQuery.QueryFields.ElementAt(x).FieldQuestion
          .ParamFieldName = mcQuery.QueryFields.ElementAt(x).FieldName
          ' Signature fields take Int32 as their parameter type; all other fields convert their
          ' FieldType name.
          If String.Compare(mcQuery.QueryFields.ElementAt(x).FieldType, "signature", True) = 0 Then
            .ParamFieldType = FENRIZALib.Shared.ConvertStringToDBType("Int32")
          Else
            .ParamFieldType = FENRIZALib.Shared.ConvertStringToDBType(mcQuery.QueryFields.ElementAt(x).FieldType)
          End If

          If Me.QuerySaves IsNot Nothing AndAlso Me.SourceObjectItem IsNot Nothing Then
            QuerySave = Me.QuerySaves.GetByQueryFieldID(mcQuery.QueryFields.ElementAt(x).ID)
            If QuerySave IsNot Nothing Then
              ' For fields without a SourceObject, a blank saved value is replaced by a non-blank
              ' default and saved at once. Otherwise the saved value overrides the default.
              If mcQuery.QueryFields.ElementAt(x).SourceObject Is Nothing Then
                If QuerySave.EnteredValue = String.Empty AndAlso .ParamValue <> String.Empty Then
                  QuerySave.EnteredValue = .ParamValue
                  QuerySave.Save()
                Else
                  .ParamValue = QuerySave.EnteredValue
                End If
              Else
                .ParamValue = QuerySave.EnteredValue
              End If
            End If
          End If

        End With

        DirectCast(lItem, Control).Dock = DockStyle.Fill
        DirectCast(lItem, Control).TabIndex = tabindexer
        ' The Tag is how both search paths map each control back to its cQueryField.
        DirectCast(lItem, Control).Tag = mcQuery.QueryFields.ElementAt(x)
        tabindexer += 1
        tlpParameters.Controls.Add(DirectCast(lItem, Control), 0, liRowCount)
        ' The saved value is applied to a combo again once it is in the panel. Because one control
        ' is added for each row in order, Controls(liRowCount) is this control.
        If lItem.GetType = GetType(ucSearchItemCombo) Then
          If Not String.IsNullOrWhiteSpace(QuerySave?.EnteredValue) Then
            DirectCast(tlpParameters.Controls(liRowCount), ucSearchItemCombo).ParamValue = QuerySave.EnteredValue
          End If
        End If
        liRowCount += 1
      End If

    Next

    ' Right padding is set to the system vertical scrollbar width, and the other sides are left
    ' unchanged.
    Dim myPadding As Padding = tlpParameters.Padding
    Dim scrollBarWidth = SystemInformation.VerticalScrollBarWidth
    Dim myPadding2 = New Padding(myPadding.Left, myPadding.Top, scrollBarWidth, myPadding.Bottom)
    tlpParameters.Padding = myPadding2
    ' Centers the form on the screen using integer division. For example, a 1080-pixel screen and
    ' a 400-pixel form give a Top of 340.
    Me.Top = My.Computer.Screen.Bounds.Height \ 2 - Me.Height \ 2

    Me.Left = My.Computer.Screen.Bounds.Width \ 2 - Me.Width \ 2

    ' Limits the form to three quarters of the screen, for example 1440 by 810 on a 1920 by 1080
    ' screen.
    Me.MaximumSize = New Size(CInt(My.Computer.Screen.Bounds.Width * 0.75), CInt(My.Computer.Screen.Bounds.Height * 0.75))

  End Sub

#End Region

End Class
