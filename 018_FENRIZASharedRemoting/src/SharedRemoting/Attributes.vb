' FENRIZA.SharedRemoting: the attributes that
' business classes carry and the screens read back by reflection.
Namespace FENRIZA.SharedRemoting.Attributes

    ''' <summary>Names the table a business class is stored in.</summary>
    <AttributeUsage(AttributeTargets.Class, Inherited:=True)>
    Public Class FENRIZATableInfo
        Inherits Attribute

        Public Property TableName As String
        Public Property SingleClassName As String
        Public Property Description As String
        Public Property IsAdminClass As Boolean

        Public Sub New(ByVal pTableName As String, Optional ByVal pSingleClassName As String = "", Optional ByVal pDescription As String = "", Optional ByVal pIsAdminClass As Boolean = False)
            TableName = pTableName
            SingleClassName = pSingleClassName
            Description = pDescription
            IsAdminClass = pIsAdminClass
        End Sub

        ''' <summary>The single item's name: SingleClassName, else the table name without "tbl".</summary>
        Public Function GetSingleName() As String
            If Not String.IsNullOrEmpty(SingleClassName) Then Return SingleClassName
            If TableName IsNot Nothing AndAlso TableName.StartsWith("tbl", StringComparison.OrdinalIgnoreCase) Then Return TableName.Substring(3)
            Return TableName
        End Function
    End Class

    ''' <summary>Marks a property that is a column of the class's table.</summary>
    <AttributeUsage(AttributeTargets.Property, Inherited:=True)>
    Public Class DBColumn
        Inherits Attribute

        Public Property NativeType As String
        Public Property MaxLength As Integer
        Public Property ColumnType As String
        Public Property Description As String
        Public Property OBTS As Boolean

        Public Sub New(Optional ByVal pNativeType As String = "", Optional ByVal pMaxLength As Integer = 0, Optional ByVal pDescription As String = "")
            NativeType = pNativeType
            MaxLength = pMaxLength
            Description = pDescription
        End Sub
    End Class

    ''' <summary>Marks a property holding the child collection of a linked table.</summary>
    <AttributeUsage(AttributeTargets.Property, Inherited:=True)>
    Public Class ForeignKeyTable
        Inherits Attribute

        Public Property LinkedTableName As String
        Public Property LinkedFieldName As String

        Public Sub New(ByVal pLinkedTableName As String, Optional ByVal pLinkedFieldName As String = "")
            LinkedTableName = pLinkedTableName
            LinkedFieldName = pLinkedFieldName
        End Sub
    End Class

End Namespace
