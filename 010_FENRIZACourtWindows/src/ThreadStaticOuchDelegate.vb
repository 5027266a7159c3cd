''' <summary>
''' Delegate signature that takes a Word interop Document and a cCaseProcessAction and returns a
''' Boolean.
''' </summary>
Public Delegate Function ThreadStaticOuchDelegate(ByVal WordDoc As Microsoft.Office.Interop.Word.Document, _
                                                     ByVal activeProcess As Business.cCaseProcessAction) As Boolean
