' FENRIZA.SharedRemoting: pieces its
' callers use (progress events, text replacements of screens, insert script generation,
' reading rows into objects).
Imports System.Reflection
Imports System.Text

Namespace FENRIZA.SharedRemoting

    ''' <summary>How far a long task (Name) has come: Progress of ProgressMax; Tag names the step.</summary>
    Public Class PercentDoneNotificationEventArgs
        Inherits EventArgs
        Public Property Name As String
        Public Property Progress As Integer
        Public Property ProgressMax As Integer
        Public Property Tag As Object
        ''' <summary>What the step does, in words.</summary>
        Public Property Message As String = ""
        ''' <summary>Progress of ProgressMax in percent, as "40%".</summary>
        Public ReadOnly Property ProgressPercentString As String
            Get
                Return If(ProgressMax <= 0, "", (Progress / ProgressMax).ToString("0%"))
            End Get
        End Property
        Public Sub New(ByVal pName As String, ByVal pProgress As Integer, ByVal pProgressMax As Integer, Optional ByVal pTag As Object = Nothing)
            Name = pName
            Progress = pProgress
            ProgressMax = pProgressMax
            Tag = pTag
        End Sub
    End Class

    ''' <summary>A text that replaces, or hides, an element of a screen (kept per form, parent and control).</summary>
    <Serializable()>
    Public Class PersistText
        Public Property FormName As String = ""
        Public Property ParentName As String = ""
        Public Property ParentContainerName As String = ""
        Public Property ControlName As String = ""
        Public Property ControlType As String = ""
        Public Property ElementName As String = ""
        Public Property CurrentText As String = ""
        Public Property TextReplacement As String = ""
        Public Property Hidden As Boolean

        ''' <summary>The name to look the control up by.</summary>
        Public ReadOnly Property FindControlName As String
            Get
                Return ControlName
            End Get
        End Property

        ''' <summary>The container itself when it has that name, and every control of that name within it.</summary>
        Public Shared Function FindControl(ByVal pContainer As System.Windows.Forms.Control, ByVal pName As String) As List(Of System.Windows.Forms.Control)
            Dim lResult As New List(Of System.Windows.Forms.Control)
            If pContainer Is Nothing OrElse String.IsNullOrEmpty(pName) Then Return lResult
            If String.Equals(pContainer.Name, pName, StringComparison.OrdinalIgnoreCase) Then lResult.Add(pContainer)
            lResult.AddRange(pContainer.Controls.Find(pName, True))
            Return lResult
        End Function

        ''' <summary>A control's name, or its type's name when the name is empty or only digits.</summary>
        Public Shared Function GetControlName(ByVal pControl As System.Windows.Forms.Control) As String
            If pControl Is Nothing Then Return ""
            Return If(StripNumbersFromText(pControl.Name) = "", pControl.GetType.Name, pControl.Name)
        End Function

        Public Shared Function StripNumbersFromText(ByVal pText As String) As String
            Return New String(If(pText, "").Where(Function(c) Not Char.IsDigit(c)).ToArray)
        End Function
    End Class

    ''' <summary>Writes INSERT statements that recreate the rows of a query in another database.</summary>
    Public Class InsertGenerate
        Private ReadOnly _Source As DataTable
        Private ReadOnly _TableName As String
        Private ReadOnly _Excluded As Microsoft.VisualBasic.Collection

        ''' <summary>A column whose value, when a row with it already exists, skips the row.</summary>
        Public Property ExistsField As String = ""

        Public Sub New(ByVal pDBType As FENRIZALib.DatabaseSettings.DBTypeEnum, ByVal pSource As DataTable, ByVal pTableName As String, ByVal pExcludedColumns As Microsoft.VisualBasic.Collection)
            _Source = pSource
            _TableName = pTableName
            _Excluded = pExcludedColumns
        End Sub

        Public Function Generate() As String
            Dim lColumns = _Source.Columns.Cast(Of DataColumn).Where(Function(c) _Excluded Is Nothing OrElse Not _Excluded.Contains(c.ColumnName)).ToList
            Dim sb As New StringBuilder
            For Each lRow As DataRow In _Source.Rows
                Dim lInsert As String = "INSERT INTO " & _TableName & " (" & String.Join(", ", lColumns.Select(Function(c) "[" & c.ColumnName & "]")) & ") VALUES (" & String.Join(", ", lColumns.Select(Function(c) Literal(lRow(c)))) & ")"
                If ExistsField <> "" AndAlso _Source.Columns.Contains(ExistsField) Then
                    sb.AppendLine("IF NOT EXISTS (SELECT 1 FROM " & _TableName & " WHERE [" & ExistsField & "] = " & Literal(lRow(ExistsField)) & ")")
                    sb.Append("    ")
                End If
                sb.AppendLine(lInsert)
            Next
            Return sb.ToString
        End Function

        Private Shared Function Literal(ByVal pValue As Object) As String
            If pValue Is Nothing OrElse TypeOf pValue Is DBNull Then Return "NULL"
            If TypeOf pValue Is Boolean Then Return If(CBool(pValue), "1", "0")
            If TypeOf pValue Is Date Then Return "'" & CDate(pValue).ToString("yyyy-MM-dd HH:mm:ss.fff") & "'"
            If TypeOf pValue Is Byte() Then Return "0x" & BitConverter.ToString(CType(pValue, Byte())).Replace("-", "")
            If TypeOf pValue Is String OrElse TypeOf pValue Is Guid OrElse TypeOf pValue Is Char Then Return "N'" & pValue.ToString.Replace("'", "''") & "'"
            Return Convert.ToString(pValue, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    Public NotInheritable Class Utilities
        ''' <summary>One new TItem a row, its public properties set from the columns of the same name (any case).</summary>
        Public Shared Function ReaderToCoreObjectCollection(Of TList As {ICollection(Of TItem), New}, TItem As New)(ByVal pReader As IDataReader) As TList
            Dim lResult As New TList
            Dim lProps As New Dictionary(Of Integer, PropertyInfo)
            For i As Integer = 0 To pReader.FieldCount - 1
                Dim lProp As PropertyInfo = GetType(TItem).GetProperty(pReader.GetName(i), BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If lProp IsNot Nothing AndAlso lProp.CanWrite Then lProps(i) = lProp
            Next
            Using pReader
                Do While pReader.Read
                    Dim lItem As New TItem
                    For Each lPair In lProps
                        lPair.Value.SetValue(lItem, FENRIZALib.Shared.FilterDBNull(lPair.Value.PropertyType, pReader.GetValue(lPair.Key)), Nothing)
                    Next
                    lResult.Add(lItem)
                Loop
            End Using
            Return lResult
        End Function
    End Class

End Namespace

Namespace FENRIZA.SharedRemoting

    ''' <summary>How a new image goes into a document: added to it, in place of one page, or of all.</summary>
    Public Enum ReplaceModes
        None = 0
        Add = 1
        ReplacePage = 2
        ReplaceAll = 3
    End Enum

End Namespace
