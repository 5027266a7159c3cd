''' <summary>
''' Two-member enumeration with explicit values, Expression as 0 and If_Then as 1, so Expression is
''' the type's default value.
''' </summary>
Public Enum ExpressionType
    [Expression] = 0
    If_Then = 1
End Enum
