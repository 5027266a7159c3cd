''' <summary>
''' Adds no members of its own beyond FENRIZAUserControl and the designer part.
''' </summary>
Public Class ucPartyNamesGrid
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

End Class
