''' <summary>
''' Keeps a column position for each evidence field and decides which table fields count as evidence
''' columns. The positions start at defaults 0 through 11, and SetColumnOrder moves a position by
''' matching a field-name string to the field of the same name. IncludeField answers whether a given
''' table and field pair belongs in the evidence set. It works separately and never reads or changes
''' the stored positions.
''' </summary>
Public Class EvidenceColumnOrder
    ''' <summary>
    ''' Fixed has no case in SetColumnOrder, so it stays at 0 unless a caller assigns it directly.
    ''' </summary>
    Public Fixed As Integer = 0
    Public Exhibit As Integer = 1
    Public ExhibitID As Integer = 2
    Public Admitted As Integer = 3
    Public Description As Integer = 4
    Public EvidenceType As Integer = 5
    Public ExhibitDate As Integer = 6
    Public ExhibitIDDate As Integer = 7
    Public CaseEventID As Integer = 8
    Public SubmitByCasePartyID As Integer = 9
    Public SubmitFor As Integer = 10
    Public Comment As Integer = 11
    ''' <summary>
    ''' A name with no case, such as "Fixed", changes nothing. Orders are not checked for
    ''' duplicates, so SetColumnOrder("Comment", 1) leaves both Exhibit and Comment at 1.
    ''' </summary>
    Public Sub SetColumnOrder(ByVal FieldName As String, ByVal order As Integer)
        Select Case FieldName
            Case "Exhibit"
                Exhibit = order
            Case "ExhibitID"
                ExhibitID = order
            Case "Admitted"
                Admitted = order
            Case "Description"
                Description = order
            Case "EvidenceType"
                EvidenceType = order
            Case "ExhibitDate"
                ExhibitDate = order
            Case "ExhibitIDDate"
                ExhibitIDDate = order
            Case "CaseEventID"
                CaseEventID = order
            Case "SubmitByCasePartyID"
                SubmitByCasePartyID = order
            Case "SubmitFor"
                SubmitFor = order
            Case "Comment"
                Comment = order
        End Select
    End Sub

    ''' <summary>
    ''' Every evidence field is accepted only from tblCaseEvidence, except EvidenceType, which is
    ''' accepted only from tblEvidence. So ("tblCaseEvidence", "EvidenceType") returns False, and
    ''' any unlisted table returns False.
    ''' </summary>
    Public Function IncludeField(ByVal FieldTableName As String, ByVal FieldName As String) As Boolean
        Dim result As Boolean = False

        Select Case FieldTableName
            Case "tblCaseEvidence"
                Select Case FieldName
                    Case "Exhibit"
                        result = True
                    Case "ExhibitID"
                        result = True
                    Case "Admitted"
                        result = True
                    Case "Description"
                        result = True
                    Case "ExhibitDate"
                        result = True
                    Case "ExhibitIDDate"
                        result = True
                    Case "CaseEventID"
                        result = True
                    Case "SubmitByCasePartyID"
                        result = True
                    Case "SubmitFor"
                        result = True
                    Case "Comment"
                        result = True
                End Select
            Case "tblEvidence"
                Select Case FieldName
                    Case "EvidenceType"
                        result = True
                End Select
        End Select
        Return result
    End Function
End Class
