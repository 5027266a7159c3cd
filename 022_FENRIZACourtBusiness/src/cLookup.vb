' The court's code tables: each lookup is a code with its description in a lookup group
' (CourtFinalPlea, CasePartyType, ReleaseOptions...), found by group and code, key or description.
Namespace FENRIZA.Court.Business

    Partial Public Class cLookup

        Public Overrides Function ToString() As String
            Return Description
        End Function

    End Class

    Partial Public Class cLookups

        Private Function InGroup(ByVal pLookupGroup As String) As IEnumerable(Of cLookup)
            Return Me.Where(Function(l) String.Equals(l.LookupGroup, If(pLookupGroup, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Shared Function Same(ByVal a As String, ByVal b As String) As Boolean
            Return String.Equals(If(a, "").Trim, If(b, "").Trim, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>A copy of the group's lookups (with that code or description when given), in display order.</summary>
        Public Function GetLookups(ByVal pLookupGroup As String, Optional ByVal pCode As String = "", Optional ByVal pDescription As String = "") As cLookups
            Dim lResult As New cLookups(_DB)
            lResult.LoadBySQL("SELECT * FROM tblLookup WHERE LookupGroup = @LookupGroup" & If(pCode <> "", " AND Code = @Code", "") & If(pDescription <> "", " AND Description = @Description", "") & " ORDER BY DisplayOrder, Description",
                              _DB.Param("@LookupGroup", If(pLookupGroup, "").Trim), _DB.Param("@Code", If(pCode, "").Trim), _DB.Param("@Description", If(pDescription, "").Trim))
            Return lResult
        End Function

        ''' <summary>Replaces the items with the lookups of one group.</summary>
        Public Sub LoadByLookupGroup(ByVal pLookupGroup As String)
            LoadBySQL("SELECT * FROM tblLookup WHERE LookupGroup = @LookupGroup ORDER BY DisplayOrder, Description", _DB.Param("@LookupGroup", If(pLookupGroup, "").Trim))
        End Sub

        ''' <summary>The lookup of that code in the group; Nothing if there is none.</summary>
        Public Function GetByCode(ByVal pCode As String, ByVal pLookupGroup As String) As cLookup
            Return InGroup(pLookupGroup).FirstOrDefault(Function(l) Same(l.Code, pCode))
        End Function

        Public Function GetByCodeLookupGroup(ByVal pCode As String, ByVal pLookupGroup As String) As cLookup
            Return GetByCode(pCode, pLookupGroup)
        End Function

        Public Function GetByLookupGroupCode(ByVal pLookupGroup As String, ByVal pCode As String) As cLookup
            Return GetByCode(pCode, pLookupGroup)
        End Function

        Public Function GetByDescription(ByVal pDescription As String, ByVal pLookupGroup As String) As cLookup
            Return InGroup(pLookupGroup).FirstOrDefault(Function(l) Same(l.Description, pDescription))
        End Function

        Public Function GetByLookupGroupLookupKey(ByVal pLookupGroup As String, ByVal pLookupKey As String) As cLookup
            Return InGroup(pLookupGroup).FirstOrDefault(Function(l) Same(l.LookupKey, pLookupKey))
        End Function

        ''' <summary>The description of a code in the group; the code itself when the group has no such code.</summary>
        Public Function GetDescriptionForCode(ByVal pCode As String, ByVal pLookupGroup As String) As String
            Dim lLookup As cLookup = GetByCode(pCode, pLookupGroup)
            Return If(lLookup Is Nothing, If(pCode, ""), lLookup.Description)
        End Function

        ''' <summary>The code of a description in the group; "" when there is none.</summary>
        Public Function GetCodeFromDescription(ByVal pDescription As String, ByVal pLookupGroup As String) As String
            Dim lLookup As cLookup = GetByDescription(pDescription, pLookupGroup)
            Return If(lLookup Is Nothing, "", lLookup.Code)
        End Function

        Public Function LookupGroupExists(ByVal pLookupGroup As String) As Boolean
            Return InGroup(pLookupGroup).Any
        End Function

        ''' <summary>The active lookups of the group in display order, for a combo box.</summary>
        Public Function GetComboList(ByVal pLookupGroup As String) As List(Of cLookup)
            Return InGroup(pLookupGroup).Where(Function(l) l.Active).OrderBy(Function(l) l.DisplayOrder).ThenBy(Function(l) l.Description).ToList
        End Function

    End Class

End Namespace
