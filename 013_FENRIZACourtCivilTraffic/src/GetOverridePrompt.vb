''' <summary>
''' Callback signature that takes a Business.cDocument and an override type string and returns a
''' Boolean.
''' </summary>
Public Delegate Function GetOverridePrompt(doc As Business.cDocument, overrideType As String) As Boolean
