' Builds a lazily filled, multi-level audit history grid for one business object, its child
' collections and their field-level changes. RepopulateGrid lays out empty DataTables and named
' DataRelations inside _MasterDataset, and the grid shows each relation as a band whose key is the
' relation name. Rows are only loaded in ugAudit_BeforeRowExpanded: expanding a table row lists
' its child items or audit entries, and expanding an audit entry splits its Changed From/Changed
' To XML into one detail row per field. _TableToCollectionPropertyMap, filled by GetRootDatatable,
' is shared with the expand handler to find the collection property behind each child table.
' Double-click and key handlers pass detail or child rows to ShowAudit or ShowAuditTree.
Imports System.Collections.Specialized
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class ucAuditDetail
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Object whose audit history is shown; RepopulateGrid does nothing while it is Nothing.
    ''' </summary>
    Protected _ParentObject As FENRIZABaseClassItem = Nothing
    ''' <summary>
    ''' Owned by the control: replaced and disposed on every RepopulateGrid and disposed again when
    ''' the control is disposed.
    ''' </summary>
    Protected _MasterDataset As DataSet = Nothing
    ''' <summary>
    ''' Maps a linked table name to the name of the ParentObject property holding that collection;
    ''' it is rebuilt by GetRootDatatable and read when a root row is expanded.
    ''' </summary>
    Protected _TableToCollectionPropertyMap As New System.Collections.Specialized.HybridDictionary
    ''' <summary>
    ''' Applied to the Modified column only when an audit band is expanded, so changing it does not
    ''' reformat bands already shown.
    ''' </summary>
    Protected _DateFormat As String = "M/d/yyyy HH:mm:ss"

    Public Property DateFormat() As String
        Get
            Return _DateFormat
        End Get
        Set(ByVal value As String)
            _DateFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not reload the grid; call RepopulateGrid afterwards unless the control has
    ''' not loaded yet.
    ''' </summary>
    Public Property ParentObject() As FENRIZABaseClassItem
        Get
            Return _ParentObject
        End Get
        Set(ByVal Value As FENRIZABaseClassItem)
            _ParentObject = Value
        End Set
    End Property
    ''' <summary>
    ''' Releases the dataset the grid is bound to and drops the reference to the business object.
    ''' </summary>
    Private Sub ucAuditDetail_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _MasterDataset IsNot Nothing Then
            _MasterDataset.Dispose()
        End If
        _ParentObject = Nothing
    End Sub

    ''' <summary>
    ''' First population happens here, so a ParentObject assigned before the control loads needs no
    ''' explicit RepopulateGrid call.
    ''' </summary>
    Private Sub ucAuditDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RepopulateGrid()
    End Sub
    ''' <summary>
    ''' Rebuilds only the schema: every table starts empty and is filled on demand when its parent
    ''' row is expanded.
    ''' </summary>
    Public Sub RepopulateGrid()
        Dim oRow As DataRow
        If ParentObject IsNot Nothing Then
            ' Unbinding before disposing the old dataset keeps the grid from holding on to a
            ' disposed source while the new one is built.
            Me.ugAudit.DataSource = Nothing

            If _MasterDataset IsNot Nothing Then
                _MasterDataset.Dispose()
            End If

            _MasterDataset = New DataSet
            _MasterDataset.Tables.Add(GetRootDatatable())

            For Each oRow In _MasterDataset.Tables("Root").Rows
                ' Child tables get three levels (table row, child item, audit entry, field
                ' detail); the parent's own table skips the child level. Example: root table tblX
                ' with one linked table tblY gives tables Root, child_tblY, audit_tblY,
                ' auditdetail_tblY, audit_tblX and auditdetail_tblX.
                If oRow("Table Name").ToString <> ParentObject.GetTableName Then
                    _MasterDataset.Tables.Add(MakeChildDatatable(oRow("Table Name").ToString))
                    _MasterDataset.Tables.Add(MakeAuditDatatable(oRow("Table Name").ToString))
                    _MasterDataset.Tables.Add(MakeDetailsDatatable(oRow("Table Name").ToString))

                    Dim sChildTableName As String = "child_" & oRow("Table Name").ToString
                    Dim sAuditTableName As String = "audit_" & oRow("Table Name").ToString
                    Dim sAuditDetailTableName As String = "auditdetail_" & oRow("Table Name").ToString

                    ' The relation name doubles as the grid band key, so BeforeRowExpanded looks
                    ' bands up with these exact strings; False means no constraints are created
                    ' between the tables.
                    Dim relation As DataRelation = New DataRelation("TableTo" & sChildTableName, _MasterDataset.Tables("Root").Columns("Table Name"), _MasterDataset.Tables(sChildTableName).Columns("Table Name"), False)
                    _MasterDataset.Relations.Add(relation)

                    Dim childColumns(1) As System.Data.DataColumn
                    Dim auditColumns(1) As System.Data.DataColumn

                    childColumns(0) = _MasterDataset.Tables(sChildTableName).Columns("Table Name")
                    childColumns(1) = _MasterDataset.Tables(sChildTableName).Columns("ID")
                    auditColumns(0) = _MasterDataset.Tables(sAuditTableName).Columns("Table Name")
                    auditColumns(1) = _MasterDataset.Tables(sAuditTableName).Columns("ID")

                    ' Relating on both Table Name and ID places each audit row under the single
                    ' child item it belongs to.
                    relation = New DataRelation("TableFrom" & sChildTableName & "To" & sAuditTableName, childColumns, auditColumns, False)
                    _MasterDataset.Relations.Add(relation)

                    relation = New DataRelation("TableFrom" & sAuditTableName & "To" & sAuditDetailTableName, _MasterDataset.Tables(sAuditTableName).Columns("AuditID"), _MasterDataset.Tables(sAuditDetailTableName).Columns("AuditID"), False)
                    _MasterDataset.Relations.Add(relation)
                Else
                    Dim sAuditTableName As String = "audit_" & oRow("Table Name").ToString
                    Dim sAuditDetailTableName As String = "auditdetail_" & oRow("Table Name").ToString

                    _MasterDataset.Tables.Add(MakeAuditDatatable(oRow("Table Name").ToString))
                    _MasterDataset.Tables.Add(MakeDetailsDatatable(oRow("Table Name").ToString))

                    ' For the parent's own table the audit rows hang straight off the Root row,
                    ' matched by table name only.
                    Dim relation As DataRelation = New DataRelation("TableTo" & sAuditTableName, _MasterDataset.Tables("Root").Columns("Table Name"), _MasterDataset.Tables(sAuditTableName).Columns("Table Name"), False)
                    _MasterDataset.Relations.Add(relation)

                    relation = New DataRelation("TableFrom" & sAuditTableName & "To" & sAuditDetailTableName, _MasterDataset.Tables(sAuditTableName).Columns("AuditID"), _MasterDataset.Tables(sAuditDetailTableName).Columns("AuditID"), False)
                    _MasterDataset.Relations.Add(relation)
                End If

            Next

            Me.ugAudit.DataSource = _MasterDataset
        End If
    End Sub

    ''' <summary>
    ''' Has no primary key, so duplicate rows are avoided only by the Rows.Count = 0 check in the
    ''' expand handler.
    ''' </summary>
    Public Shared Function MakeChildDatatable(ByVal psTableName As String) As DataTable
        Dim odTable As New DataTable("child_" & psTableName)

        With odTable.Columns
            .Add("Table Name", GetType(String))
            .Add("ID", GetType(Integer))
            .Add("Data", GetType(String))
        End With

        Return odTable
    End Function
    ''' <summary>
    ''' AuditID is the primary key, so one audit entry appears once per table. The expand handler
    ''' also reads Changed From, Changed To and Modified, which are not created here and must exist
    ''' once the table has been filled.
    ''' </summary>
    Public Shared Function MakeAuditDatatable(ByVal psTableName As String) As DataTable
        Dim odTable As New DataTable("audit_" & psTableName)

        With odTable.Columns
            .Add("Table Name", GetType(String))
            .Add("ID", GetType(Integer))
            .Add("AuditID", GetType(Integer))
        End With

        Dim odColumn(0) As DataColumn
        odColumn(0) = odTable.Columns("AuditID")
        odTable.PrimaryKey = odColumn

        Return odTable
    End Function
    ''' <summary>
    ''' The key on AuditID plus Field lets the expand handler use Rows.Find to skip fields it has
    ''' already turned into rows, so expanding an audit row twice does not duplicate details.
    ''' </summary>
    Public Shared Function MakeDetailsDatatable(ByVal psTableName As String) As DataTable
        Dim odTable As New DataTable("auditdetail_" & psTableName)

        With odTable.Columns
            .Add("AuditID", GetType(Integer))
            .Add("ID", GetType(Integer))
            .Add("Table Name", GetType(String))
            .Add("Field", GetType(String))
            .Add("From", GetType(String))
            .Add("To", GetType(String))
        End With

        Dim odColumn(1) As DataColumn
        odColumn(0) = odTable.Columns("AuditID")
        odColumn(1) = odTable.Columns("Field")
        odTable.PrimaryKey = odColumn

        Return odTable
    End Function

    ''' <summary>
    ''' Returns a single-column keyed table: the parent's own table first, then one row per distinct
    ''' linked table of its child foreign-key properties.
    ''' </summary>
    Public Function GetRootDatatable() As DataTable
        Dim odTable As New DataTable("Root")
        Dim oRow As DataRow
        Dim sRootTableName As String = Me.ParentObject.GetTableName

        ' Cleared because the map must match the rows of this new table exactly; stale entries
        ' would point expansions at tables that no longer exist.
        _TableToCollectionPropertyMap.Clear()
        odTable.Columns.Add("Table Name", GetType(String))

        Dim odColumn(0) As DataColumn
        odColumn(0) = odTable.Columns(0)
        ' The primary key makes a repeated table name throw on Rows.Add, which the Contains check
        ' below prevents for linked tables.
        odTable.PrimaryKey = odColumn

        'add Root table to root table as the parent
        oRow = odTable.NewRow
        oRow(0) = sRootTableName
        odTable.Rows.Add(oRow)

        For Each oCollectionProp As System.ComponentModel.PropertyDescriptor In Me.ParentObject.GetChildForeignKeyProperties
            Dim oFKAttrib As FENRIZA.SharedRemoting.Attributes.ForeignKeyTable = oCollectionProp.Attributes(GetType(FENRIZA.SharedRemoting.Attributes.ForeignKeyTable))
            Dim bAddThis As Boolean = False
            'If table name is tblParty then exclude tblCaseParty

            'Do not add Case Party to the table list. Case party detail often expands to 100k records.
            If sRootTableName = "tblParty" AndAlso oFKAttrib.LinkedTableName = "tblCaseParty" Then
                ' A True value here means the property is skipped, not added.
                bAddThis = True
            End If

            ' Only the first property linked to a given table is recorded; later properties
            ' pointing at the same table are ignored.
            If _TableToCollectionPropertyMap.Contains(oFKAttrib.LinkedTableName) = False AndAlso Not bAddThis Then
                _TableToCollectionPropertyMap.Add(oFKAttrib.LinkedTableName, oCollectionProp.Name)
                oRow = odTable.NewRow
                oRow(0) = oFKAttrib.LinkedTableName
                odTable.Rows.Add(oRow)
            End If
        Next

        Return odTable
    End Function

    ''' <summary>
    ''' Fills the data for the row about to open, chosen by band key: Root rows, child item rows, or
    ''' audit rows under either.
    ''' </summary>
    Private Sub ugAudit_BeforeRowExpanded(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableRowEventArgs) Handles ugAudit.BeforeRowExpanded
        If e.Row.ListObject Is Nothing Then Return

        ' The wait cursor is switched back off at the end of the handler, after every branch.
        If Application.UseWaitCursor = False Then Application.UseWaitCursor = True

        If e.Row.Band.Key = "Root" Then
            ''populate the child datatable
            'create a row for each child and fill parent and ID
            'the data will be filled in with the audit records
            Dim sTableName As String = e.Row.GetCellValue(e.Row.Band.Columns("Table Name")).ToString
            ' Used only in the else branch, where the expanded row is the parent's own table.
            Dim iID As Integer = ParentObject.ID

            'The root row does not need to be populated.  It only needs audit data
            If sTableName <> ParentObject.GetTableName Then
                'get the id collection and the child rows datatable
                Dim loCollection As IPTGBaseClassCollection = ParentObject.FieldByName(_TableToCollectionPropertyMap(sTableName).ToString)
                Dim odChildTable As DataTable = _MasterDataset.Tables("child_" & sTableName)
                If loCollection IsNot Nothing Then loCollection.Refresh()
                ' Child rows are built only the first time; later expansions reuse them.
                If loCollection IsNot Nothing AndAlso odChildTable.Rows.Count = 0 Then
                    'create a row for each child collection item
                    For Each oItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem In loCollection.InnerList
                        Dim orderNew As DataRow
                        orderNew = odChildTable.NewRow()
                        orderNew("Table Name") = oItem.GetTableName
                        orderNew("ID") = oItem.ID
                        ' Uses AuditString unless it is blank or whitespace, then falls back to
                        ' ToString.
                        orderNew("Data") = If(String.IsNullOrWhiteSpace(oItem.AuditString), oItem.ToString, oItem.AuditString)
                        odChildTable.Rows.Add(orderNew)
                    Next

                    'handle deleted child items
                    Dim odDeleted As DataTable = Globals.GetAuditHistoryDataDeletedForTable(ParentObject.GetTableName, ParentObject.ID, sTableName)
                    For Each orderDeleted As DataRow In odDeleted.Rows
                        Dim sDeletedText As String = "(DELETED)"
                        Dim orderNew As DataRow
                        orderNew = odChildTable.NewRow()
                        orderNew("Table Name") = sTableName
                        orderNew("ID") = orderDeleted("SourceTableID").ToString
                        orderNew("Data") = sDeletedText
                        odChildTable.Rows.Add(orderNew)
                    Next

                    ' Key matches the relation name built in RepopulateGrid for this child table.
                    Dim oChildBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.ugAudit.DisplayLayout.Bands("TableTochild_" & sTableName)
                    With oChildBand
                        .Columns("Table Name").Hidden = True
                        AutoResizeBand(oChildBand)
                    End With


                End If
            Else
                ' Loads the parent's own audit entries into audit_ for the parent's ID.
                Globals.FillTableAuditHistoryDataForTableID(sTableName, iID, _MasterDataset.Tables("audit_" & sTableName))

                Dim oAuditBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.ugAudit.DisplayLayout.Bands("TableToaudit_" & sTableName)
                With oAuditBand
                    .Columns("Table Name").Hidden = True
                    .Columns("AuditID").Hidden = True
                    ' The raw XML columns are hidden because their contents are shown as per-field
                    ' rows in the detail band.
                    .Columns("Changed From").Hidden = True
                    .Columns("Changed To").Hidden = True
                    .Columns("Modified").Format = DateFormat
                    AutoResizeBand(oAuditBand)
                End With

            End If
        ElseIf e.Row.Band.Key.StartsWith("TableTochild_") Then
            If TypeOf e.Row.ListObject Is DataRowView Then
                Dim odRowView As DataRowView = e.Row.ListObject
                Dim sTableName As String = odRowView("Table Name").ToString
                Dim iID As Integer = FENRIZALib.Conversion.CIntFromObj(odRowView("ID"))

                ' Rows with no usable ID or table name, such as a zero ID after conversion, load
                ' nothing.
                If iID > 0 AndAlso sTableName <> "" Then
                    Globals.FillTableAuditHistoryDataForTableID(sTableName, iID, _MasterDataset.Tables("audit_" & sTableName))

                    'modify the columns that show in the band
                    Dim oAuditBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.ugAudit.DisplayLayout.Bands("TableFromchild_" & sTableName & "Toaudit_" & sTableName)
                    With oAuditBand
                        .Columns("Table Name").Hidden = True
                        .Columns("AuditID").Hidden = True
                        .Columns("Modified").Format = DateFormat
                        'call autoresize on the band
                        AutoResizeBand(oAuditBand)
                    End With
                End If
            End If
        ElseIf e.Row.Band.Key.StartsWith("TableFromchild_") OrElse e.Row.Band.Key = "TableToaudit_" & ParentObject.GetTableName Then
            'populate the detail table near the bottom
            Dim odRowView As DataRowView = e.Row.ListObject
            Dim sSourceTableName As String = odRowView("Table Name").ToString
            Dim odSourceTable As DataTable = _MasterDataset.Tables("auditdetail_" & sSourceTableName)
            Dim odChangedFrom As System.Xml.XmlDocument = New System.Xml.XmlDocument
            ' The stored values are wrapped in a root element so a series of sibling field
            ' elements, or an empty value, parses as one document.
            odChangedFrom.LoadXml("<from>" & odRowView("Changed From").ToString & "</from>")
            Dim odChangedTo As System.Xml.XmlDocument = New System.Xml.XmlDocument
            odChangedTo.LoadXml("<to>" & odRowView("Changed To").ToString & "</to>")

            'collect the names of all changed fields
            Dim osFieldList As New StringCollection
            ' Field names come from both sides, From names first, so a field present only before
            ' or only after the change still gets a row. Example: From <Name>A</Name>, To
            ' <Name>B</Name><Status>1</Status> gives rows Name and Status.
            For Each oNode As System.Xml.XmlNode In odChangedFrom.ChildNodes(0).ChildNodes
                If osFieldList.Contains(oNode.Name) = False Then osFieldList.Add(oNode.Name)
            Next

            For Each oNode As System.Xml.XmlNode In odChangedTo.ChildNodes(0).ChildNodes
                If osFieldList.Contains(oNode.Name) = False Then osFieldList.Add(oNode.Name)
            Next

            'Loop through all fields and make sure that the row exists in the audit detail table
            For Each sFieldName As String In osFieldList
                ' Skips fields already turned into rows for this AuditID by an earlier expansion.
                If odSourceTable.Rows.Find(New Object() {odRowView("AuditID"), sFieldName}) Is Nothing Then
                    Dim orderNew As DataRow
                    orderNew = odSourceTable.NewRow
                    orderNew("Table Name") = sSourceTableName
                    orderNew("AuditID") = odRowView("AuditID")
                    orderNew("Field") = sFieldName
                    orderNew("ID") = odRowView("ID")

                    'get changed from value
                    Dim oNode As System.Xml.XmlNode
                    ' Takes the first element with that name anywhere in the document; if a side
                    ' has no such field its column is left null, as From is for Status in the
                    ' example above.
                    oNode = odChangedFrom.GetElementsByTagName(sFieldName).Item(0)
                    If oNode IsNot Nothing Then
                        ' The raw text is passed through AuditGetCodeForfieldValueTable for both
                        ' From and To before it is stored.
                        orderNew("From") = Globals.AuditGetCodeForfieldValueTable(oNode.InnerText, sSourceTableName, sFieldName, "", True, False)
                    End If

                    'get changed to value
                    oNode = odChangedTo.GetElementsByTagName(sFieldName).Item(0)
                    If oNode IsNot Nothing Then
                        orderNew("To") = Globals.AuditGetCodeForfieldValueTable(oNode.InnerText, sSourceTableName, sFieldName, "", True, False)
                    End If

                    odSourceTable.Rows.Add(orderNew)
                End If
            Next


            ' Key matches the audit_ to auditdetail_ relation; ID, AuditID and Table Name stay in
            ' the rows for the double-click and key handlers but are hidden.
            Dim oDetailBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.ugAudit.DisplayLayout.Bands("TableFromaudit_" & sSourceTableName & "Toauditdetail_" & sSourceTableName)
            With oDetailBand
                .Columns("Table Name").Hidden = True
                .Columns("AuditID").Hidden = True
                .Columns("ID").Hidden = True
                AutoResizeBand(oDetailBand)
            End With
        End If

        If Application.UseWaitCursor Then Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Detail rows go to ShowAudit with their table, field and source ID; child item rows are
    ''' resolved back to a business item for ShowAuditTree.
    ''' </summary>
    Private Sub ugAudit_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugAudit.DoubleClickRow
        Dim odTableView As DataRowView = Nothing

        If TypeOf e.Row.ListObject Is DataRowView Then
            odTableView = e.Row.ListObject
        End If

        If odTableView IsNot Nothing AndAlso odTableView.DataView.Table.TableName.StartsWith("auditdetail_") Then
            ShowAudit(odTableView("Table Name").ToString, odTableView("Field").ToString, FENRIZALib.Conversion.CIntFromObj(odTableView("ID")))
        End If

        If odTableView IsNot Nothing AndAlso odTableView.DataView.Table.TableName.StartsWith("child_") Then
            Dim sCollectionTableName As String = odTableView("Table Name").ToString

            ' A child row for the parent's own table is ignored; the comparison ignores case.
            If sCollectionTableName.ToLower = ParentObject.GetTableName.ToLower Then
                Return
            End If
            Dim oDataSource As FENRIZA.SharedRemoting.IPTGBaseClassCollection
            oDataSource = ParentObject.GetForeignKeyObjectByTableName(sCollectionTableName)

            If oDataSource IsNot Nothing Then
                Dim iCollectionID As Integer = FENRIZALib.Conversion.CIntFromObj(odTableView("ID"))
                ' Zero or negative IDs, such as deleted rows whose item cannot be found, stop
                ' before the collection lookup.
                If iCollectionID > 0 Then
                    Dim oItemInCollection As FENRIZA.SharedRemoting.FENRIZABaseClassItem = oDataSource.GetFENRIZABaseItemByID(iCollectionID)

                    If oItemInCollection IsNot Nothing Then
                        ShowAuditTree(oItemInCollection)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the double-click: KeyData includes modifiers, so the whole key
    ''' combination must equal the CourtKeys value.
    ''' </summary>
    Private Sub ugAudit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugAudit.KeyDown
        Dim odTableView As DataRowView = Nothing

        If Me.ugAudit.ActiveRow IsNot Nothing AndAlso TypeOf Me.ugAudit.ActiveRow.ListObject Is DataRowView Then
            odTableView = Me.ugAudit.ActiveRow.ListObject
        End If

        Select Case e.KeyData
            Case CourtKeys.ViewAudit
                If odTableView IsNot Nothing AndAlso odTableView.DataView.Table.TableName.StartsWith("auditdetail_") Then
                    ShowAudit(odTableView("Table Name").ToString, odTableView("Field").ToString, FENRIZALib.Conversion.CIntFromObj(odTableView("ID")))
                End If
            Case CourtKeys.ViewAuditTree
                If odTableView IsNot Nothing Then
                    ' Unlike the double-click, this also accepts detail rows, using the detail
                    ' row's Table Name and ID to find the item.
                    If odTableView.DataView.Table.TableName.StartsWith("auditdetail_") OrElse odTableView.DataView.Table.TableName.StartsWith("child_") Then

                        Dim sCollectionTableName As String = odTableView("Table Name").ToString

                        ' Rows belonging to the parent's own table are skipped, compared without
                        ' regard to case.
                        If sCollectionTableName.ToLower <> ParentObject.GetTableName.ToLower Then
                            Dim oDataSource As FENRIZA.SharedRemoting.IPTGBaseClassCollection
                            oDataSource = ParentObject.GetForeignKeyObjectByTableName(sCollectionTableName)

                            If oDataSource IsNot Nothing Then
                                Dim iCollectionID As Integer = FENRIZALib.Conversion.CIntFromObj(odTableView("ID"))
                                If iCollectionID > 0 Then
                                    Dim oItemInCollection As FENRIZA.SharedRemoting.FENRIZABaseClassItem = oDataSource.GetFENRIZABaseItemByID(iCollectionID)

                                    If oItemInCollection IsNot Nothing Then
                                        ShowAuditTree(oItemInCollection)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
        End Select
    End Sub

End Class
