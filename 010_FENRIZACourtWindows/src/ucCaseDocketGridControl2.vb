' Declares a class that has no members; its designer region is empty.
Imports Infragistics.Win.UltraWinToolbars

Public Class ucCaseDocketGridControl2

#Region " Windows Form Designer generated code "

#End Region

End Class
