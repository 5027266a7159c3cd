Imports Infragistics.Win

Partial Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

End Class
