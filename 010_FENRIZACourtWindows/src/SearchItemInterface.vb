''' <summary>
''' Contract for one search parameter: question, value and field name Strings, plus a
''' System.Data.DbType for the field.
''' </summary>
Public Interface SearchItemInterface
    Property ParamQuestion As String
    Property ParamValue As String
    Property ParamFieldName As String
    Property ParamFieldType As System.Data.DbType

End Interface
