''' <summary>
''' Exposes a display class name and a lookup value field name.
''' </summary>
Public Interface IPTGDisplayFieldSupport
    Property FENRIZADisplayClass() As String
    Property FENRIZALookupValueField() As String
End Interface
