''' <summary>
''' Callback signature that takes an integer case ID and a tab name and returns a Boolean.
''' </summary>
Public Delegate Function OpenThisCase(pCaseID As Integer, pTabName As String) As Boolean
