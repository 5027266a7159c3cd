' Turns the rows returned by a user-written SELECT into generated insert SQL and shows it in a
' read-only editor. Load Schema runs the query in the first editor and fills the column checklist
' and the exists-field combo from the result's columns. Generate runs the query again and passes
' the table, the table name, the names of unchecked columns and an optional exists field to
' InsertGenerate. The output can then be copied or saved. Each database handler opens its own
' connection object from the stored settings.
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class frmInsertGenerator

    ''' <summary>
    ''' Loaded once in the Load handler and shared by both editors, so both use the same MSSQL
    ''' highlighting.
    ''' </summary>
    Dim m_sciConfig As Scintilla.Configuration.Scintilla
    Public Sub New(ByVal theSettings As FENRIZALib.DatabaseSettings)

        ' A missing settings object is replaced with a new one, so every handler can read
        ' _DBSettings without a null check.
        If theSettings Is Nothing Then theSettings = New DatabaseSettings("")
        _DBSettings = theSettings

        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every database handler reads its connection string and database type from these settings.
    ''' </summary>
    Private _DBSettings As FENRIZALib.DatabaseSettings
    Private Sub frmInsertGenerator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.tDBSettings.DBSettings = _DBSettings
        ' Setting the combo text on the next line raises TextChanged, and its handler rewrites
        ' this editor to "SELECT * FROM tblFieldDefault".
        Me.ScintillaControl1.Text = "SELECT * FROM tblFieldDefault WITH (NOLOCK)"
        Me.cmbTablenames.Text = "tblFieldDefault"

        'The Scintilla control initially uses the editor configuration below.
        Dim cfg As New Scintilla.Configuration.ConfigurationUtility(Me.GetType().Module.Assembly)

        ' Used only to name the resource in the error message; the configuration itself comes from
        ' My.Resources.
        Dim safeConfigName As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name + ".ScintillaNET.xml"
        Try

            ' The resource string is turned into ASCII bytes so LoadConfiguration can read it as a
            ' stream; any non-ASCII character becomes '?'.
            Dim s As New System.IO.MemoryStream(System.Text.Encoding.ASCII.GetBytes(My.Resources.ScintillaNET))

            m_sciConfig = cfg.LoadConfiguration(s)
            Me.ScintillaControl1.Configuration = m_sciConfig
            Me.ScintillaControl1.ConfigurationLanguage = "MSSQL"
            Me.ScintillaControl2.Configuration = m_sciConfig
            Me.ScintillaControl2.ConfigurationLanguage = "MSSQL"
            ' The result editor moves up 50 pixels only when the configuration loaded without
            ' error.
            Me.ScintillaControl2.Top = Me.ScintillaControl2.Top - 50

        Catch ex As System.Exception
            ' On failure the form still opens, but without syntax highlighting.
            MsgBox("Could Not Load Default Syntax Highlighting Configuration from internal resource " + safeConfigName + vbCrLf + _
                   "Make sure the XML is part of the project and that its build action (Properties on file) is set to embedded resource" + vbCrLf + ex.ToString, vbExclamation, "Could Not Initialize Syntax Highlighting")
        End Try

    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click

        Dim sb As New System.Text.StringBuilder
        Dim q As FENRIZA.SharedRemoting.FENRIZADataBase

        'Create the database connection with the user.
        Dim aConnectionString As String = _DBSettings.GetConnectionString(False)
        Dim aDBType As FENRIZALib.DatabaseSettings.DBTypeEnum = _DBSettings.DatabaseType
        q = New FENRIZA.SharedRemoting.FENRIZADataBase(aConnectionString, aDBType, Nothing, True, 0)

        ' The text is trimmed and lowercased before the check. For example, "  Select a FROM t"
        ' passes, but a query starting with WITH is rejected.
        If Not (Me.ScintillaControl1.Text.Trim.ToLower.StartsWith("select") = True) Then
            MsgBox("Statement must be a select statement!")
            Exit Sub
        End If

        Dim qrySource As System.Data.DataTable
        Try
            Application.UseWaitCursor = True
            ' Only the first table of the returned data set is used.
            qrySource = q.GetDataSet(Me.ScintillaControl1.Text, False).Tables(0)
            Dim checkedColumns As New Collection
            Dim i As Integer
            ' Collects the names of unchecked columns, keyed by name. A duplicate column name
            ' makes Collection.Add throw, and the catch below reports that as a read error.
            For i = 0 To Me.clbColumns.Items.Count - 1
                If Me.clbColumns.GetItemCheckState(i) = CheckState.Unchecked Then
                    checkedColumns.Add(Me.clbColumns.Items(i).ToString, Me.clbColumns.Items(i).ToString)
                End If
            Next

            Dim i2g As New FENRIZA.SharedRemoting.InsertGenerate(_DBSettings.DatabaseType, qrySource, Me.cmbTablenames.Text, checkedColumns)
            ' The comparison is case-insensitive, so the "(None)" entry added by Load Schema
            ' matches. Both "(None)" and blank text leave ExistsField unset.
            If Me.cmbExists.Text.ToLower <> "(none)" AndAlso Me.cmbExists.Text.Trim <> "" Then
                i2g.ExistsField = Me.cmbExists.Text
            End If
            sb.Append(i2g.Generate)


        Catch ex As Exception
            ' Errors are written into the output editor rather than a message box, so the user can
            ' copy them.
            sb.Append("There was an error reading the source data:")
            sb.Append(vbCrLf)
            sb.Append(ex.ToString)
        End Try

        ' The editor is read-only to the user, so the flag is lifted just long enough to set the
        ' text.
        Me.ScintillaControl2.IsReadOnly = False
        Me.ScintillaControl2.Text = sb.ToString
        Me.ScintillaControl2.IsReadOnly = True
        Application.UseWaitCursor = False
    End Sub

    Private Sub btnLoadSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadSchema.Click
        Dim q As FENRIZA.SharedRemoting.FENRIZADataBase

        'Create the database connection with the user.
        Dim aConnectionString As String = _DBSettings.GetConnectionString(False)
        Dim aDBType As FENRIZALib.DatabaseSettings.DBTypeEnum = _DBSettings.DatabaseType
        q = New FENRIZA.SharedRemoting.FENRIZADataBase(aConnectionString, aDBType, Nothing, True, 0)

        If Not (Me.ScintillaControl1.Text.Trim.ToLower.StartsWith("select") = True) Then
            MsgBox("Statement must be a select statement!")
            Exit Sub
        End If

        Dim sb As New System.Text.StringBuilder
        Dim qrySource As System.Data.DataTable
        Try
            Application.UseWaitCursor = True
            qrySource = q.GetDataSet(Me.ScintillaControl1.Text, False).Tables(0)
            ' The lists are cleared only after the query succeeds, so a failed load keeps the
            ' previous columns.
            Me.clbColumns.Items.Clear()
            Me.cmbExists.Items.Clear()

            Me.cmbExists.Items.Add("(None)")
            For Each Column As System.Data.DataColumn In qrySource.Columns
                ' Every column starts checked, so Generate gets an empty unchecked-name collection
                ' until the user unticks boxes.
                Me.clbColumns.Items.Add(Column.ToString, True)
                Me.cmbExists.Items.Add(Column.ToString)
            Next
        Catch ex As Exception
            sb.Append("There was an error reading the source data:")
            sb.Append(vbCrLf)
            sb.Append(ex.ToString)
            Me.ScintillaControl2.IsReadOnly = False
            Me.ScintillaControl2.Text = sb.ToString
            Me.ScintillaControl2.IsReadOnly = True
        End Try

        Application.UseWaitCursor = False
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        My.Computer.Clipboard.SetText(Me.ScintillaControl2.Text)
    End Sub

    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        Dim oFileDialog As New SaveFileDialog

        Try
            oFileDialog.Filter = "SQL files (*.sql)|*.sql|All files (*.*)|*.*"
            oFileDialog.Title = "Save Result SQL to a file"
            If oFileDialog.ShowDialog() = DialogResult.OK Then
                ' Appending is off, so an existing file is overwritten.
                Using writer As New System.IO.StreamWriter(oFileDialog.FileName.Trim, False)
                    writer.Write(Me.ScintillaControl2.Text)
                    writer.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox("Could not save" & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the source query from the checked columns. For example, with Id and Name checked
    ''' and table tblX, the query becomes "SELECT Id, Name FROM tblX". With no columns loaded or
    ''' none checked, it uses *.
    ''' </summary>
    Private Sub btnGenerateSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateSource.Click
        Dim strColumns As String = "*"

        If Me.clbColumns.Items.Count > 0 Then
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To Me.clbColumns.Items.Count - 1
                If Me.clbColumns.GetItemCheckState(i) = CheckState.Checked Then
                    If sb.Length > 0 Then
                        sb.Append(", ")
                    End If
                    sb.Append(Me.clbColumns.Items(i).ToString)
                End If
            Next
            If sb.Length > 0 Then strColumns = sb.ToString
        End If

        Me.ScintillaControl1.Text = "SELECT " & strColumns & " FROM " & Me.cmbTablenames.Text
    End Sub

    Private Sub cmbTablenames_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTablenames.DropDown

        Try

            ' The list is rebuilt from information_schema.tables on every drop-down; any error is
            ' swallowed and leaves the list empty.
            Me.cmbTablenames.Items.Clear()
            Dim aConnectionString As String = _DBSettings.GetConnectionString(False)
            Dim aDBType As FENRIZALib.DatabaseSettings.DBTypeEnum = _DBSettings.DatabaseType

            Dim q As FENRIZA.SharedRemoting.FENRIZADataBase = New FENRIZA.SharedRemoting.FENRIZADataBase(aConnectionString, aDBType, Nothing, True, 0)

            Dim strSql As New System.Text.StringBuilder(281)
            strSql.AppendFormat("SELECT  table_name " & _
                                "FROM information_schema.tables ORDER BY  table_name")

            Dim qrySource As DataTable = q.GetDataSet(strSql.ToString, False).Tables(0)

            For Each aRow As System.Data.DataRow In qrySource.Rows
                Me.cmbTablenames.Items.Add(aRow.Item(0))
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This runs on selection and on every keystroke in the combo, replacing whatever the user had
    ''' written in the source editor.
    ''' </summary>
    Private Sub cmbTablenames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTablenames.SelectedIndexChanged, cmbTablenames.TextChanged
        Me.ScintillaControl1.Text = "SELECT * FROM " & Me.cmbTablenames.Text
    End Sub
End Class
