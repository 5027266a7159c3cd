Partial Class ucCitationGrid
    Inherits System.Windows.Forms.UserControl

    Private WithEvents ugbCitation As Infragistics.Win.Misc.UltraGroupBox
End Class
