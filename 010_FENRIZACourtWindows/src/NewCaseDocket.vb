''' <summary>
''' Delegate signature that takes one Integer, named caseDocketID, and returns nothing.
''' </summary>
Public Delegate Sub NewCaseDocket(caseDocketID As Integer)
