' The personal event edit links of 010's screen of that name: which party may edit another's
' personal events, who made and changed each link.
Namespace FENRIZA.Court.Business

    Partial Public Class cPersonalEventPartyLink
        <DBColumn("int")>
        Public Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        ''' <summary>The name of the party whose events the editor may edit.</summary>
        Public Function GetEditingPartyDisplayName() As String
            Return If(EditingPartyID > 0, cParty.GetPartyDisplayName(EditingPartyID, _DB), "")
        End Function

        Public Function GetCreatedByDisplayName() As String
            Return If(CreateByUserID > 0, cParty.GetPartyDisplayName(CreateByUserID, _DB), "")
        End Function

        Public Function GetModifiedByDisplayName() As String
            Return If(ModifyByUserID > 0, cParty.GetPartyDisplayName(ModifyByUserID, _DB), "")
        End Function
    End Class

    Partial Public Class cPersonalEventPartyLinks
        ''' <summary>Loads the links of the editor party; returns how many there are.</summary>
        Public Function LoadByEditorPartyID(ByVal pEditorPartyID As Integer) As Integer
            LoadBySQL("SELECT * FROM tblPersonalEventPartyLink WHERE EditorPartyID = @EditorPartyID ORDER BY PersonalEventPartyLinkID", _DB.Param("@EditorPartyID", pEditorPartyID))
            Return Count
        End Function
    End Class

End Namespace
