Imports FENRIZA.Court.CourtControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCitationGrid
    Inherits System.Windows.Forms.UserControl
    Implements FENRIZA.Court.Business.ICitationControl

End Class
