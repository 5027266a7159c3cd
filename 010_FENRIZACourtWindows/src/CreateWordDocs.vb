''' <summary>
''' Delegate signature for a procedure that takes a single file name String and returns nothing.
''' </summary>
Public Delegate Sub delCreateWordDocs(ByVal pfilename As String)
