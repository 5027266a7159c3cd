' Declares a class that cannot be inherited and holds only an empty public constructor.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Constants
Imports FENRIZA.Court.Data
Imports FENRIZA.Court.CourtFunctions
Imports FENRIZA.SharedRemoting

Public NotInheritable Class bStatute

    Public Sub New()

    End Sub

End Class
