' FENRIZA.SharedRemoting: the base of every
' business collection. It loads its items from the item class's table, saves them in one
' transaction, finds and sorts them by field, and raises ItemAdded, ItemRemoved and
' BaseItemChanged (and, for items of child collections, ChildAdded/ChildChanged/ChildRemoved),
' passing each on to the object that owns the collection (ParentItem).
Imports System.Data.Common
Imports System.Windows.Forms

Namespace FENRIZA.SharedRemoting

    Public Interface IPTGBaseClassCollection
        Inherits IEnumerable, IDisposable

        Event BaseItemChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Event ItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Event ItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)
        Event ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Event ChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Event ChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)

        Function Count() As Integer
        ReadOnly Property InnerList As IList
        Property ParentItem As FENRIZABaseClassItem
        Function GetTableName() As String
        Function GetSingleItemType() As Type
        Function GetFieldTypeByName(ByVal pFieldName As String) As Type
        Function CreateNewSingleItem(Optional ByVal pAddToCollection As Boolean = True) As FENRIZABaseClassItem
        Function GetFENRIZABaseItemByID(ByVal pID As Integer) As FENRIZABaseClassItem
        Function GetItemByFieldValue(ByVal pFieldName As String, ByVal pValue As Object, Optional ByVal pFilter As FENRIZAFilterValue = Nothing) As FENRIZABaseClassItem
        Function GetDataTableWithSpecificFields(ByVal pFields As IEnumerable(Of String)) As DataTable
        Function Sort(ByVal pFieldName As String) As String
        Sub LoadSingleItem(ByVal pID As Integer)
        Sub Refresh()
        Sub Save()
    End Interface

    ''' <summary>Collections that build their own auto-complete list for lookup boxes.</summary>
    Public Interface IAutoCompleteSupport
        Function GetAutoCompleteData(ByVal pDisplayMember As String, ByVal pFilter As FENRIZAFilterValue) As AutoCompleteStringCollection
    End Interface

    ''' <summary>What an item tells the collection that holds it.</summary>
    Friend Interface ICollectionEvents
        Sub OnItemChanged(ByVal e As BaseItemChangedEventArgs)
        Sub OnChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Sub OnChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Sub OnChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs)
        Sub OnNewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
        Sub RemoveItem(ByVal pItem As FENRIZABaseClassItem, ByVal pDeleteOnSave As Boolean)
    End Interface

    ''' <summary>What every collection holds whatever its item type: its owner and its database.</summary>
    Public MustInherit Class FENRIZABaseClassCollection
        Private _DataBase As FENRIZADataBase

        Public Property ParentItem As FENRIZABaseClassItem

        Public Property _DB As FENRIZADataBase
            Get
                If _DataBase IsNot Nothing Then Return _DataBase
                If ParentItem IsNot Nothing Then Return ParentItem._DB
                Return FENRIZADataBase.Current
            End Get
            Set(ByVal value As FENRIZADataBase)
                _DataBase = value
            End Set
        End Property
    End Class

    Public Class FENRIZABaseClassCollection(Of T As {FENRIZABaseClassItem, New})
        Inherits FENRIZABaseClassCollection
        Implements IPTGBaseClassCollection, IEnumerable(Of T), ICollectionEvents

        Public Event BaseItemChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Implements IPTGBaseClassCollection.BaseItemChanged
        Public Event ItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Implements IPTGBaseClassCollection.ItemAdded
        Public Event ItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Implements IPTGBaseClassCollection.ItemRemoved
        Public Event ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Implements IPTGBaseClassCollection.ChildChanged
        Public Event ChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Implements IPTGBaseClassCollection.ChildAdded
        Public Event ChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Implements IPTGBaseClassCollection.ChildRemoved
        ''' <summary>A new item of this collection was saved for the first time.</summary>
        Public Event NewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs)

        Protected ReadOnly _Items As New List(Of T)
        ''' <summary>Stored items taken out of the collection; Save deletes their rows.</summary>
        Protected ReadOnly _Removed As New List(Of T)
        Private ReadOnly _Sequence As New Dictionary(Of T, Integer)
        Private _NextSequence As Integer
        Private _SortField As String = ""
        Private _LastSQL As String
        Private _LastParams As DbParameter()

        Private Property InterfaceParentItem As FENRIZABaseClassItem Implements IPTGBaseClassCollection.ParentItem
            Get
                Return ParentItem
            End Get
            Set(ByVal value As FENRIZABaseClassItem)
                ParentItem = value
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ParentItem = pParentItem
        End Sub

#Region "List"
        Public Function Count() As Integer Implements IPTGBaseClassCollection.Count
            Return _Items.Count
        End Function

        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As T
            Get
                Return _Items(pIndex)
            End Get
        End Property

        ''' <summary>The items, typed.</summary>
        Public ReadOnly Property Items As List(Of T)
            Get
                Return _Items
            End Get
        End Property

        Public Function ToIPTGBaseCollection() As IPTGBaseClassCollection
            Return Me
        End Function

        Public Function ToBaseCollection() As IPTGBaseClassCollection
            Return Me
        End Function

        ''' <summary>A new collection of that kind holding those items; they stay owned by their own collection.</summary>
        Public Function Subset(Of TC As {FENRIZABaseClassCollection(Of T), New})(ByVal pItems As IEnumerable(Of T)) As TC
            Dim lResult As New TC
            lResult._DB = _DB
            Dim lBase As FENRIZABaseClassCollection(Of T) = lResult
            For Each lItem As T In pItems
                lBase._Items.Add(lItem)
                lBase._Sequence(lItem) = lBase._NextSequence
                lBase._NextSequence += 1
            Next
            Return lResult
        End Function

        ''' <summary>Takes out the item at that place, as Remove does.</summary>
        Public Sub RemoveAt(ByVal pIndex As Integer)
            Remove(_Items(pIndex))
        End Sub

        ''' <summary>The items as a Collection(Of T) over the same list, for callers that take one.</summary>
        Public Shared Widening Operator CType(ByVal pCollection As FENRIZABaseClassCollection(Of T)) As System.Collections.ObjectModel.Collection(Of T)
            Return New System.Collections.ObjectModel.Collection(Of T)(pCollection._Items)
        End Operator

        ''' <summary>The items as a List(Of Object), as the lookup boxes and grids read them (a copy).</summary>
        Public ReadOnly Property InnerList As IList Implements IPTGBaseClassCollection.InnerList
            Get
                Return _Items.Cast(Of Object).ToList
            End Get
        End Property

        ''' <summary>A new item, added to the collection.</summary>
        Public Function Add() As T
            Return CreateNew()
        End Function

        Public Overridable Sub Add(ByVal pItem As T)
            ' An item already held (CreateNew adds the item it makes) is not added twice.
            If _Items.Contains(pItem) Then Exit Sub
            ' An item that its collection took out to delete moves here instead: its row stays.
            Dim lFrom As FENRIZABaseClassCollection(Of T) = TryCast(pItem.ParentCollection, FENRIZABaseClassCollection(Of T))
            If lFrom IsNot Nothing AndAlso lFrom._Removed.Remove(pItem) Then pItem.IsDeleted = False
            AddSilent(pItem)
            Dim lArgs As New ItemAddedEventArgs(pItem)
            RaiseEvent ItemAdded(Me, lArgs)
            If ParentItem IsNot Nothing Then ParentItem.OnChildAdded(Me, lArgs)
        End Sub

        Private Sub AddSilent(ByVal pItem As T)
            pItem.ParentCollection = Me
            _Items.Add(pItem)
            _Sequence(pItem) = _NextSequence
            _NextSequence += 1
        End Sub

        ''' <summary>
        ''' Takes the item out; a stored item's row is deleted when the collection is saved, unless the
        ''' item is added to a collection or already filed under another record (it moved there).
        ''' </summary>
        Public Overridable Sub Remove(ByVal pItem As T)
            RemoveItem(pItem, True)
        End Sub

        Private Sub RemoveItem(ByVal pItem As FENRIZABaseClassItem, ByVal pDeleteOnSave As Boolean) Implements ICollectionEvents.RemoveItem
            Dim lItem As T = TryCast(pItem, T)
            If lItem Is Nothing OrElse Not _Items.Remove(lItem) Then Exit Sub
            _Sequence.Remove(lItem)
            If pDeleteOnSave AndAlso Not lItem.IsNew AndAlso Not FiledElsewhere(lItem) Then
                lItem.IsDeleted = True
                _Removed.Add(lItem)
            End If
            Dim lArgs As New ItemRemovedEventArgs(lItem)
            RaiseEvent ItemRemoved(Me, lArgs)
            If ParentItem IsNot Nothing Then ParentItem.OnChildRemoved(Me, lArgs)
        End Sub

        ''' <summary>Whether the item's key of ParentItem (a docket's ScanBatchID), or its SourceTableName and SourceTableID, name another record of ParentItem's table.</summary>
        Private Function FiledElsewhere(ByVal pItem As T) As Boolean
            If ParentItem IsNot Nothing AndAlso Not String.Equals(pItem.IDFieldName, ParentItem.IDFieldName, StringComparison.OrdinalIgnoreCase) AndAlso pItem.FieldExists(ParentItem.IDFieldName) AndAlso FENRIZALib.Conversion.CIntFromObj(pItem.FieldByName(ParentItem.IDFieldName)) <> ParentItem.ID Then Return True
            Return ParentItem IsNot Nothing AndAlso pItem.FieldExists("SourceTableID") AndAlso String.Equals(CStr(pItem.FieldByName("SourceTableName")), ParentItem.GetTableName, StringComparison.OrdinalIgnoreCase) AndAlso FENRIZALib.Conversion.CIntFromObj(pItem.FieldByName("SourceTableID")) <> ParentItem.ID
        End Function

        Public Sub Clear()
            _Items.Clear()
            _Sequence.Clear()
            _Removed.Clear()
        End Sub

        ''' <summary>Empties the collection; pDisposeItems disposes the items too.</summary>
        Public Sub Clear(ByVal pDisposeItems As Boolean)
            If pDisposeItems Then _Items.ForEach(Sub(i) i.Dispose())
            Clear()
        End Sub

        Public Function Contains(ByVal pItem As T) As Boolean
            Return _Items.Contains(pItem)
        End Function

        ''' <summary>Whether an item of that ID is in the collection.</summary>
        Public Function Contains(ByVal pID As Integer) As Boolean
            Return _Items.Any(Function(i) i.ID = pID)
        End Function

        ''' <summary>Takes out the item of that ID, as Remove(item) does.</summary>
        Public Sub Remove(ByVal pID As Integer)
            Dim lItem As T = _Items.FirstOrDefault(Function(i) i.ID = pID)
            If lItem IsNot Nothing Then Remove(lItem)
        End Sub

        ''' <summary>How many items fit the condition.</summary>
        Public Function Count(ByVal pWhere As Func(Of T, Boolean)) As Integer
            Return Enumerable.Count(_Items, pWhere)
        End Function

        ''' <summary>How many items there are; without pIncludeDeleted, those marked deleted are left out.</summary>
        Public Function Count(ByVal pIncludeDeleted As Boolean) As Integer
            Return If(pIncludeDeleted, _Items.Count, Enumerable.Count(_Items, Function(i) Not i.IsDeleted))
        End Function

        Public Function IndexOf(ByVal pItem As T) As Integer
            Return _Items.IndexOf(pItem)
        End Function

        ''' <summary>Walks a copy of the items, so an item may be deleted (leaving the list) inside a For Each.</summary>
        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return _Items.ToList.GetEnumerator
        End Function

        Private Function GetNonGenericEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
#End Region

#Region "Finding"
        Public Function GetTableName() As String Implements IPTGBaseClassCollection.GetTableName
            Dim lInfo As Attributes.FENRIZATableInfo = FENRIZABaseClassItem.GetTableInfo(GetType(T))
            Return If(lInfo Is Nothing, "", lInfo.TableName)
        End Function

        Public Function GetSingleItemType() As Type Implements IPTGBaseClassCollection.GetSingleItemType
            Return GetType(T)
        End Function

        ''' <summary>The type of the item class's property of that name; Nothing if there is none.</summary>
        Public Function GetFieldTypeByName(ByVal pFieldName As String) As Type Implements IPTGBaseClassCollection.GetFieldTypeByName
            Dim lProp = GetType(T).GetProperty(pFieldName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
            Return If(lProp Is Nothing, Nothing, lProp.PropertyType)
        End Function

        Public Function GetByID(ByVal pID As Integer) As T
            Return _Items.FirstOrDefault(Function(i) i.ID = pID)
        End Function

        Public Function GetFENRIZABaseItemByID(ByVal pID As Integer) As FENRIZABaseClassItem Implements IPTGBaseClassCollection.GetFENRIZABaseItemByID
            Return GetByID(pID)
        End Function

        ''' <summary>The first item whose field has that value (compared as text, ignoring case) and that passes the filter.</summary>
        Public Function GetItemByFieldValue(ByVal pFieldName As String, ByVal pValue As Object, Optional ByVal pFilter As FENRIZAFilterValue = Nothing) As FENRIZABaseClassItem Implements IPTGBaseClassCollection.GetItemByFieldValue
            Dim lValue As String = FENRIZALib.Conversion.CStrFromObj(pValue)
            For Each lItem As T In _Items
                If Not String.Equals(FENRIZALib.Conversion.CStrFromObj(lItem.FieldByName(pFieldName)), lValue, StringComparison.OrdinalIgnoreCase) Then Continue For
                If pFilter IsNot Nothing AndAlso Not String.IsNullOrEmpty(pFilter.Field) AndAlso Not pFilter.DoCompare(lItem.FieldByName(pFilter.Field), Nothing) Then Continue For
                Return lItem
            Next
            Return Nothing
        End Function

        ''' <summary>A table of the items with only the named fields, for grids.</summary>
        Public Function GetDataTableWithSpecificFields(ByVal pFields As IEnumerable(Of String)) As DataTable Implements IPTGBaseClassCollection.GetDataTableWithSpecificFields
            Dim lTable As New DataTable(GetTableName())
            For Each lField As String In pFields
                If Not lTable.Columns.Contains(lField) Then lTable.Columns.Add(lField, If(Nullable.GetUnderlyingType(If(GetFieldTypeByName(lField), GetType(Object))), If(GetFieldTypeByName(lField), GetType(Object))))
            Next
            For Each lItem As T In _Items
                Dim lRow As DataRow = lTable.NewRow
                For Each lCol As DataColumn In lTable.Columns
                    lRow(lCol) = If(lItem.FieldByName(lCol.ColumnName), DBNull.Value)
                Next
                lTable.Rows.Add(lRow)
            Next
            Return lTable
        End Function

        ''' <summary>
        ''' Orders the items by fields' values, written as "A, B DESC" (each ASC or DESC), and returns
        ''' what they were ordered by before; an empty list restores the order they were loaded or added in.
        ''' </summary>
        Public Function Sort(ByVal pFieldName As String) As String Implements IPTGBaseClassCollection.Sort
            Dim lPrevious As String = _SortField
            _SortField = If(pFieldName, "")
            If _SortField = "" Then
                _Items.Sort(Function(a, b) SequenceOf(a).CompareTo(SequenceOf(b)))
            Else
                Dim lOrdered As IOrderedEnumerable(Of T) = _Items.OrderBy(Function(i) 0)
                For Each lPart As String In _SortField.Split(","c)
                    Dim lWords() As String = lPart.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim lField As String = lWords(0)
                    Dim lComparer = Comparer(Of Object).Create(AddressOf CompareValues)
                    If lWords.Length > 1 AndAlso lWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase) Then
                        lOrdered = lOrdered.ThenByDescending(Function(i) i.FieldByName(lField), lComparer)
                    Else
                        lOrdered = lOrdered.ThenBy(Function(i) i.FieldByName(lField), lComparer)
                    End If
                Next
                lOrdered = lOrdered.ThenBy(Function(i) SequenceOf(i))
                Dim lList As List(Of T) = lOrdered.ToList
                _Items.Clear()
                _Items.AddRange(lList)
            End If
            Return lPrevious
        End Function

        ''' <summary>Where the item was loaded or added; one put straight into Items comes after those.</summary>
        Private Function SequenceOf(ByVal pItem As T) As Integer
            Dim lSequence As Integer
            Return If(_Sequence.TryGetValue(pItem, lSequence), lSequence, Integer.MaxValue)
        End Function

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return If(b Is Nothing OrElse TypeOf b Is DBNull, 0, -1)
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return 1
            If a.GetType Is b.GetType AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString, b.ToString, StringComparison.CurrentCultureIgnoreCase)
        End Function
#End Region

#Region "Database"
        Public Overridable Function CreateNewSingleItem(Optional ByVal pAddToCollection As Boolean = True) As FENRIZABaseClassItem Implements IPTGBaseClassCollection.CreateNewSingleItem
            Dim lItem As New T
            lItem._DB = _DB
            If ParentItem IsNot Nothing AndAlso Not ParentItem.IsNew AndAlso lItem.FieldExists(ParentItem.IDFieldName) Then lItem.FieldByName(ParentItem.IDFieldName) = ParentItem.ID
            If pAddToCollection Then Add(lItem) Else lItem.ParentCollection = Me
            Return lItem
        End Function

        ''' <summary>A new item, added to the collection.</summary>
        Public Overridable Function CreateNew() As T
            Return CType(CreateNewSingleItem(True), T)
        End Function

        ''' <summary>Loads the children of ParentItem, or every row when there is no parent; the number of items, as callers compare it with 0.</summary>
        Public Function Load() As Integer
            If ParentItem IsNot Nothing Then LoadChildren() Else LoadAll()
            Return _Items.Count
        End Function

        ''' <summary>Replaces the items with the rows a query (text) returns; the number of items.</summary>
        Public Overridable Function Load(ByVal pSQL As String) As Integer
            LoadBySQL(pSQL)
            Return _Items.Count
        End Function

        ''' <summary>Replaces the items with the rows that the command (a query or a stored procedure, with its parameters) returns; hands back how many.</summary>
        Public Function Load(ByVal pCommand As DbCommand) As Integer
            Dim lDB As FENRIZADataBase = _DB
            Dim lTable As DataTable = lDB.GetDataSet(pCommand, True).Tables(0)
            Clear()
            For Each lRow As DataRow In lTable.Rows
                Dim lItem As New T
                lItem._DB = lDB
                lItem.LoadFromRow(lRow)
                AddSilent(lItem)
            Next
            Return _Items.Count
        End Function

        ''' <summary>The item class's columns (its ID and DBColumn properties) as "a, b, c", for a SELECT.</summary>
        Public Function GetCSVListofDBFields() As String
            Dim lItem As New T
            Dim lNames As New List(Of String) From {lItem.IDFieldName}
            For Each lProp In GetType(T).GetProperties
                If Attribute.IsDefined(lProp, GetType(Attributes.DBColumn), True) AndAlso Not lNames.Contains(lProp.Name, StringComparer.OrdinalIgnoreCase) Then lNames.Add(lProp.Name)
            Next
            Return String.Join(", ", lNames)
        End Function

        ''' <summary>A view of the items' columns, filtered (DataView RowFilter syntax) and sorted by a field.</summary>
        Public Function GetDataViewSorted(ByVal pSortField As String, ByVal pRowFilter As String, ByVal pDescending As Boolean) As DataView
            Dim lFields As New List(Of String) From {New T().IDFieldName}
            lFields.AddRange(GetCSVListofDBFields.Split(","c).Select(Function(f) f.Trim).Where(Function(f) Not lFields.Contains(f)))
            For Each lItem As T In _Items
                For Each lName As String In lItem.GetFieldNames
                    If Not lFields.Contains(lName, StringComparer.OrdinalIgnoreCase) Then lFields.Add(lName)
                Next
            Next
            Dim lTable As DataTable = GetDataTableWithSpecificFields(lFields)
            Return New DataView(lTable, pRowFilter, If(String.IsNullOrEmpty(pSortField), "", pSortField & If(pDescending, " DESC", " ASC")), DataViewRowState.CurrentRows)
        End Function

        ''' <summary>Deletes every item: now when pDeleteNow is True, else when the collection is saved.</summary>
        Public Sub DeleteAllItemsInCollection(Optional ByVal pDeleteNow As Boolean = False)
            For Each lItem As T In _Items.ToList
                lItem.Delete(pDeleteNow)
            Next
        End Sub

        ''' <summary>Replaces the items with the rows a query returns.</summary>
        Public Overridable Sub LoadBySQL(ByVal pSQL As String, ByVal ParamArray pParams() As DbParameter)
            _LastSQL = pSQL
            _LastParams = pParams
            Dim lDB As FENRIZADataBase = _DB
            Dim lCmd As DbCommand = lDB.GetCommand(pSQL)
            If pParams IsNot Nothing Then
                For Each lParam As DbParameter In pParams
                    lCmd.Parameters.Add(lDB.Param(lParam.ParameterName, lParam.Value))
                Next
            End If
            Dim lTable As DataTable = lDB.GetDataSet(lCmd, True).Tables(0)
            Clear()
            For Each lRow As DataRow In lTable.Rows
                Dim lItem As New T
                lItem._DB = lDB
                lItem.LoadFromRow(lRow)
                AddSilent(lItem)
            Next
            If _SortField <> "" Then Sort(_SortField)
        End Sub

        Public Sub LoadAll()
            LoadBySQL("SELECT * FROM " & GetTableName())
        End Sub

        ''' <summary>Loads the rows whose field holds the value, in the order they were stored (by ID), as SQL Server reads its clustered key.</summary>
        Public Sub LoadByFieldValue(ByVal pFieldName As String, ByVal pValue As Object)
            LoadBySQL("SELECT * FROM " & GetTableName() & " WHERE [" & pFieldName & "] = @Value ORDER BY [" & New T().IDFieldName & "]", _DB.Param("@Value", pValue))
        End Sub

        ''' <summary>Loads the children of ParentItem: the rows whose parent ID column holds its ID.</summary>
        Public Sub LoadChildren()
            LoadByFieldValue(ParentItem.IDFieldName, ParentItem.ID)
        End Sub

        ''' <summary>Runs the last load again; children made while their parent was new, once it is stored, are loaded as its children.</summary>
        Public Overridable Sub Refresh() Implements IPTGBaseClassCollection.Refresh
            If _LastSQL IsNot Nothing Then
                LoadBySQL(_LastSQL, _LastParams)
            ElseIf ParentItem IsNot Nothing AndAlso Not ParentItem.IsNew AndAlso New T().FieldExists(ParentItem.IDFieldName) Then
                LoadChildren()
            End If
        End Sub

        ''' <summary>Loads one item by its ID and adds it, in place of an item with that ID.</summary>
        Public Sub LoadSingleItem(ByVal pID As Integer) Implements IPTGBaseClassCollection.LoadSingleItem
            Dim lItem As New T
            lItem._DB = _DB
            If lItem.Load(pID) = 0 Then Exit Sub
            Dim lOld As T = GetByID(pID)
            If lOld IsNot Nothing Then
                _Items(_Items.IndexOf(lOld)) = lItem
                _Sequence(lItem) = _Sequence(lOld)
                _Sequence.Remove(lOld)
                lItem.ParentCollection = Me
            Else
                AddSilent(lItem)
            End If
        End Sub

        ''' <summary>
        ''' Saves every item in one transaction: removed and deleted items are deleted, new and
        ''' changed ones stored. A new item of a child collection gets its parent's ID first.
        ''' </summary>
        Public Overridable Sub Save() Implements IPTGBaseClassCollection.Save
            Dim lDB As FENRIZADataBase = _DB
            lDB.PushTrans(Me.GetType.Name)
            Try
                For Each lItem As T In _Removed
                    lItem.Save()
                Next
                _Removed.Clear()
                For Each lItem As T In _Items.ToList
                    If ParentItem IsNot Nothing AndAlso lItem.IsNew AndAlso lItem.FieldExists(ParentItem.IDFieldName) AndAlso FENRIZALib.Conversion.CIntFromObj(lItem.FieldByName(ParentItem.IDFieldName)) = 0 Then
                        lItem.FieldByName(ParentItem.IDFieldName) = ParentItem.ID
                    End If
                    lItem.Save()
                    If lItem.IsDeleted Then RemoveItem(lItem, False)
                Next
                lDB.PopTrans()
            Catch
                lDB.RollbackTransNow()
                Throw
            End Try
        End Sub
#End Region

#Region "Events"
        Private Sub OnItemChanged(ByVal e As BaseItemChangedEventArgs) Implements ICollectionEvents.OnItemChanged
            RaiseEvent BaseItemChanged(Me, e)
            If ParentItem IsNot Nothing Then ParentItem.OnChildChanged(Me, e)
        End Sub

        Private Sub OnChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Implements ICollectionEvents.OnChildChanged
            RaiseEvent ChildChanged(sender, e)
            If ParentItem IsNot Nothing Then ParentItem.OnChildChanged(sender, e)
        End Sub

        Private Sub OnNewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Implements ICollectionEvents.OnNewChildSaved
            RaiseEvent NewChildSaved(sender, e)
            If ParentItem IsNot Nothing Then ParentItem.OnNewChildSaved(sender, e)
        End Sub

        Private Sub OnChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Implements ICollectionEvents.OnChildAdded
            RaiseEvent ChildAdded(sender, e)
            If ParentItem IsNot Nothing Then ParentItem.OnChildAdded(sender, e)
        End Sub

        Private Sub OnChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Implements ICollectionEvents.OnChildRemoved
            RaiseEvent ChildRemoved(sender, e)
            If ParentItem IsNot Nothing Then ParentItem.OnChildRemoved(sender, e)
        End Sub
#End Region

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            For Each lItem As T In _Items
                lItem.ParentCollection = Nothing
            Next
            Clear()
            ParentItem = Nothing
        End Sub

    End Class

End Namespace
