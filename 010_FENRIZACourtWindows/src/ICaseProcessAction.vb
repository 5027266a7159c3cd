''' <summary>
''' Contract for a docked, named Windows Forms view of one cCaseProcessAction. It exposes
''' visibility, bring-to-front and docking, operations on case charges, and a Save that returns an
''' Integer. It also covers printing a report by query ID and loading cases, where LoadCases treats
''' an omitted ID list as Nothing.
''' </summary>
Public Interface ICaseProcessAction
    Property Name As String
    Property VisibleState As Boolean
    Sub BringToFrontCall()
    Property Dock As System.Windows.Forms.DockStyle
    ReadOnly Property CaseProcessAction As FENRIZA.Court.Business.cCaseProcessAction
    Sub SaveCaseCharges()
    Sub SetCharges()
    Function GetCaseChargesCount() As Integer
    Function Save() As Integer
    Function PrintReport(ByVal queryID As Integer, Optional ByVal showDialog As Boolean = True, Optional ByVal printWithoutDialog As Boolean = False) As FENRIZA.Court.Business.cQuerySaveHeader
    ReadOnly Property MultipleCasesListed As Boolean
    Sub LoadCases(Optional ByVal id As List(Of Integer) = Nothing)
    Function IsCaseInList(ByVal id As Integer) As Boolean
End Interface
