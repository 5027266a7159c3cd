' Drives multi-print report runs. For each query field of type MultiPrint it gathers candidate
' items, then either reuses a saved pipe-separated list of IDs or lets the user pick, and turns
' the picks into a numbered sequence of runs. Setting Query rebuilds the candidate lists through
' Setup, and GetMultiItemList reads QuerySaveHeader, so the header must be assigned first. Fields
' marked Each keep their candidates and their picks in separate lists, and each combination of
' their picks is one run. Fields marked All are narrowed in place. SelectItems must run before
' RunCount or SelectedItems give useful results.
#Region "Imports"
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Text
#End Region

Public Class cMultiReport
	Implements IDisposable

#Region " Methods "
	''' <summary>
	''' Candidate items for each Each field, keyed by QueryFieldID. SelectItemsSingle reads from
	''' these lists but never removes from them.
	''' </summary>
	Private _selectcol As New SortedList(Of Integer, List(Of FENRIZABaseClassItem))
	''' <summary>
	''' The query field behind each entry in _selectcol, added under the same key at the same time.
	''' </summary>
	Private _selectedColQuery As New SortedList(Of Integer, cQueryField)
	''' <summary>
	''' Items for each All field, keyed by QueryFieldID. SelectItemsMulti removes unchosen items
	''' from these lists in place.
	''' </summary>
	Private _multiPrintAllList As New SortedList(Of Integer, List(Of FENRIZABaseClassItem))
	''' <summary>
	''' Items picked for each Each field. The list sizes set RunCount, and the order of items in
	''' each list sets which item a given run number gets.
	''' </summary>
	Private _selectedcol As New SortedList(Of Integer, List(Of FENRIZABaseClassItem))
	''' <summary>
	''' Divisor per key used by DetermineIndex. It is built lazily by SelectedItems and reset to
	''' Nothing only by Setup, so later changes to the selections are not reflected.
	''' </summary>
	Private factors As SortedList(Of Integer, Integer) = Nothing
	Private _query As cQuery = Nothing
    Private _itemsselected As Boolean = False
    Private _QuerySaveHeader As cQuerySaveHeader

    ''' <summary>
    ''' QuerySaveHeader is set before Query because the Query setter runs Setup, which reaches
    ''' GetMultiItemList with Me.QuerySaveHeader to resolve a missing source object.
    ''' </summary>
    Public Sub New(ByVal pquery As cQuery, ByVal qsh As cQuerySaveHeader)
        MyBase.New()
        Me.QuerySaveHeader = qsh
        Me.Query = pquery
    End Sub

    Public Event UserCancelledDuringMultiSelect(ByVal sender As Object, ByVal e As EventArgs)
	Public ReadOnly Property MultiPrintAllList() As SortedList(Of Integer, List(Of FENRIZABaseClassItem))
		Get
			Return _multiPrintAllList
		End Get
	End Property

	Public ReadOnly Property Enabled() As Boolean
		Get
			' True once Setup found at least one Each field. All fields do not count here.
			Return (_selectcol.Count > 0)
		End Get
	End Property

	Public Property Query() As cQuery
		Get
			Return _query
		End Get
		Set(ByVal Value As cQuery)
			' Assigning a query, including Nothing, discards all gathered lists, selections and
			' cached factors.
			_query = Value
			Setup()
		End Set
	End Property
    Public Property QuerySaveHeader() As cQuerySaveHeader
        Get
            Return _QuerySaveHeader
        End Get
        Set(ByVal Value As cQuerySaveHeader)
            _QuerySaveHeader = Value
        End Set
    End Property

	Public ReadOnly Property MultiRunCollection() As SortedList(Of Integer, List(Of FENRIZABaseClassItem))
		Get
			Return _selectcol
		End Get
	End Property

	''' <summary>
	''' Product of the picked-item counts over all Each fields. For counts 2 and 3 it returns 6. One
	''' empty list gives 0, and no Each fields at all also gives 0.
	''' </summary>
	Public ReadOnly Property RunCount() As Integer
		Get
			Dim val As Integer = 0, oldval As Integer = 0
			For Each key As Integer In _selectedcol.Keys
				val = _selectedcol(key).Count
				If val = 0 Then
					oldval = 0
					Exit For
				ElseIf oldval = 0 Then
					oldval = val
				Else
					oldval = oldval * val
				End If
			Next
			Return oldval
		End Get
	End Property

	''' <summary>
	''' Clears every collection and the cached factors, then rebuilds candidate lists for each
	''' MultiPrint field of the current query. Fields with other options are ignored.
	''' </summary>
	Private Sub Setup()
		_multiPrintAllList.Clear()
		_selectedColQuery.Clear()
		_selectcol.Clear()
		_selectedcol.Clear()
		If Not Me.factors Is Nothing Then
			Me.factors.Clear()
			Me.factors = Nothing
		End If
		If Not _query Is Nothing Then
			For Each f As cQueryField In Query.QueryFields
				If String.Compare(f.FieldType, "MultiPrint", True) = 0 Then
					Select Case f.MultiPrintOption
						Case cQueryField.eMultiPrintBehavior.Each
                            If Not _selectcol.ContainsKey(f.ID) Then
                                AddMultiSelect(f, Query)
                            End If
						Case cQueryField.eMultiPrintBehavior.All
                            If Not _multiPrintAllList.ContainsKey(f.ID) Then
                                AddMultiSelect(f, Query)
                            End If
					End Select
				End If
			Next
		End If
	End Sub

    Public Sub AddMultiSelect(ByVal pqueryField As cQueryField, ByVal pquery As cQuery)
        Dim m As List(Of FENRIZABaseClassItem) = cMultiReport.GetMultiItemList(pqueryField, pquery, Me.QuerySaveHeader)
        ' Any option other than All goes to the Each collections. SortedList.Add throws if the
        ' QueryFieldID key is already present.
        If pqueryField.MultiPrintOption <> cQueryField.eMultiPrintBehavior.All Then
            _selectcol.Add(pqueryField.QueryFieldID, m)
            _selectedColQuery.Add(pqueryField.QueryFieldID, pqueryField)
        Else
            _multiPrintAllList.Add(pqueryField.QueryFieldID, m)
        End If
    End Sub

    ''' <summary>
    ''' The candidate list comes from one of three sources, in this order. If the global property
    ''' holds a "{{" expression, it is evaluated against the field's source object. If the global
    ''' property is any other non-blank text, it names a global collection. If the global property
    ''' is blank, the items are the child collections of the source object whose type is the object
    ''' type of the linked query field. The result is then filtered by the conditional compare.
    ''' </summary>
    Public Shared Function GetMultiItemList(ByRef pqueryField As cQueryField, ByVal pquery As cQuery, ByVal qsh As cQuerySaveHeader) As List(Of FENRIZABaseClassItem)
        Dim retlist As New List(Of FENRIZABaseClassItem)
        If pqueryField.MultiPrintGlobalProperty.Trim.Length > 0 Then
            Dim pco As IPTGBaseClassCollection
            If pqueryField.MultiPrintGlobalProperty.Contains("{{") Then
                Using pp As New FENRIZALib.FENRIZAParser(False, False)
                pp.OwnerObject = pqueryField.SourceObject
                pp.Text = pqueryField.MultiPrintGlobalProperty
                ' The list stays empty if the expression does not evaluate to a collection.
                pco = TryCast(pp.Eval(False, "", Nothing), IPTGBaseClassCollection)
                If Not pco Is Nothing Then
                    For Each item As FENRIZABaseClassItem In pco.InnerList
                        retlist.Add(item)
                    Next
                End If
                End Using
            Else
                pco = pqueryField.GlobalClass.GetGlobalCollection(pqueryField.MultiPrintGlobalProperty)

                For Each item As FENRIZABaseClassItem In pco.InnerList
                    retlist.Add(item)
                Next
            End If
        Else
            'dynamic collection
            Dim qf As cQueryField = pquery.QueryFields.GetByID(pqueryField.MultiPrintQueryFieldID)
            ' pqueryField is ByRef and its SourceObject is filled from the save header's parent
            ' item. The field passed in keeps that object for later calls.
            If pqueryField.SourceObject Is Nothing Then
                If Not qsh Is Nothing Then
                    If Not qsh.ParentCollection Is Nothing Then
                        pqueryField.SourceObject = qsh.ParentCollection.ParentItem
                    End If
                End If
            End If
            If Not qf Is Nothing Then
                If Not pqueryField.SourceObject Is Nothing Then
                    Dim pobj As FENRIZABaseClassItem = pqueryField.SourceObject
                    Dim t As Type = cGlobal.GetTypeByFullName(qf.FieldObject)
                    ' Every collection returned for the type is flattened into retlist.
                    Dim plist As List(Of IPTGBaseClassCollection) = pobj.GetChildCollection(t, True)
                    For Each pco As IPTGBaseClassCollection In plist
                        For Each item As FENRIZABaseClassItem In pco.InnerList
                            retlist.Add(item)
                        Next
                    Next
                End If
            End If
        End If

        If pqueryField.MultiPrintConditionalCompare.Trim.Length > 0 Then
            'Need to loop through each item and determine whether it matches the condition
            'criteria.  If not, it is removed from the list.
            Using pp As New FENRIZALib.FENRIZAParser(False, False)
                pp.Text = pqueryField.MultiPrintConditionalCompare.Trim
                ' Walks backward so that RemoveAt does not shift items that have not been checked
                ' yet. The parser's owner is switched to each item before it is compared.
                For i As Integer = retlist.Count - 1 To 0 Step -1
                    pp.OwnerObject = retlist(i)
                    If Not cAutoDocketField.Compare(pqueryField.MultiPrintConditionalCompare, retlist(i), TryCast(pqueryField.SourceObject, cCase), pqueryField.GlobalClass, pqueryField, pp) Then
                        retlist.RemoveAt(i)
                    End If
                Next
            End Using
        End If
        Return retlist
    End Function

    ''' <summary>
    ''' runcountnumber is 1-based. For each Each field it returns the single item that this run
    ''' uses.
    ''' </summary>
    Public Function SelectedItems(ByVal runcountnumber As Integer) As SortedList(Of Integer, FENRIZABaseClassItem)
        If Me.factors Is Nothing Then
            DetermineFactors()
        End If

        Dim sl As New SortedList(Of Integer, FENRIZABaseClassItem)
        For Each key As Integer In Me.factors.Keys
            sl.Add(key, _selectedcol(key)(DetermineIndex(key, runcountnumber)))
        Next
        Return sl
    End Function

    ''' <summary>
    ''' First stores the running product of list sizes per key, then replaces each entry with total
    ''' divided by that running product. With key 10 holding 2 items and key 20 holding 3, the
    ''' running products are 2 and 6, the total is 6, and the factors become 3 and 1. The last key
    ''' therefore changes fastest between runs.
    ''' </summary>
    Public Sub DetermineFactors()
        Me.factors = New SortedList(Of Integer, Integer)
        Dim val As Integer = 1, key As Integer = 0
        For i As Integer = 0 To _selectedcol.Keys.Count - 1
            key = _selectedcol.Keys(i)
            val = val * _selectedcol(key).Count
            Me.factors.Add(key, val)
        Next
        For i As Integer = 0 To Me.factors.Keys.Count - 1
            key = Me.factors.Keys(i)
            If Me.factors(key) <> 0 Then
                Me.factors(key) = CIntFromObj(val / Me.factors(key))
            Else
                Me.factors(key) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Index is (ceiling of run / factor minus 1) mod list size. With factors 3 and 1 and sizes 2
    ''' and 3, runs 1 to 6 give indexes 0,0,0,1,1,1 for the first key and 0,1,2,0,1,2 for the second
    ''' key.
    ''' </summary>
    Private Function DetermineIndex(ByVal key As Integer, ByVal runcountnumber As Integer) As Integer
        Return CIntFromObj(((Math.Ceiling(runcountnumber / Me.factors(key)) - 1) Mod _selectedcol(key).Count))
    End Function

    Public Sub SelectItems()
        ' Guarded so that the prompts appear only once per instance. Setup does not reset this
        ' flag.
        If Not Me._itemsselected Then
            For Each key As Integer In _selectcol.Keys
                SelectItems(key, False)
            Next
            For Each key As Integer In _multiPrintAllList.Keys
                SelectItems(key, True)
            Next
            Me._itemsselected = True
        End If
    End Sub

    Public Sub SelectItems(ByVal key As Integer, ByVal forAll As Boolean)
        If forAll Then
            SelectItemsMulti(key, forAll)
        Else
            SelectItemsSingle(key)
        End If
    End Sub
    ''' <summary>
    ''' Writes the chosen IDs into qs joined by "|". For example, IDs 5 and 9 give "5|9". When
    ''' exactly one ID results and qs has no source table yet, that ID also becomes SourceTableID.
    ''' Lookups here use multiQF.ID as the key.
    ''' </summary>
    Public Sub SetEnteredValue(ByVal multiQF As cQueryField, ByVal qs As cQuerySave)
        If Not multiQF Is Nothing Then
            Select Case multiQF.MultiPrintOption
                Case cQueryField.eMultiPrintBehavior.Each
                    If _selectedcol.ContainsKey(multiQF.ID) Then
                        Dim sb As New StringBuilder
                        For Each oitem As IPTGBaseClassItem In _selectedcol(multiQF.ID)
                            sb.AppendFormat("{0}{1}", If(sb.Length > 0, "|", ""), oitem.ID)
                        Next
                        qs.EnteredValue = sb.ToString
                        If qs.SourceTableID = 0 AndAlso Not qs.EnteredValue.Contains("|") Then
                            qs.SourceTableID = CIntFromObj(qs.EnteredValue)
                        End If
                        sb.Length = 0
                        sb = Nothing
                    End If
                Case cQueryField.eMultiPrintBehavior.All
                    If MultiPrintAllList.ContainsKey(multiQF.ID) Then
                        Dim sb As New StringBuilder
                        For Each oitem As IPTGBaseClassItem In MultiPrintAllList(multiQF.ID)
                            sb.AppendFormat("{0}{1}", If(sb.Length > 0, "|", ""), oitem.ID)
                        Next
                        qs.EnteredValue = sb.ToString
                        If qs.SourceTableID = 0 AndAlso Not qs.EnteredValue.Contains("|") Then
                            qs.SourceTableID = CIntFromObj(qs.EnteredValue)
                        End If
                        sb.Length = 0
                        sb = Nothing
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Narrows the list for key in place, either to the IDs already saved in the matching
    ''' cQuerySave or to the rows the user keeps in the dialog. The matching cQuerySave is the one
    ''' whose QueryFieldID equals this field's MultiPrintQueryFieldID.
    ''' </summary>
    Public Sub SelectItemsMulti(ByVal key As Integer, ByVal forAll As Boolean)
        Dim searchcollection As SortedList(Of Integer, List(Of FENRIZABaseClassItem))
        If forAll Then
            searchcollection = _multiPrintAllList
        Else
            searchcollection = _selectcol
        End If
        If Not searchcollection.ContainsKey(key) Then
            searchcollection.Add(key, New List(Of FENRIZABaseClassItem))
        End If
        'First step is to check the query save header to see if they already have an enter value. If so, use it
        Dim hasEV As Boolean = False
        If Not Me.QuerySaveHeader Is Nothing Then
            Dim qs As cQuerySave = (From x As cQuerySave In Me.QuerySaveHeader.QuerySaves
                                  Where x.QueryFieldID = Me.Query.QueryFields.Item(key).MultiPrintQueryFieldID).FirstOrDefault
            If Not qs Is Nothing Then
                If qs.EnteredValue.Trim.Length > 0 Then
                    Dim spliton() As String = Split(qs.EnteredValue, "|")
                    For i As Integer = searchcollection(key).Count - 1 To 0 Step -1
                        ' IDs are compared as strings against the tokens split on "|". A non-blank
                        ' saved value suppresses the dialog, even when none of its tokens match an
                        ' item.
                        If Not spliton.Contains(searchcollection(key).ElementAt(i).ID.ToString) Then
                            searchcollection(key).RemoveAt(i)
                        End If
                    Next
                    hasEV = True

                End If
            End If
        End If
        If Not hasEV Then
            Using ofrm As New frmSelectItems(Me.Query.QueryFields.Item(key), searchcollection(key))
                With ofrm
                    .Text &= " (For" & If(forAll, "All", "Each") & ")"
                End With
                If ofrm.ShowDialog = DialogResult.OK Then
                    Dim i As Integer
                    For i = searchcollection(key).Count - 1 To 0 Step -1
                        If Not ofrm.SelectedItems.Contains(searchcollection(key)(i).ID) Then
                            searchcollection(key).RemoveAt(i)
                        End If
                    Next
                Else
                    ' On cancel the list is left unnarrowed and the saved value is not updated.
                    ' Listeners of the event decide how to stop the run.
                    RaiseEvent UserCancelledDuringMultiSelect(Me, EventArgs.Empty)
                    Exit Sub
                End If
            End Using
            If Not Me.QuerySaveHeader Is Nothing Then
                Dim qs As cQuerySave = (From x As cQuerySave In Me.QuerySaveHeader.QuerySaves
                                      Where x.QueryFieldID = Me.Query.QueryFields.Item(key).MultiPrintQueryFieldID).FirstOrDefault
                If Not qs Is Nothing Then
                    Dim sb As New StringBuilder
                    For Each oitem As IPTGBaseClassItem In searchcollection(key)
                        sb.AppendFormat("{0}{1}", If(sb.Length > 0, "|", ""), oitem.ID)
                    Next
                    ' Stores the surviving IDs so that a later run with this save header skips the
                    ' dialog.
                    qs.EnteredValue = sb.ToString
                    sb.Length = 0
                    sb = Nothing
                End If
                qs = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills _selectedcol(key) from the candidates in _selectcol(key), either from the saved IDs or
    ''' from the grid rows the user ticked. The candidate list itself is left whole.
    ''' </summary>
    Public Sub SelectItemsSingle(ByVal key As Integer)
        If Not _selectedcol.ContainsKey(key) Then
            _selectedcol.Add(key, New List(Of FENRIZABaseClassItem))
        End If
        'First step is to check the query save header to see if they already have an enter value. If so, use it
        Dim hasEV As Boolean = False
        If Not Me.QuerySaveHeader Is Nothing Then
            Dim qs As cQuerySave = (From x As cQuerySave In Me.QuerySaveHeader.QuerySaves
                                  Where x.QueryFieldID = Me.Query.QueryFields.Item(key).MultiPrintQueryFieldID).FirstOrDefault
            If Not qs Is Nothing Then
                If qs.EnteredValue.Trim.Length > 0 Then
                    Dim spliton() As String = Split(qs.EnteredValue, "|")
                    ' Walks backward, so items matched from a saved value are added in the reverse
                    ' of candidate order. That reversed order is the order DetermineIndex indexes
                    ' into.
                    For i As Integer = _selectcol(key).Count - 1 To 0 Step -1
                        If spliton.Contains(_selectcol(key).ElementAt(i).ID.ToString) Then
                            _selectedcol(key).Add(_selectcol(key).ElementAt(i))
                        End If
                    Next
                    hasEV = True
                End If
            End If
        End If
        If Not hasEV Then
            Using ofrm As New frmSelectItems(Me.Query.QueryFields.Item(key), _selectcol(key))
                If ofrm.ShowDialog = DialogResult.OK Then
                    For Each row As C1.Win.C1FlexGrid.Row In ofrm.fg.Rows
                        ' Only rows whose "select" cell is true and that carry an item in UserData
                        ' are taken.
                        If CBoolFromObj(row.Item("select")) AndAlso Not row.UserData Is Nothing Then
                            _selectedcol(key).Add(TryCast(row.UserData, FENRIZABaseClassItem))
                        End If
                    Next
                End If
            End Using

            ' This write-back runs whether or not the dialog returned OK. After a cancel the list
            ' is empty and an empty value is stored.
            If Not Me.QuerySaveHeader Is Nothing Then
                Dim qs As cQuerySave = (From x As cQuerySave In Me.QuerySaveHeader.QuerySaves
                                      Where x.QueryFieldID = Me.Query.QueryFields.Item(key).MultiPrintQueryFieldID).FirstOrDefault
                If Not qs Is Nothing Then
                    Dim sb As New StringBuilder
                    For Each oitem As IPTGBaseClassItem In _selectedcol(key)
                        sb.AppendFormat("{0}{1}", If(sb.Length > 0, "|", ""), oitem.ID)
                    Next
                    qs.EnteredValue = sb.ToString
                    sb.Length = 0
                    sb = Nothing
                End If
                qs = Nothing
            End If
        End If
    End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' Set at the end of every Dispose call, so cleanup runs only once.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            For Each key As Integer In _selectcol.Keys
                _selectcol(key).Clear()
            Next
            _selectcol.Clear()
            ' Setting Query to Nothing runs Setup, which also clears the All lists, the selections
            ' and the factors.
            Me.Query = Nothing
            Me.QuerySaveHeader = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


#End Region
#End Region
End Class
