''' <summary>
''' Integer enumeration where ASC is 0 and therefore the default, and DESC is 1.
''' </summary>
Public Enum enumDocketSortDirection As Integer
    ASC
    DESC
End Enum
