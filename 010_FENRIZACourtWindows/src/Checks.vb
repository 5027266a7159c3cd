' Reconciles a bank's check-clearance text file against stored check records, and refilters the
' check grid when the account, approval level or approval status combo changes.
' ImportReconciliationFile asks for a lookup that holds one or more layouts separated by "||||"
' and builds one cImportFileTemplate per layout. It then reads the chosen file, sends each line to
' FindCorrectLayout and keeps the parsed records. Every record is checked against tblCheck before
' the checks are updated, the file is stored as a document and outstanding checks are printed. The
' three combo handlers share the form's account, level and status fields, and each returns at once
' while mbLoading is set.
Imports System.IO
Imports System.Text
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.Core
Imports System.Linq.Enumerable
Imports FENRIZALib
Partial Public Class frmChecks
  Inherits FENRIZA.DradaNo.FENRIZAForm

  ''' <summary>
  ''' Parallel to the items of cbCheckAccount: the combo's selected index is used directly as an
  ''' index into this list, so both must be filled in the same order and with the same count.
  ''' </summary>
  Private _ListCheckAccountIDs As List(Of Integer)
  ''' <summary>
  ''' Parallel to the items of cbApprovalLevel in the same way; its handler ignores any index beyond
  ''' this list's Count.
  ''' </summary>
  Private _ListApprovalLevelIDs As List(Of Integer)

  Friend WithEvents cbCheckAccount As System.Windows.Forms.ToolStripComboBox
  Friend WithEvents lblPendingApproval As ToolStripLabel
  Friend WithEvents cbApprovalLevel As ToolStripComboBox
  Friend WithEvents lblStatus As ToolStripLabel
  Friend WithEvents cbApprovalStatus As ToolStripComboBox

  ''' <summary>
  ''' Works in stages, and each stage can stop with a message: choose the template lookup, resolve
  ''' the bank, choose the file, parse it, find the matching check accounts, validate the records,
  ''' then write. Nothing is written to the database until every record has passed validation, so
  ''' one bad line leaves every check unchanged.
  ''' </summary>
  Private Sub ImportReconciliationFile()
    Dim DocumentText As String = String.Empty
    Dim BankID As Integer = 0
    Dim Total As Decimal = 0
    Dim AccountNumber As String
    Dim lookup As cLookup = Nothing
    Using fIn As New frmSelectImportFile("CheckReconciliationFileTemplate")
      If fIn.ShowDialog() = DialogResult.OK Then
        lookup = fIn.lookup
      End If
    End Using
    If lookup IsNot Nothing Then
      Dim templates As New List(Of cImportFileTemplate)
      ' Each "||||"-separated segment of the Description is one layout, and each template reads
      ' its own segment by index; for example "A||||B" gives templates 0 and 1. An empty
      ' Description still yields one segment.
      Dim templatecount As Integer = Split(lookup.Description, "||||").Length
      Dim template As cImportFileTemplate = Nothing
      For i As Integer = 0 To templatecount - 1
        template = New cImportFileTemplate(lookup, i)
        templates.Add(template)
      Next
      ' The bank, the skip-first-line setting and the account list come only from the first
      ' template; later layouts take part only in body matching and field parsing.
      BankID = templates(0).IdentifierID
      If BankID = 0 Then
        MessageBox.Show("Could not resolve the Bank this file comes from (BankID from tblBank = " & BankID.ToString & ").", "Reconcile Aborted", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If
      Dim vFileName As String = String.Empty
      Using SelectFileDialog As New OpenFileDialog()
        SelectFileDialog.InitialDirectory = "C:\"
        ' A cancelled dialog or a path that no longer exists leaves the name empty, which skips
        ' all import work below.
        If SelectFileDialog.ShowDialog = DialogResult.OK AndAlso File.Exists(SelectFileDialog.FileName) Then
          vFileName = SelectFileDialog.FileName
        Else
          vFileName = String.Empty
        End If
      End Using
      If vFileName.Length > 0 Then 'start try
        Dim vTextLine As String = String.Empty
        Dim vField As cFileLineField = Nothing
        Dim vLinesOfFields As New List(Of cFileLineFields)
        Dim vFields As cFileLineFields = Nothing
        Using SR As New StreamReader(vFileName)
          ' The counter advances for every physical line, blank ones included, so vLineCount + 1
          ' is the 1-based line number reported in messages.
          Dim vLineCount As Integer = 0
          Dim vInclude As Boolean = True
          While SR.EndOfStream = False
            vTextLine = SR.ReadLine()
            If vTextLine.Trim.Length > 0 Then
              ' Skipping applies only when the first physical line is non-blank; a leading blank
              ' line has already moved the counter past zero, so no line is then skipped.
              If vLineCount = 0 AndAlso templates(0).SkipFirstLine = True Then
                vLineCount += 1
                Continue While
              End If
              ' An unskipped first line is read with the first-line layout to pick up Account and
              ' Total. It then also falls through to body matching, so it becomes a record too if
              ' it fits a body layout and FirstRow is 0.
              If vLineCount = 0 Then
                vFields = New cFileLineFields
                vFields.LineNumber = vLineCount + 1
                template = templates(0)
                For Each fieldtemplate As cImportFieldTemplate In template.FirstLineFields
                  vField = New cFileLineField(template.FirstLineLayout, template.FirstLineDelimeter, fieldtemplate, vTextLine)
                  vFields.Add(vField)
                Next
                If vFields.Exists("Account") Then
                  AccountNumber = vFields("Account").Value
                End If
                If vFields.Exists("Total") Then
                  Decimal.TryParse(vFields("Total").Value, Total)
                End If
              End If
              ' A line that fits no template is dropped without a message. FirstRow is compared
              ' with the 0-based counter, so FirstRow 2 ignores the first two physical lines.
              template = FindCorrectLayout(vTextLine, templates)
              If template IsNot Nothing AndAlso vLineCount >= template.FirstRow Then ' we've possibly found a record
                vFields = New cFileLineFields
                vFields.LineNumber = vLineCount + 1
                For Each fieldtemplate As cImportFieldTemplate In template.Fields
                  vField = New cFileLineField(template.BodyLayout, template.Delimeter, fieldtemplate, vTextLine)
                  vFields.Add(vField)
                Next
                vInclude = True
                ' When the template lists record types, for example "D,C", a record is kept only
                ' if its RecordType value equals one entry, ignoring case. The entries are not
                ' trimmed, so "D, C" would require " C" in the file.
                If template.RecordType.Length > 0 AndAlso vFields("RecordType") IsNot Nothing Then
                  vInclude = False
                  Dim recordtype As String = vFields("RecordType").Value
                  Dim types() As String = Split(template.RecordType, ",")
                  For i As Integer = 0 To types.Length - 1
                    If String.Compare(types(i), recordtype, True) = 0 Then
                      vInclude = True
                      Exit For
                    End If
                  Next
                End If
                If vInclude Then vLinesOfFields.Add(vFields)
              End If
            End If
            vLineCount += 1
          End While
        End Using
        '' next steps
        '' let's look for check account that are associate with this bank whose reconcile account number matches the account from the file.
        ''we could have multiple
        Dim CheckAccountIDs As New Text.StringBuilder
        Dim delimiter As String = String.Empty

        ' Collects every global check account on this bank whose ReconcileAccountNumber matches,
        ' ignoring case, any trimmed entry of the first template's Accounts setting. For example,
        ' Accounts "111,222" matching accounts with IDs 5 and 9 gives "5,9" for the IN clauses
        ' below.
        For Each checkAccount As cCheckAccount In CourtGlobal.Globals.CheckAccounts
          For Each acount As String In Split(templates(0).Accounts, ",")
            If String.Compare(checkAccount.ReconcileAccountNumber, acount.Trim, True) = 0 AndAlso checkAccount.BankID = BankID Then
              ' The separator stays empty only for the first ID, so the list never starts with a
              ' comma.
              If CheckAccountIDs.Length > 0 Then
                delimiter = ","
              End If
              CheckAccountIDs.AppendFormat("{0}{1}", delimiter, checkAccount.CheckAccountID)
            End If
          Next
        Next
        If CheckAccountIDs.Length = 0 Then
          MessageBox.Show("Could not find any check accounts in tblCheckAccount where ReconcileAccountNumber = " & templates(0).Accounts.Replace(",", " OR ") & " and BankID = " & BankID.ToString & ". " _
                          , "Reconcile Aborted", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If
        ''now find all the check records with those CheckAccountIDs the check #'s and check amounts
        Dim SQLText As String = String.Format("SELECT CheckID,CheckAmount FROM tblCheck WHERE CheckAccountID IN ({0}) AND CheckNumber = {1}", CheckAccountIDs.ToString, "{0}")
        Dim lookupSql As String = String.Empty
        Dim ErrorResults As New System.Text.StringBuilder
        Dim Warnings As New System.Text.StringBuilder
        Dim vAmount As Decimal = 0.0
        Dim vDate As Date = Nothing
        Dim dt As DataTable = Nothing
        ' A bad amount, a bad date, an invalid check number, or zero or several matching checks is
        ' an error and blocks the import. An amount that differs from the stored CheckAmount is
        ' only a warning.
        For Each vLine As cFileLineFields In vLinesOfFields
          If Decimal.TryParse(vLine("Amount").Value, vAmount) = False Then
            ErrorResults.AppendFormat("(Line {0}) Amount must be a decimal.{1}", vLine.LineNumber, ControlChars.Lf)
          End If
          If Date.TryParse(vLine("Date").Value, vDate) = False Then
            ErrorResults.AppendFormat("(Line {0}) Date must be valid.{1}", vLine.LineNumber, ControlChars.Lf)
          End If
          ' Any value that CIntFromString turns into 0 is reported here, and no lookup is made for
          ' it.
          If Conversion.CIntFromString(vLine("CheckNumber").Value) = 0 Then
            ErrorResults.AppendFormat("(Line# {2}) Check# ({0}) must be numeric and greater than 0.{1}", vLine("CheckNumber").Value, ControlChars.Lf, vLine.LineNumber)
          Else
            lookupSql = String.Format(SQLText, Conversion.CIntFromString(vLine("CheckNumber").Value))
            dt = CourtGlobal.Database.GetDataSet(lookupSql, False).Tables(0)
            ' Exactly one check must match across all the collected accounts; the same number
            ' found under two of the accounts is an error, not a choice.
            If dt.Rows.Count = 0 Then
              ErrorResults.AppendFormat("(Line# {3}) Could NOT find a check record for Check# {0} and CheckAccountID in ({1}).{2}", {vLine("CheckNumber").Value, CheckAccountIDs.ToString, ControlChars.Lf, vLine.LineNumber})
            ElseIf dt.Rows.Count > 1 Then
              ErrorResults.AppendFormat("(Line# {3}) Found MULTIPLE check records for Check# {0} and CheckAccountID in ({1}).{2}", {vLine("CheckNumber").Value, CheckAccountIDs.ToString, ControlChars.Lf, vLine.LineNumber})
            Else
              If Decimal.Compare(Conversion.CDecFromObj(dt.Rows(0)("CheckAmount")), vAmount) <> 0 Then
                Warnings.AppendFormat("(Line# {3}) CheckAmounts do not match for Check# {0} and CheckAccountID in ({1}).{2}", {vLine("CheckNumber").Value, CheckAccountIDs.ToString, ControlChars.Lf, vLine.LineNumber})
              End If
            End If
            dt.Dispose()
            dt = Nothing
          End If
        Next
        ' Errors take precedence: when there are both errors and warnings, the warnings are never
        ' shown. Answering No to the warnings stops before any update.
        If ErrorResults.Length > 0 Then
          ErrorResults.AppendLine("Import is aborted until this record(s) is addressed.")
          MessageBox.Show(ErrorResults.ToString, "Unable To Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        ElseIf Warnings.Length > 0 Then
          Warnings.AppendLine("Would you like to continue with this import?")
          If MessageBox.Show(Warnings.ToString, "Potential Problems", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
            Exit Sub
          End If
        End If

        ' Once the ID list is filled in by AppendFormat, the statement keeps three placeholders:
        ' {0} amount, {1} quoted pay date and {2} check number, all filled per record below.
        Dim sql As New Text.StringBuilder
        sql.AppendLine("UPDATE tblCheck SET")
        sql.AppendLine("  ReconcileAmount = {0},")
        sql.AppendLine("  ReconcilePayDate = '{1}',")
        sql.AppendLine("  ReconcileDate = GETDATE()")
        sql.AppendLine("WHERE")
        sql.AppendFormat("    CheckAccountID IN ({0}){1}", CheckAccountIDs.ToString, ControlChars.Lf)
        sql.AppendLine("  AND")
        sql.AppendLine("    CheckNumber = {2}")
        For Each rec As cFileLineFields In vLinesOfFields
          ' The values were already checked in the validation loop, so these parses succeed. Each
          ' record then sends its own UPDATE statement.
          Decimal.TryParse(rec("Amount").Value, vAmount)
          Date.TryParse(rec("Date").Value, vDate)
          ' Math.Round uses banker's rounding by default, so 2.345 becomes 2.34 and 2.355 becomes
          ' 2.36. The amount and pay date are written in culture-independent formats.
          CourtGlobal.Database.ExecuteNonQuery(String.Format(sql.ToString, Math.Round(vAmount, 2).ToString(System.Globalization.CultureInfo.InvariantCulture), vDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture), Conversion.CIntFromString(rec("CheckNumber").Value)))
        Next
        ' The imported file is reopened read-only, and FileShare.Read lets other readers keep it
        ' open. The document is saved once before its fields are set and again after the image is
        ' attached.
        Using fs As New FileStream(vFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
          Dim folders() As String = Split(vFileName, "\"c)
          Dim doc As New cDocument(CourtGlobal.Database, CourtGlobal.Globals)
          doc.Save()
          doc.SourceTableName = "CheckReconcile"
          doc.SourceTableID = 0
          ' Made from the lookup code and the last path segment; for example, code "X" and
          ' "C:\in\jan.txt" give "tblSetting.SettingKey.X.jan.txt " with a trailing space.
          doc.DocumentExtension = String.Format("tblSetting.SettingKey.{0}.{1} ", lookup.Code, folders(folders.GetUpperBound(0)))
          doc.DocumentSequence = 1
          doc.ImageAccessType = eImageAccessType.NotSet
          doc.PageSequence = 1
          If fs IsNot Nothing Then
            ' The stream is rewound so that the whole file is stored from its first byte.
            fs.Position = 0
            doc.SaveImage(fs, True, 0, True, "", True, True)
          End If
          doc.Save()
          doc = Nothing
        End Using
        MessageBox.Show("The database has been successfully updated.", "Reconciliation Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The query text is changed for a moment to put the account ID list in place of
        ' @CheckAccountIDs. Finally restores it, so the query object from GetQueryByKey keeps its
        ' original text even if printing throws.
        Dim q As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("OutstandingChecksByChkAcctID")
        Dim qt As String = q.QueryText
        Try
          q.QueryText = q.QueryText.Replace("@CheckAccountIDs", CheckAccountIDs.ToString)
          Printing.Print(q, "screen")
        Finally
          q.QueryText = qt
        End Try
      End If
    End If
  End Sub
  ''' <summary>
  ''' Tests templates in list order and returns the first whose shape fits. Delimited layouts need
  ''' an exact field count, fixed-length layouts an exact line length, and hunt-and-seek layouts the
  ''' first field's name anywhere in the line, matched case-sensitively. For example, "a,b,c" fits a
  ''' comma template with FieldCount 3 but not one with 4. Other layouts, such as NOTSET, never
  ''' match, and the result is Nothing when no template fits.
  ''' </summary>
  Private Function FindCorrectLayout(line As String, templates As List(Of cImportFileTemplate)) As cImportFileTemplate
    For Each template As cImportFileTemplate In templates
      Select Case template.BodyLayout
        Case eFileLayout.DELIMITED
          If Split(line, template.Delimeter).Length = template.FieldCount Then
            Return template
          End If
        Case eFileLayout.FIXEDLENGTH
          If line.Length = template.RecordLength Then
            Return template
          End If
        Case eFileLayout.HUNTANDSEEK
          If line.IndexOf(template.Fields.Item(0).FieldName) >= 0 Then
            Return template
          End If
      End Select
    Next
    Return Nothing
  End Function
  ''' <summary>
  ''' Writes the image of a stored check-reconciliation document to a file the user chooses;
  ''' cancelling either dialog does nothing. It is Shared and uses no form state.
  ''' </summary>
  Private Shared Sub SelectExportFile()
    Dim doc As cDocument = Nothing
    Using dlg As New frmSelectExportFile(frmSelectExportFile.eFileMode.CheckReconciliation)
      If dlg.ShowDialog = DialogResult.OK Then
        doc = dlg.CurrentDocument
      End If
    End Using
    If doc IsNot Nothing Then
      Dim fileName As String = String.Empty
      Using SaveExportFileDialog As New SaveFileDialog()
        SaveExportFileDialog.CheckPathExists = True
        SaveExportFileDialog.OverwritePrompt = True
        SaveExportFileDialog.Title = "Save File"
        SaveExportFileDialog.ValidateNames = True
        SaveExportFileDialog.AddExtension = True
        SaveExportFileDialog.DefaultExt = "txt"
        SaveExportFileDialog.Filter = "(*.txt) |*.txt|(*.*) |*.*"
        If SaveExportFileDialog.ShowDialog() = DialogResult.OK Then
          fileName = SaveExportFileDialog.FileName
        End If
      End Using
      If fileName.Length > 0 Then
        doc.WriteImageTo(fileName)
      End If
    End If
  End Sub

  'update to check account
  Private Sub cbCheckAccount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCheckAccount.SelectedIndexChanged
    ' Changes raised while the form is loading or repopulating the combo are ignored, so no
    ' refilter happens.
    If mbLoading Then
      Exit Sub
    End If

    ' Both flags are set True whenever an account is selected, so the grid is always refiltered
    ' then; ReInitializeAfterAccountChange also requires EnableSelectAllCheckAccounts.
    _GridRefreshCount += 1
    Dim bReinitializeAfter As Boolean
    Dim bRequeryGrid As Boolean
    bRequeryGrid = False
    If cbCheckAccount.SelectedIndex >= 0 Then
      _CheckAccountID = _ListCheckAccountIDs(cbCheckAccount.SelectedIndex)

      ' The level and status are cleared before their combos are rebuilt for the new account, so
      ' the refilter below does not keep the previous account's choices.
      _CheckAccountApprovalLevelID = 0
      _CheckAccountApprovalStatus = ""

      bReinitializeAfter = True
      bRequeryGrid = True

      'set up approval levels and statuses for this account
      SetupApprovalLevels()
      SetupApprovalStatuses()

      cbApprovalLevel.Enabled = True
      lblPendingApproval.Enabled = True
      cbApprovalStatus.Enabled = True
      lblStatus.Enabled = True

      If bRequeryGrid Then
        FilterResults(SQL)
        If bReinitializeAfter And CourtGlobal.Globals.Settings.EnableSelectAllCheckAccounts Then
          ReInitializeAfterAccountChange()
        End If
      End If

      pnlHeader.Focus()
    Else
      'nothing else to do - combo was repopulated but does not have a value
      'still needed to do this so that the empty selection in combo would occur
    End If
  End Sub

  'update to check approval level
  Private Sub cbApprovalLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbApprovalLevel.SelectedIndexChanged
    ' The range check against the ID list means a combo index with no matching ID is ignored
    ' instead of throwing.
    If mbLoading OrElse cbApprovalLevel.SelectedIndex < 0 OrElse _
       cbApprovalLevel.SelectedIndex > _ListApprovalLevelIDs.Count - 1 Then
      Exit Sub
    End If

    _GridRefreshCount += 1
    Dim bContinue As Boolean
    Dim bReinitializeAfter As Boolean
    bContinue = False
    bReinitializeAfter = False
    ' When options are limited to a single account, the account is adjusted for this change before
    ' the new level is read.
    If CourtGlobal.Globals.Settings.AllowCheckOptionsOnAllAccounts = False Then
      UpdateAccountForStatusOrApprovalLevelChange(cbApprovalLevel)
    End If

    _CheckAccountApprovalLevelID = _ListApprovalLevelIDs(cbApprovalLevel.SelectedIndex)

    ' With select-all enabled, the grid always refilters and the account ID is read again from the
    ' combo. Otherwise it refilters only when an account is already chosen.
    If CourtGlobal.Globals.Settings.EnableSelectAllCheckAccounts Then
      bContinue = True
      If cbCheckAccount IsNot Nothing Then _CheckAccountID = _ListCheckAccountIDs(cbCheckAccount.SelectedIndex)
    Else
      bContinue = (_CheckAccountID > 0)
    End If

    ' The prompt does not stop the refilter; bContinue alone decides that.
    If cbApprovalLevel.SelectedItem IsNot Nothing AndAlso _CheckAccountID = 0 AndAlso CourtGlobal.Globals.Settings.AllowCheckOptionsOnAllAccounts = False Then
      MessageBox.Show("Please select a check account.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If

    If bContinue Then
      FilterResults(SQL)
      ' bReinitializeAfter stays False in this handler, so ReInitializeAfterAccountChange is never
      ' reached from here.
      If bReinitializeAfter And CourtGlobal.Globals.Settings.EnableSelectAllCheckAccounts Then
        ReInitializeAfterAccountChange()
      End If
    End If
  End Sub

  'update to check approval status
  Private Sub cbApprovalStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbApprovalStatus.SelectedIndexChanged
    If mbLoading Then
      Exit Sub
    End If

    _GridRefreshCount += 1
    Dim bContinue As Boolean
    Dim bReinitializeAfter As Boolean
    bContinue = False
    bReinitializeAfter = False
    If CourtGlobal.Globals.Settings.AllowCheckOptionsOnAllAccounts = False Then
      UpdateAccountForStatusOrApprovalLevelChange(cbApprovalStatus)
    End If

    ' The status filter is the combo's text, not an ID; IsNullOrEmpty below treats an empty or
    ' missing selection as no status.
    _CheckAccountApprovalStatus = CStr(cbApprovalStatus.SelectedItem)

    If CourtGlobal.Globals.Settings.EnableSelectAllCheckAccounts Then
      bContinue = True
      If cbCheckAccount IsNot Nothing Then _CheckAccountID = _ListCheckAccountIDs(cbCheckAccount.SelectedIndex)
    Else
      bContinue = (_CheckAccountID > 0)
    End If

    If Not String.IsNullOrEmpty(_CheckAccountApprovalStatus) AndAlso _CheckAccountID = 0 AndAlso CourtGlobal.Globals.Settings.AllowCheckOptionsOnAllAccounts = False Then
      MessageBox.Show("Please select a check account.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If

    If bContinue Then
      FilterResults(SQL)
      If bReinitializeAfter And CourtGlobal.Globals.Settings.EnableSelectAllCheckAccounts Then
        ReInitializeAfterAccountChange()
      End If
    End If
  End Sub

  Public Delegate Sub CheckModifiedEventHandler(ByVal sender As cCheck)
End Class

''' <summary>
''' Parses one layout segment of a lookup's Description in its constructor, so every property is
''' fixed afterwards. A segment is settings and body fields separated by "~|~". The settings are
''' "|"-separated KEY=value pairs, and the body fields are "|"-separated entries given to
''' cImportFieldTemplate with their position. For example,
''' "DELIMITER=,|FIELDCOUNT=3~|~CheckNumber|Amount|Date" gives a comma delimiter, FieldCount 3 and
''' three field templates, indexed 0 to 2.
''' </summary>
Public Class cImportFileTemplate
  Implements IDisposable

  Dim _SkipFirstLine As Boolean = False
  Dim _FirstLineKey As String = String.Empty
  Dim _FirstLineLayout As eFileLayout = eFileLayout.NOTSET
  Dim _FirstLineDelimeter As String = String.Empty
  Dim _BodyLayout As eFileLayout = eFileLayout.NOTSET
  Dim _Delimiter As String = String.Empty
  Dim _IdentifierID As Integer = 0
  ''' <summary>
  ''' Separates a segment's settings from its body field list.
  ''' </summary>
  Dim SettingFieldsDelimiter As String = "~|~"
  Dim Settings As String = String.Empty
  Dim BodyFields As String = String.Empty
  Private _FirstLineFields As cImportFieldTemplates = Nothing
  Private _Fields As cImportFieldTemplates = Nothing
  Private _lookup As cLookup = Nothing
  Dim _recordType As String = String.Empty
  Dim _fieldCount As Integer = 0
  Dim _recordLength As Integer = 0
  Dim _layoutindex As Integer = 0
  Dim _accounts As String = String.Empty
  Dim _firstrow As Integer = 0

  Dim disposedValue As Boolean = False        ' To detect redundant calls

  ''' <summary>
  ''' index picks the "||||" segment; an index past the last segment throws IndexOutOfRangeException
  ''' in SetUp.
  ''' </summary>
  Public Sub New(pLookup As cLookup, Optional index As Integer = 0)
    _lookup = pLookup
    _layoutindex = index
    SetUp()
  End Sub

  ''' <summary>
  ''' The importer compares this with its 0-based line counter.
  ''' </summary>
  Public ReadOnly Property FirstRow As Integer
    Get
      Return _firstrow
    End Get
  End Property

  Public ReadOnly Property Accounts As String
    Get
      Return _accounts
    End Get
  End Property

  Public ReadOnly Property RecordType As String
    Get
      Return _recordType
    End Get
  End Property

  Public ReadOnly Property RecordLength As Integer
    Get
      Return _recordLength
    End Get
  End Property

  Public ReadOnly Property FieldCount As Integer
    Get
      Return _fieldCount
    End Get
  End Property

  Public ReadOnly Property SkipFirstLine As Boolean
    Get
      Return _SkipFirstLine
    End Get
  End Property

  Public ReadOnly Property FirstLineKey As String
    Get
      Return _FirstLineKey
    End Get
  End Property

  Public ReadOnly Property FirstLineLayout As eFileLayout
    Get
      Return _FirstLineLayout
    End Get
  End Property

  Public ReadOnly Property BodyLayout As eFileLayout
    Get
      Return _BodyLayout
    End Get
  End Property

  Public ReadOnly Property IdentifierID As Integer
    Get
      Return _IdentifierID
    End Get
  End Property

  ''' <summary>
  ''' Only the exact text "TAB" is mapped here; SetDelimiter has already turned "TAB" in any case
  ''' into a tab character.
  ''' </summary>
  Public ReadOnly Property Delimeter As String
    Get
      Return If(_Delimiter <> "TAB", _Delimiter, ControlChars.Tab)
    End Get
  End Property

  Public ReadOnly Property FirstLineDelimeter As String
    Get
      Return If(_FirstLineDelimeter <> "TAB", _FirstLineDelimeter, ControlChars.Tab)
    End Get
  End Property

  ''' <summary>
  ''' Created on first use, so callers always get a collection, which is empty when no first-line
  ''' fields were defined.
  ''' </summary>
  Public ReadOnly Property FirstLineFields As cImportFieldTemplates
    Get
      If _FirstLineFields Is Nothing Then
        _FirstLineFields = New cImportFieldTemplates
      End If
      Return _FirstLineFields
    End Get
  End Property

  Public ReadOnly Property Fields As cImportFieldTemplates
    Get
      If _Fields Is Nothing Then
        _Fields = New cImportFieldTemplates
      End If
      Return _Fields
    End Get
  End Property

  Private Sub SetUp()
    ' A segment without "~|~" has no pieces(1) and throws here.
    Dim layout As String = Split(_lookup.Description, "||||")(_layoutindex)
    Dim pieces() As String = Split(layout, SettingFieldsDelimiter)
    Settings = pieces(0)
    BodyFields = pieces(1)
    Array.Clear(pieces, 0, pieces.Length)
    Array.Resize(pieces, 0)
    pieces = Nothing
    Dim pieces2() As String = Split(Settings, "|")
    Dim innerPieces() As String = Nothing
    For Each item2 As String In pieces2
      innerPieces = Split(item2, "=")
      ' Keys are matched in upper case and values are kept as written; unknown keys are ignored. A
      ' value is cut at its second "=", so "RECORDTYPE=A=B" gives "A". A recognised key with no
      ' "=" throws on innerPieces(1).
      Select Case innerPieces(0).ToUpper
        Case "SKIPFIRSTLINE"
          _SkipFirstLine = cBoolFromObj(innerPieces(1))
        Case "IDENTIFIERID"
          _IdentifierID = CIntFromString(innerPieces(1))
        Case "BODYLAYOUT"
          ' Enum.Parse is case-sensitive here and throws on a name eFileLayout does not define.
          _BodyLayout = System.Enum.Parse(GetType(eFileLayout), innerPieces(1))
        Case "FIRSTLINELAYOUT"
          _FirstLineLayout = System.Enum.Parse(GetType(eFileLayout), innerPieces(1))
        Case "FIRSTLINEKEY"
          _FirstLineKey = innerPieces(1)
        Case "RECORDTYPE"
          _recordType = innerPieces(1)
        Case "DELIMITER"
          SetDelimiter(innerPieces(1))
        Case "FIELDCOUNT"
          ' TryParse leaves 0 on bad input, and a FieldCount of 0 never fits a delimited line,
          ' because Split returns at least one piece.
          Integer.TryParse(innerPieces(1), _fieldCount)
        Case "RECORDLENGTH"
          Integer.TryParse(innerPieces(1), _recordLength)
        Case "ACCOUNTS"
          _accounts = innerPieces(1)
        Case "FIRSTROW"
          _firstrow = CIntFromObj(innerPieces(1))
      End Select
    Next
    Array.Clear(pieces2, 0, pieces2.Length)
    Array.Resize(pieces2, 0)
    pieces2 = Nothing
    ' Split always returns at least one element, so the loop has run at least once and innerPieces
    ' is set.
    Array.Clear(innerPieces, 0, innerPieces.Length)
    Array.Resize(innerPieces, 0)
    innerPieces = Nothing
    ' Now try to define fields.
    Dim vField As cImportFieldTemplate = Nothing
    Dim fieldIndex As Integer = 0
    Dim fields() As String = Nothing
    ' Header fields are built only when the first line is not skipped and it has a layout.
    ' FirstLineKey is a comma-separated list of names, indexed from 0; otherwise FirstLineFields
    ' stays empty and the importer reads nothing from the header.
    If SkipFirstLine = False AndAlso FirstLineLayout <> eFileLayout.NOTSET Then
      fields = Split(FirstLineKey, ",")
      For Each item As String In fields
        vField = New cImportFieldTemplate(fieldIndex, item, FirstLineLayout)
        Me.FirstLineFields.Add(vField)
        fieldIndex += 1
      Next
    End If
    fieldIndex = 0
    ' An empty field list still yields one field template with empty text, since Split returns one
    ' element.
    fields = Split(BodyFields, "|")
    For Each item As String In fields
      vField = New cImportFieldTemplate(fieldIndex, item, BodyLayout)
      Me.Fields.Add(vField)
      fieldIndex += 1
    Next
  End Sub

  ''' <summary>
  ''' "TAB" is matched ignoring case and becomes a tab character; any other text is used as given.
  ''' </summary>
  Private Sub SetDelimiter(ByVal pdel As String)
    If String.Compare(pdel, "TAB", True) = 0 Then
      _Delimiter = ControlChars.Tab
    Else
      _Delimiter = pdel
    End If
  End Sub
  Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' Only the lookup reference is released, and the flag is set on every call, so repeated calls do
  ''' nothing more.
  ''' </summary>
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing Then
        _lookup = Nothing
      End If
    End If
    Me.disposedValue = True
  End Sub
End Class
