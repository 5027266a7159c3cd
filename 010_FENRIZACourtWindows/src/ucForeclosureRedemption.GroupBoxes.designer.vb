Partial Class ucForeclosureRedemption
    Inherits DradaNo.FENRIZABaseSingleUC

    Private WithEvents ugbRedemptionPartyDetails As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbRedemptionParties As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbRedemptionFiguresWorksheet As Infragistics.Win.Misc.UltraGroupBox
End Class
