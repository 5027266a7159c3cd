Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCitationGrid
    Implements ICitationControl

End Class
