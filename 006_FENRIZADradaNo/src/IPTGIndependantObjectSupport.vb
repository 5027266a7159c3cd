''' <summary>
''' Exposes a selected object and the name of its value field.
''' </summary>
Public Interface IPTGIndependantObjectSupport
    Property FENRIZASelectedObject() As Object
    Property FENRIZAValueFieldName() As String
End Interface
