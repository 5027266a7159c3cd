' What the case screens ask of the globals for one case: its images from the external image
' provider (setting ExternalImageProvider), and leaving the case out of BCCS.
Imports System.Data.Common

Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        ''' <summary>Asks the external image provider for the case's images: a request row that the provider's interface picks up.</summary>
        Public Sub SaveExternalImagesRequest(ByVal pCase As cCase)
            Dim lCmd As DbCommand = Database.GetCommand("INSERT INTO tblExternalImageRequest (CaseID, CaseNumber, Provider, RequestDate, RequestedByPartyID) VALUES (@CaseID, @CaseNumber, @Provider, GETDATE(), @PartyID)")
            lCmd.Parameters.Add(Database.Param("@CaseID", pCase.CaseID))
            lCmd.Parameters.Add(Database.Param("@CaseNumber", pCase.CaseNumber))
            lCmd.Parameters.Add(Database.Param("@Provider", Settings.ExternalImageProvider))
            lCmd.Parameters.Add(Database.Param("@PartyID", If(LoggedInParty Is Nothing, 0, LoggedInParty.PartyID)))
            Database.ExecuteNonQuery(lCmd)
        End Sub

        ''' <summary>Marks the case as left out of BCCS.</summary>
        Public Sub ExcludeFromBCCS(ByVal pCase As cCase)
            Dim lCmd As DbCommand = Database.GetCommand("UPDATE tblCase SET ExcludeFromBCCS = 1 WHERE CaseID = @CaseID")
            lCmd.Parameters.Add(Database.Param("@CaseID", pCase.CaseID))
            Database.ExecuteNonQuery(lCmd)
        End Sub
    End Class
End Namespace
