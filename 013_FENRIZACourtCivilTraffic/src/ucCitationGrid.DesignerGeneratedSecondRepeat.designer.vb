<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCitationGrid
  Inherits System.Windows.Forms.UserControl

End Class
