''' <summary>
''' Ticks the case's petitions that a process action belongs to. A petition starts ticked when it
''' is already linked to the action; Output holds every petition with its tick after OK, for the
''' caller to add and remove the links.
''' </summary>
Public Class frmCaseProcessActionPetitionSelection

    Public Property Output As List(Of CasePetitionSelection)

    Public Sub New(ByVal pets As cCasePetitions, ByVal caseProcessActionId As Integer)
        InitializeComponent()

        Dim links As New cCasePetitionCaseProcessActions(CourtGlobal.Database, CourtGlobal.Globals)
        links.LoadByFieldValue("CaseProcessActionID", caseProcessActionId)
        Output = (From p As cCasePetition In pets
                  Select New CasePetitionSelection With {
                      .ID = p.CasePetitionID,
                      .PetitionDate = p.PetitionDate,
                      .PetitionType = p.PetitionType,
                      .Selected = links.Any(Function(l) l.CasePetitionID = p.CasePetitionID)}).ToList
        fg.DataSource = Output
        fg.Cols("ID").Visible = False
        fg.Cols("PetitionType").Caption = "Petition Type"
        fg.Cols("PetitionDate").Caption = "Petition Date"
    End Sub

End Class
