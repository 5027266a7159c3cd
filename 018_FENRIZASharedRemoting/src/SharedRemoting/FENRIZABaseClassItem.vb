' FENRIZA.SharedRemoting: the base of every
' business object. It holds the row's field values, tracks which of them changed, loads,
' saves and deletes the row through FENRIZADataBase, and tells its collection and the
' screens of each change.
'
' A business class names its table with <FENRIZATableInfo("tblX")>, marks its column
' properties with <DBColumn()> and keeps their values with GetValue/SetValue. The ID column
' is IDFieldName (the table name without "tbl", then "ID"). Child collections are properties
' marked <ForeignKeyTable("tblChild")>; their ParentItem is the owning object.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Reflection
Imports FENRIZA.SharedRemoting.Attributes

Namespace FENRIZA.SharedRemoting

    Public Interface IPTGBaseClassItem
        ReadOnly Property ID As Integer
        Property FieldByName(ByVal pFieldName As String) As Object
        Function GetTableName() As String
        Function FieldExists(ByVal pFieldName As String) As Boolean
        Sub Save()
    End Interface

    Public Class FENRIZABaseClassItem
        Implements IPTGBaseClassItem, INotifyPropertyChanged, IDisposable

        Public Class BaseClassSaveBeginEventArgs
            Inherits CancelEventArgs
            Public Property Item As FENRIZABaseClassItem
            ''' <summary>The names of the columns changed since the object was loaded.</summary>
            Public Property FieldChangeCollection As List(Of String)
            Public Sub New(ByVal pItem As FENRIZABaseClassItem)
                Item = pItem
                FieldChangeCollection = pItem.GetDirtyFields.ToList
            End Sub
        End Class

        Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>A value of an object in one of this object's child collections changed.</summary>
        Public Event ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Public Event ChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Public Event ChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)
        ''' <summary>A new object of a child collection was saved for the first time.</summary>
        Public Event NewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Public Event BaseClassSaveBegin(ByVal sender As Object, ByVal e As BaseClassSaveBeginEventArgs)
        ''' <summary>How far a long task of the object (a copy, transfer or merge) has come.</summary>
        Public Event PercentDoneNotification(ByVal sender As Object, ByVal e As PercentDoneNotificationEventArgs)

        Protected ReadOnly _Fields As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Protected ReadOnly _DirtyFields As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _OriginalValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private _DataBase As FENRIZADataBase
        Private _ParentCollection As IPTGBaseClassCollection
        Private _IsDirty As Boolean
        Private _Loading As Boolean

        Public Property IsDeleted As Boolean
        ''' <summary>While True, changed values neither mark the object dirty nor raise the change events; they are stored when the object is next saved.</summary>
        Public Property SuppressDirty As Boolean
        ''' <summary>While True, changed values do not mark the object dirty, but the changed columns are still listed (and saved).</summary>
        Public Property SuppressDirtyButAllowFieldChangedCollectionToBeModified As Boolean
        Public ReadOnly Property IsDisposed As Boolean
        Public Property EnableAutoDocket As Boolean = True
        ''' <summary>Cases that received an automatic docket entry when this object was saved.</summary>
        Public ReadOnly Property AutoDocketCaseIDs As New List(Of Integer)
        ''' <summary>Text shown for the object in the audit screens; ToString when empty.</summary>
        Public Overridable ReadOnly Property AuditString As String
            Get
                Return ""
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            _DataBase = pDataBase
        End Sub

#Region "Database"
        ''' <summary>The database this object loads from and saves to (FENRIZADataBase.Current if none was given).</summary>
        Public Property _DB As FENRIZADataBase
            Get
                Return If(_DataBase, FENRIZADataBase.Current)
            End Get
            Set(ByVal value As FENRIZADataBase)
                _DataBase = value
            End Set
        End Property

        Public Overridable Function GetTableName() As String Implements IPTGBaseClassItem.GetTableName
            Dim lInfo As FENRIZATableInfo = GetTableInfo(Me.GetType)
            Return If(lInfo Is Nothing, "", lInfo.TableName)
        End Function

        Public Shared Function GetTableInfo(ByVal pType As Type) As FENRIZATableInfo
            Return CType(Attribute.GetCustomAttribute(pType, GetType(FENRIZATableInfo), True), FENRIZATableInfo)
        End Function

        Public Overridable ReadOnly Property IDFieldName As String
            Get
                Dim lTable As String = GetTableName()
                If lTable.StartsWith("tbl", StringComparison.OrdinalIgnoreCase) Then lTable = lTable.Substring(3)
                Return lTable & "ID"
            End Get
        End Property

        Public Overridable Property ID As Integer Implements IPTGBaseClassItem.ID
            Get
                Return FENRIZALib.Conversion.CIntFromObj(GetValue(IDFieldName))
            End Get
            Set(ByVal value As Integer)
                SetValue(IDFieldName, value)
            End Set
        End Property

        Public ReadOnly Property IsNew As Boolean
            Get
                Return ID <= 0
            End Get
        End Property

        ''' <summary>Loads the row with this ID; the number of rows read (0 when there is none), as callers compare it with 0.</summary>
        Public Overridable Function Load(ByVal pID As Integer) As Integer
            Dim lDB As FENRIZADataBase = _DB
            Dim lCmd As DbCommand = lDB.GetCommand("SELECT * FROM " & GetTableName() & " WHERE " & IDFieldName & " = @ID")
            lCmd.Parameters.Add(lDB.Param("@ID", pID))
            Dim lTable As DataTable = lDB.GetDataSet(lCmd, True).Tables(0)
            If lTable.Rows.Count = 0 Then Return 0
            LoadFromRow(lTable.Rows(0))
            Return 1
        End Function

        ''' <summary>Loads the first row that a query (text) returns; the number of rows read, as Load(ID). An ID held as text loads by ID.</summary>
        Public Overridable Function Load(ByVal pSQL As String) As Integer
            Dim lID As Integer
            If String.IsNullOrEmpty(pSQL) OrElse Integer.TryParse(pSQL, lID) Then Return Load(lID)
            Dim lTable As DataTable = _DB.GetDataSet(pSQL, True).Tables(0)
            If lTable.Rows.Count = 0 Then Return 0
            LoadFromRow(lTable.Rows(0))
            Return 1
        End Function

        ''' <summary>Takes the values of a row read from the table; the object is clean afterwards.</summary>
        Public Overridable Sub LoadFromRow(ByVal pRow As DataRow)
            _Loading = True
            Try
                For Each lCol As DataColumn In pRow.Table.Columns
                    _Fields(lCol.ColumnName) = If(pRow.IsNull(lCol), Nothing, pRow(lCol))
                Next
            Finally
                _Loading = False
            End Try
            MarkClean()
        End Sub

        ''' <summary>
        ''' Inserts a new object or updates the changed columns of a stored one, in one
        ''' transaction with the child collections, which are saved after it.
        ''' </summary>
        Public Overridable Sub Save() Implements IPTGBaseClassItem.Save
            Dim lArgs As New BaseClassSaveBeginEventArgs(Me)
            RaiseEvent BaseClassSaveBegin(Me, lArgs)
            If lArgs.Cancel Then Exit Sub
            Dim lDB As FENRIZADataBase = _DB
            Dim lWasNew As Boolean = IsNew
            lDB.PushTrans(Me.GetType.Name)
            Try
                If IsDeleted Then
                    DeleteRow(lDB)
                Else
                    If lWasNew OrElse HasChanges Then SaveRow(lDB, lWasNew)
                    For Each lChild As IPTGBaseClassCollection In GetChildCollections()
                        lChild.Save()
                    Next
                End If
                lDB.PopTrans()
            Catch
                lDB.RollbackTransNow()
                Throw
            End Try
            MarkClean()
            If lWasNew AndAlso Not IsDeleted AndAlso Owner IsNot Nothing Then Owner.OnNewChildSaved(Me, New ItemAddedEventArgs(Me))
        End Sub

        Private Sub SaveRow(ByVal pDB As FENRIZADataBase, ByVal pIsNew As Boolean)
            Dim lNow As Date = pDB.GetCurrentDateTime
            Dim lUserID As Integer = If(pDB.CurrentUser Is Nothing, 0, pDB.CurrentUser.PartyID)
            If pIsNew Then
                If FieldExists("CreateDate") Then SetValue("CreateDate", lNow)
                If FieldExists("CreateByUserID") Then SetValue("CreateByUserID", lUserID)
            End If
            If FieldExists("ModifyDate") Then SetValue("ModifyDate", lNow)
            If FieldExists("ModifyByUserID") Then SetValue("ModifyByUserID", lUserID)
            If FieldAttributes("ModifiedByDisplayName") IsNot Nothing Then SetValue("ModifiedByDisplayName", If(pDB.CurrentUser Is Nothing, "", pDB.CurrentUser.UserName))
            Dim lCmd As DbCommand = pDB.GetCommand()
            Dim lColumns As New List(Of String)
            For Each lName As String In If(pIsNew, CType(_Fields.Keys, IEnumerable(Of String)), _DirtyFields.Union(_OriginalValues.Keys.Where(Function(k) Not Object.Equals(_OriginalValues(k), _Fields(k)))))
                If String.Equals(lName, IDFieldName, StringComparison.OrdinalIgnoreCase) Then Continue For
                If pIsNew AndAlso _Fields(lName) Is Nothing Then Continue For
                lCmd.Parameters.Add(pDB.Param("@p" & lColumns.Count, _Fields(lName)))
                lColumns.Add(lName)
            Next
            If pIsNew Then
                Dim lNames As String = String.Join(", ", lColumns.Select(Function(c) "[" & c & "]"))
                Dim lValues As String = String.Join(", ", lColumns.Select(Function(c, i) "@p" & i))
                lCmd.CommandText = If(lColumns.Count = 0, "INSERT INTO " & GetTableName() & " DEFAULT VALUES", "INSERT INTO " & GetTableName() & " (" & lNames & ") VALUES (" & lValues & ")") & "; SELECT CAST(SCOPE_IDENTITY() AS int)"
                _Fields(IDFieldName) = FENRIZALib.Conversion.CIntFromObj(pDB.ExecuteScalar(lCmd))
                ' The columns left unset hold what the table gave them (its defaults), as the stored row does.
                Dim lRead As DbCommand = pDB.GetCommand("SELECT * FROM " & GetTableName() & " WHERE " & IDFieldName & " = @ID")
                lRead.Parameters.Add(pDB.Param("@ID", ID))
                For Each lRow As DataRow In pDB.GetDataSet(lRead, False).Tables(0).Rows
                    For Each lCol As DataColumn In lRow.Table.Columns
                        If GetValue(lCol.ColumnName) Is Nothing AndAlso Not lRow.IsNull(lCol) Then _Fields(lCol.ColumnName) = lRow(lCol)
                    Next
                Next
            ElseIf lColumns.Count > 0 Then
                lCmd.CommandText = "UPDATE " & GetTableName() & " SET " & String.Join(", ", lColumns.Select(Function(c, i) "[" & c & "] = @p" & i)) & " WHERE " & IDFieldName & " = @ID"
                lCmd.Parameters.Add(pDB.Param("@ID", ID))
                pDB.ExecuteNonQuery(lCmd)
                WriteAudit(pDB, lColumns, False, lNow, lUserID)
            End If
        End Sub

        ''' <summary>
        ''' Writes the audit of the stored row (tblAudit): one row a field whose value changed, from
        ''' the value it was loaded with to the new one; a deleted row's fields go from their values to
        ''' NULL. The stamps (Create/Modify date and user) are not audited, nor an object whose
        ''' NeedsAudit is False.
        ''' </summary>
        Private Sub WriteAudit(ByVal pDB As FENRIZADataBase, ByVal pFields As IEnumerable(Of String), ByVal pDeleted As Boolean, ByVal pNow As Date, ByVal pUserID As Integer)
            If Not FENRIZALib.Conversion.CBoolFromObj(If(GetValue("NeedsAudit"), True)) Then Exit Sub
            WriteAudit(pDB, GetTableName(), ID, pFields.Where(Function(f) Not String.Equals(f, IDFieldName, StringComparison.OrdinalIgnoreCase)), Function(f) If(pDeleted, GetValue(f), GetFieldOriginalValue(f)), Function(f) If(pDeleted, Nothing, GetValue(f)), pNow, pUserID)
        End Sub

        ''' <summary>The same audit for a row of pTable saved without its object (the admin screens): pOld and pNew give a field's two values.</summary>
        Public Shared Sub WriteAudit(ByVal pDB As FENRIZADataBase, ByVal pTable As String, ByVal pID As Integer, ByVal pFields As IEnumerable(Of String), ByVal pOld As Func(Of String, Object), ByVal pNew As Func(Of String, Object), ByVal pNow As Date, ByVal pUserID As Integer)
            If String.Equals(pTable, "tblAudit", StringComparison.OrdinalIgnoreCase) Then Exit Sub
            Dim lCmd As DbCommand = pDB.GetCommand()
            Dim lRows As New List(Of String)
            Dim lText As Func(Of Object, String) = Function(v) If(v Is Nothing OrElse TypeOf v Is DBNull, Nothing, v.ToString)
            For Each lName As String In pFields
                If {"CreateDate", "CreateByUserID", "ModifyDate", "ModifyByUserID", "ModifiedByDisplayName"}.Contains(lName, StringComparer.OrdinalIgnoreCase) Then Continue For
                Dim lOld As Object = pOld(lName)
                Dim lNew As Object = pNew(lName)
                If If(lText(lOld), "") = If(lText(lNew), "") Then Continue For
                Dim i As Integer = lRows.Count
                lCmd.Parameters.Add(pDB.Param("@f" & i, lName))
                lCmd.Parameters.Add(pDB.Param("@o" & i, lText(lOld)))
                lCmd.Parameters.Add(pDB.Param("@n" & i, lText(lNew)))
                lRows.Add("(@Table, @ID, @f" & i & ", @o" & i & ", @n" & i & ", @Date, @UserID)")
            Next
            If lRows.Count = 0 Then Exit Sub
            lCmd.CommandText = "INSERT INTO tblAudit (SourceTable, SourceTableID, FieldName, OldValue, NewValue, CreateDate, CreateByUserID) VALUES " & String.Join(", ", lRows)
            For Each lParam As DbParameter In {pDB.Param("@Table", pTable), pDB.Param("@ID", pID), pDB.Param("@Date", pNow), pDB.Param("@UserID", pUserID)}
                lCmd.Parameters.Add(lParam)
            Next
            pDB.ExecuteNonQuery(lCmd)
        End Sub

        Private Sub DeleteRow(ByVal pDB As FENRIZADataBase)
            If IsNew Then Exit Sub
            Dim lCmd As DbCommand = pDB.GetCommand("DELETE FROM " & GetTableName() & " WHERE " & IDFieldName & " = @ID")
            lCmd.Parameters.Add(pDB.Param("@ID", ID))
            If pDB.ExecuteNonQuery(lCmd) > 0 Then WriteAudit(pDB, _Fields.Keys.ToList, True, pDB.GetCurrentDateTime, If(pDB.CurrentUser Is Nothing, 0, pDB.CurrentUser.PartyID))
        End Sub

        ''' <summary>
        ''' Deletes the object: it leaves its collection, and its row is deleted now when
        ''' pDeleteNow is True, else when the collection is saved.
        ''' </summary>
        Public Overridable Sub Delete(Optional ByVal pDeleteNow As Boolean = True)
            IsDeleted = True
            If pDeleteNow Then
                DeleteRow(_DB)
                MarkClean()
            End If
            If Owner IsNot Nothing Then Owner.RemoveItem(Me, Not pDeleteNow)
        End Sub
#End Region

#Region "Field values"
        ''' <summary>The stored value of a column; Nothing when it has none.</summary>
        Protected Function GetValue(ByVal pFieldName As String) As Object
            Dim lValue As Object = Nothing
            _Fields.TryGetValue(pFieldName, lValue)
            Return lValue
        End Function

        ''' <summary>Sets a column's value; a changed value marks it dirty and raises the change events.</summary>
        Protected Sub SetValue(ByVal pFieldName As String, ByVal pValue As Object)
            If TypeOf pValue Is DBNull Then pValue = Nothing
            Dim lOld As Object = GetValue(pFieldName)
            If _Fields.ContainsKey(pFieldName) AndAlso Object.Equals(lOld, pValue) Then Exit Sub
            If Not _Loading AndAlso Not _OriginalValues.ContainsKey(pFieldName) Then _OriginalValues(pFieldName) = lOld
            _Fields(pFieldName) = pValue
            If _Loading OrElse SuppressDirty Then Exit Sub
            _DirtyFields.Add(pFieldName)
            If SuppressDirtyButAllowFieldChangedCollectionToBeModified Then Exit Sub
            _IsDirty = True
            OnValueChanged(FindProperty(pFieldName)?.Name, pFieldName)
        End Sub

        ''' <summary>Raises the change events for a property on behalf of a screen.</summary>
        Public Sub RaiseThePropertyChangedEvent(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
            OnValueChanged(e.PropertyName, e.PropertyName)
        End Sub

        Protected Overridable Sub OnValueChanged(ByVal pPropertyName As String, ByVal pFieldName As String)
            Dim lName As String = If(pPropertyName, pFieldName)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(lName))
            If Owner IsNot Nothing Then Owner.OnItemChanged(New BaseItemChangedEventArgs(Me, lName))
        End Sub

        Private Function FindProperty(ByVal pName As String) As PropertyInfo
            If String.IsNullOrEmpty(pName) Then Return Nothing
            Try
                Dim lProp As PropertyInfo = Me.GetType.GetProperty(pName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If lProp IsNot Nothing AndAlso lProp.GetIndexParameters.Length = 0 Then Return lProp
            Catch ex As AmbiguousMatchException
                Return Me.GetType.GetProperty(pName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' A value by name: the public property of that name when the class has one, else the
        ''' column's stored value. Setting goes through the property too, so its rules apply.
        ''' </summary>
        Public Property FieldByName(ByVal pFieldName As String) As Object Implements IPTGBaseClassItem.FieldByName
            Get
                Dim lProp As PropertyInfo = FindProperty(pFieldName)
                If lProp IsNot Nothing AndAlso lProp.CanRead Then Return lProp.GetValue(Me, Nothing)
                Return GetValue(pFieldName)
            End Get
            Set(ByVal value As Object)
                Dim lProp As PropertyInfo = FindProperty(pFieldName)
                If lProp IsNot Nothing AndAlso lProp.CanWrite Then
                    If value IsNot Nothing AndAlso Not lProp.PropertyType.IsInstanceOfType(value) Then
                        Dim lTarget As Type = If(Nullable.GetUnderlyingType(lProp.PropertyType), lProp.PropertyType)
                        value = If(TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso lTarget IsNot GetType(String)), Nothing, Convert.ChangeType(value, lTarget))
                    End If
                    lProp.SetValue(Me, value, Nothing)
                Else
                    SetValue(pFieldName, value)
                End If
            End Set
        End Property

        ''' <summary>A column's value as it was loaded or last saved, before the changes since; DBNull when it was empty, as in its data row.</summary>
        Public Function GetFieldOriginalValue(ByVal pFieldName As String) As Object
            Dim lValue As Object = Nothing
            If Not _OriginalValues.TryGetValue(pFieldName, lValue) Then lValue = GetValue(pFieldName)
            Return If(lValue, DBNull.Value)
        End Function

        ''' <summary>The names of the columns the object holds a value for.</summary>
        Public Function GetFieldNames() As String()
            Return _Fields.Keys.ToArray
        End Function

        ''' <summary>Forgets every value: the object is new and clean again.</summary>
        Public Overridable Sub Clear()
            _Fields.Clear()
            IsDeleted = False
            MarkClean()
        End Sub

        ''' <summary>Reads the object's row again, dropping unsaved changes.</summary>
        Public Overridable Sub Refresh()
            If Not IsNew Then Load(ID)
        End Sub

        ''' <summary>Reads the row again; pChildren reads the child collections that were loaded again too.</summary>
        Public Sub Refresh(ByVal pChildren As Boolean)
            Refresh()
            If Not pChildren Then Exit Sub
            For Each lChild As IPTGBaseClassCollection In GetChildCollections()
                lChild.Refresh()
            Next
        End Sub

        Public Function FieldExists(ByVal pFieldName As String) As Boolean Implements IPTGBaseClassItem.FieldExists
            Return _Fields.ContainsKey(pFieldName) OrElse FindProperty(pFieldName) IsNot Nothing
        End Function

        ''' <summary>The DBColumn attribute of a column property; Nothing when it has none.</summary>
        Public Function FieldAttributes(ByVal pFieldName As String) As Attributes.DBColumn
            Dim lProp As PropertyInfo = FindProperty(pFieldName)
            If lProp Is Nothing Then Return Nothing
            Return CType(Attribute.GetCustomAttribute(lProp, GetType(Attributes.DBColumn), True), Attributes.DBColumn)
        End Function

        Public Property IsDirty As Boolean
            Get
                Return _IsDirty
            End Get
            Set(ByVal value As Boolean)
                _IsDirty = value
                If Not value Then
                    _DirtyFields.Clear()
                    _OriginalValues.Clear()
                End If
            End Set
        End Property

        Public Function GetDirtyFields() As String()
            Return _DirtyFields.ToArray
        End Function

        Public Sub MarkClean()
            IsDirty = False
        End Sub

        ''' <summary>Whether a save is due: the object changed, or changed columns are listed.</summary>
        Private ReadOnly Property HasChanges As Boolean
            Get
                Return _IsDirty OrElse _DirtyFields.Count > 0
            End Get
        End Property
#End Region

#Region "Parents and children"
        Private ReadOnly Property Owner As ICollectionEvents
            Get
                Return TryCast(_ParentCollection, ICollectionEvents)
            End Get
        End Property

        Public Property ParentCollection As IPTGBaseClassCollection
            Get
                Return _ParentCollection
            End Get
            Set(ByVal value As IPTGBaseClassCollection)
                _ParentCollection = value
            End Set
        End Property

        ''' <summary>The nearest owner of type T up the chain of collections; Nothing if none.</summary>
        Public Function GetParentOfType(Of T As FENRIZABaseClassItem)() As T
            Dim lItem As FENRIZABaseClassItem = Me
            Do While lItem.ParentCollection IsNot Nothing AndAlso lItem.ParentCollection.ParentItem IsNot Nothing
                lItem = lItem.ParentCollection.ParentItem
                If TypeOf lItem Is T Then Return CType(lItem, T)
            Loop
            Return Nothing
        End Function

        ''' <summary>The properties holding child collections (marked ForeignKeyTable).</summary>
        Public Function GetChildForeignKeyProperties() As PropertyDescriptorCollection
            Dim lList As New List(Of PropertyDescriptor)
            For Each lProp As PropertyDescriptor In TypeDescriptor.GetProperties(Me)
                If lProp.Attributes(GetType(ForeignKeyTable)) IsNot Nothing Then lList.Add(lProp)
            Next
            Return New PropertyDescriptorCollection(lList.ToArray)
        End Function

        ''' <summary>The child collection linked to a table; Nothing if none.</summary>
        Public Function GetForeignKeyObjectByTableName(ByVal pTableName As String) As IPTGBaseClassCollection
            For Each lProp As PropertyDescriptor In GetChildForeignKeyProperties()
                If String.Equals(CType(lProp.Attributes(GetType(ForeignKeyTable)), ForeignKeyTable).LinkedTableName, pTableName, StringComparison.OrdinalIgnoreCase) Then
                    Return TryCast(lProp.GetValue(Me), IPTGBaseClassCollection)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>The child collections of this object that hold items of pItemType; without pLoad only those already loaded.</summary>
        Public Function GetChildCollection(ByVal pItemType As Type, Optional ByVal pLoad As Boolean = True) As List(Of IPTGBaseClassCollection)
            Dim lResult As New List(Of IPTGBaseClassCollection)
            For Each lProp As PropertyDescriptor In GetChildForeignKeyProperties()
                If Not pLoad AndAlso Not ChildLoaded(lProp.Name) Then Continue For
                Dim lColl As IPTGBaseClassCollection = TryCast(lProp.GetValue(Me), IPTGBaseClassCollection)
                If lColl IsNot Nothing AndAlso pItemType.IsAssignableFrom(lColl.GetSingleItemType) Then lResult.Add(lColl)
            Next
            Return lResult
        End Function

        ''' <summary>Whether the child collection of that property was loaded (its field _Name is set); True when it keeps no such field.</summary>
        Private Function ChildLoaded(ByVal pPropertyName As String) As Boolean
            Dim lType As Type = Me.GetType
            Do While lType IsNot Nothing
                Dim lField As FieldInfo = lType.GetField("_" & pPropertyName, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If lField IsNot Nothing Then Return lField.GetValue(Me) IsNot Nothing
                lType = lType.BaseType
            Loop
            Return True
        End Function

        Protected Function GetChildCollections() As List(Of IPTGBaseClassCollection)
            Return GetChildCollection(GetType(FENRIZABaseClassItem), False)
        End Function

        ''' <summary>The object that holds the shared lookup collections (set by the business layer).</summary>
        Public Shared Property GlobalClass As Object

        Public Overridable Function GetGlobalClass() As Object
            Return GlobalClass
        End Function

        ''' <summary>Copies the column values, all but the ID and pIgnoreFields, to another object.</summary>
        Public Sub CopyTo(ByVal pTarget As FENRIZABaseClassItem, ByVal ParamArray pIgnoreFields() As String)
            Dim lIgnore As New HashSet(Of String)(If(pIgnoreFields, {}), StringComparer.OrdinalIgnoreCase)
            lIgnore.Add(IDFieldName)
            For Each lName As String In _Fields.Keys.ToList
                If Not lIgnore.Contains(lName) Then pTarget.FieldByName(lName) = _Fields(lName)
            Next
        End Sub

        Private _ValidationParser As FENRIZALib.FENRIZAParser

        ''' <summary>The parser that checks this object's validation rules.</summary>
        Public ReadOnly Property ValidationParser As FENRIZALib.FENRIZAParser
            Get
                If _ValidationParser Is Nothing Then _ValidationParser = New FENRIZALib.FENRIZAParser(False, False) With {.OwnerObject = Me}
                Return _ValidationParser
            End Get
        End Property

        ''' <summary>Names this object for the parser: table and ID.</summary>
        Public ReadOnly Property ParserKey As String
            Get
                Return GetTableName() & ":" & ID
            End Get
        End Property

        Public Function ToBaseItem() As FENRIZABaseClassItem
            Return Me
        End Function

        Friend Sub OnChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
            RaiseEvent ChildChanged(sender, e)
            If Owner IsNot Nothing Then Owner.OnChildChanged(sender, e)
        End Sub

        Friend Sub OnChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
            RaiseEvent ChildAdded(sender, e)
            If Owner IsNot Nothing Then Owner.OnChildAdded(sender, e)
        End Sub

        Friend Sub OnChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)
            RaiseEvent ChildRemoved(sender, e)
            If Owner IsNot Nothing Then Owner.OnChildRemoved(sender, e)
        End Sub

        Friend Sub OnNewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
            RaiseEvent NewChildSaved(sender, e)
            If Owner IsNot Nothing Then Owner.OnNewChildSaved(sender, e)
        End Sub

        Protected Sub OnPercentDoneNotification(ByVal e As PercentDoneNotificationEventArgs)
            RaiseEvent PercentDoneNotification(Me, e)
        End Sub
#End Region

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            _IsDisposed = True
            _ParentCollection = Nothing
            GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
