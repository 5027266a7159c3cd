' List actions: an action of the case list (cAction) runs its tasks' queries for each chosen case,
' with the values of the case's row (cActionListInfo, one cActionColumnInfo a column) as the
' queries' fields. Also the short party items of the combo boxes (cPartyComboItem).
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' One column of a case list row: its source name, and for a "Table.FieldID" column the table,
    ''' the field and the row's ID of it; for a plain column the field is its name and Value its text.
    ''' </summary>
    Public Class cActionColumnInfo
        Public Property SourceField As String
        Public Property TableName As String
        Public Property FieldName As String
        Public Property ForeignID As Integer
        Public Property Value As String

        Public Sub New(ByVal pSourceField As String, ByVal pTableName As String, ByVal pFieldName As String, ByVal pForeignID As Integer, ByVal pValue As String)
            SourceField = pSourceField : TableName = If(pTableName, "") : FieldName = pFieldName : ForeignID = pForeignID : Value = If(pValue, "")
        End Sub

        ''' <summary>The value a query field gets: the foreign row's ID, else the column's text.</summary>
        Public ReadOnly Property FieldValue As String
            Get
                Return If(TableName <> "", CStr(ForeignID), Value)
            End Get
        End Property
    End Class

    ''' <summary>A chosen case of the list with the values of its row.</summary>
    Public Class cActionListInfo
        Public Property CaseObject As cCase
        Public Property Columns As List(Of cActionColumnInfo)

        Public Sub New(ByVal pCase As cCase, ByVal pColumns As List(Of cActionColumnInfo))
            CaseObject = pCase : Columns = If(pColumns, New List(Of cActionColumnInfo))
        End Sub
    End Class

    Partial Public Class cAction

        ''' <summary>
        ''' Runs each task's query once a case, in task order: the query's fields are taken from
        ''' the case, then from the row's columns of the same name; returns the number of runs.
        ''' </summary>
        Public Function PerformActionMultiCases(ByVal pCases As List(Of cActionListInfo)) As Integer
            Dim lRuns As Integer = 0
            Dim lGlobals As cGlobal = If(FENRIZABaseClassItem.GlobalClass, CourtDataLayer.GlobalsShared)
            For Each lTask As cActionTask In ActionTasks.OrderBy(Function(t) t.ActionTaskID)
                Dim lQuery As cQuery = Nothing
                If lGlobals IsNot Nothing Then lQuery = lGlobals.Queries.FirstOrDefault(Function(q) q.ID = lTask.RunQueryID)
                If lQuery Is Nothing Then
                    lQuery = New cQuery(_DB)
                    If lQuery.Load(lTask.RunQueryID) = 0 Then Continue For
                End If
                For Each lInfo As cActionListInfo In pCases
                    lQuery.ClearQueryFieldValues()
                    lQuery.LoadQueryFieldsFromItem(lInfo.CaseObject)
                    For Each lColumn As cActionColumnInfo In lInfo.Columns
                        Dim lField As cQueryField = lQuery.GetQueryField(lColumn.FieldName)
                        If lField Is Nothing Then lField = lQuery.GetQueryField(lColumn.SourceField)
                        If lField Is Nothing Then Continue For
                        lField.FieldValue = lColumn.FieldValue
                        lField.FieldValueSet = True
                    Next
                    lQuery.RunQuery(Nothing, Nothing)
                    lRuns += 1
                Next
            Next
            Return lRuns
        End Function

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>A party as a combo box shows it.</summary>
    Public Class cPartyComboItem
        Public Property PartyID As Integer
        Public Property DisplayName As String = ""

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Partial Public Class cGlobal
        ''' <summary>The active officers as combo items, by name.</summary>
        Public ReadOnly Property PartyOfficers_ActiveCombo As List(Of cPartyComboItem)
            Get
                Return PartyOfficers_Active.Select(Function(p) New cPartyComboItem With {.PartyID = p.ID, .DisplayName = p.DisplayName}).OrderBy(Function(p) p.DisplayName).ToList
            End Get
        End Property
    End Class

End Namespace
