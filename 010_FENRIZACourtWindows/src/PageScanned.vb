''' <summary>
''' Delegate signature that passes one System.Drawing.Image and returns nothing.
''' </summary>
Public Delegate Sub PageScanned(ByVal img As System.Drawing.Image)
