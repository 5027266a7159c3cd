' What 010's document template screens read of the globals: the fields a template may name
' (tblDocumentTemplateField), the parties the signed-in user signs for
' (tblDocumentTemplateAccess) and those whose templates are queued with the user
' (tblDocumentTemplateShare).
Namespace FENRIZA.Court.Business

    Partial Public Class DocumentTemplateField
        Public Property DocumentTemplateFieldID As Integer

        Public Overrides Function ToString() As String
            Return FieldName
        End Function
    End Class

    ''' <summary>A party a template is signed for or queued to.</summary>
    Public Class DocumentTemplateParty
        Public Property PartyId As Integer
        Public Property DisplayName As String = ""

        Public ReadOnly Property PartyDisplayName As String
            Get
                Return DisplayName
            End Get
        End Property
    End Class

    Partial Public Class cGlobal
        Public ReadOnly Property DocumentTemplateFields As List(Of DocumentTemplateField)
            Get
                Return (From r As DataRow In Table(Database, "SELECT DocumentTemplateFieldID, FieldName, FieldType, FieldDefaultName, Prompt FROM tblDocumentTemplateField ORDER BY FieldName").Rows
                        Select New DocumentTemplateField With {.DocumentTemplateFieldID = CIntFromObj(r("DocumentTemplateFieldID")), .FieldName = CStrFromObj(r("FieldName")),
                            .FieldType = CStrFromObj(r("FieldType")), .FieldDefaultName = CStrFromObj(r("FieldDefaultName")), .Prompt = CBoolFromObj(r("Prompt"))}).ToList
            End Get
        End Property

        ''' <summary>The parties the signed-in user may sign templates for.</summary>
        Public ReadOnly Property DocumentTemplateAccess As List(Of DocumentTemplateParty)
            Get
                Return TemplateParties("tblDocumentTemplateAccess")
            End Get
        End Property

        ''' <summary>The parties the signed-in user's templates are shared with, to queue them to.</summary>
        Public ReadOnly Property DocumentTemplateSharedWithParties As List(Of DocumentTemplateParty)
            Get
                Return TemplateParties("tblDocumentTemplateShare")
            End Get
        End Property

        Private Function TemplateParties(ByVal pTable As String) As List(Of DocumentTemplateParty)
            Dim lUserID As Integer = If(CurrentUser Is Nothing, 0, CurrentUser.PartyID)
            Return (From r As DataRow In Table(Database, "SELECT PartyId FROM " & pTable & " WHERE UserID = @UserID", "@UserID", lUserID).Rows
                    Let lID As Integer = CIntFromObj(r("PartyId"))
                    Select New DocumentTemplateParty With {.PartyId = lID, .DisplayName = cParty.GetPartyDisplayName(lID, Database)}).ToList
        End Function
    End Class

End Namespace
