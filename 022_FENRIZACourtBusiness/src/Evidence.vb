' Evidence for the main program's (010) exhibit screens: its images, the cases it is filed in,
' its type's code, who may see it, and the changes an exhibit tells its screen of.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvidence

        ''' <summary>While True, a screen copies changes of the evidence to the same evidence open in other cases.</summary>
        Public Property RefreshOtherCases As Boolean = True

        Private _Documents As cDocuments

        ''' <summary>The evidence's images (documents filed under tblEvidence).</summary>
        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments
            Get
                Return Me.Documents()
            End Get
        End Property

        Public ReadOnly Property EvidenceType_Code As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lType As cEvidenceType = If(lGlobals Is Nothing OrElse EvidenceTypeID <= 0, Nothing, lGlobals.EvidenceTypes.GetByID(EvidenceTypeID))
                Return If(lType Is Nothing, "", lType.Code)
            End Get
        End Property

        Private _CaseEvidences As cCaseEvidences

        ''' <summary>The exhibits of every case that the evidence is filed in.</summary>
        Public ReadOnly Property CaseEvidences As cCaseEvidences
            Get
                If _CaseEvidences Is Nothing Then
                    _CaseEvidences = New cCaseEvidences(_DB)
                    If Not IsNew Then _CaseEvidences.LoadByFieldValue("EvidenceID", ID)
                End If
                Return _CaseEvidences
            End Get
        End Property

    End Class

    Partial Public Class cAppealRecordEntry

        Private _Documents As cDocuments

        ''' <summary>The entry's own images (documents filed under tblAppealRecordEntry).</summary>
        <ForeignKeyTable("tblDocument")>
        Public ReadOnly Property Documents As cDocuments
            Get
                If _Documents Is Nothing Then
                    _Documents = New cDocuments(Me)
                    If Not IsNew Then _Documents.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                End If
                Return _Documents
            End Get
        End Property

        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments
            Get
                Return Me.Documents()
            End Get
        End Property

    End Class

    Partial Public Class cCaseEvidence

        ''' <summary>Another evidence record was linked (EvidenceID changed).</summary>
        Public Event EvidenceChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SubmitByCasePartyIDChanged(ByVal sender As Object, ByVal e As EventArgs)

        Private Sub TellChange(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs) Handles Me.PropertyChanged
            Select Case e.PropertyName
                Case "EvidenceID" : RaiseEvent EvidenceChanged(Me, EventArgs.Empty)
                Case "SubmitByCasePartyID" : RaiseEvent SubmitByCasePartyIDChanged(Me, EventArgs.Empty)
            End Select
        End Sub

        ''' <summary>Whether the signed-in user may see the exhibit: evidence of a security level needs the right "evidencesecurity_level".</summary>
        Public Function CurrentUserCanView() As Boolean
            If Evidence Is Nothing OrElse Evidence.EvidenceSecurity <= 0 Then Return True
            Return _DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.CanAccess("evidencesecurity_" & Evidence.EvidenceSecurity.ToString)
        End Function

        ''' <summary>Files a new evidence record, with the exhibit's description and comment, and links the exhibit to it.
        ''' The evidence gets its storage item (type EVIDENCE, on the exhibit's case), which the Evidences tab's location and Item Management act on.</summary>
        Public Sub CreateNewEvidenceRecord()
            Dim lEvidence As New cEvidence(_DB)
            lEvidence.Description = Description
            lEvidence.Comment = Comment
            lEvidence.Save()
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lItem As New cStorageItem(_DB, lGlobals) With {.EvidenceID = lEvidence.EvidenceID, .CaseID = CaseID, .CaseNumber = cCase.CaseNumberFromCaseID(CaseID, _DB),
                .StorageItemTypeID = lGlobals.StorageItemTypes.GetByApplicationKey("EVIDENCE").StorageItemTypeID, .Description = Description}
            lEvidence.StorageItems.Add(lItem)
            lItem.Save()
            EvidenceID = lEvidence.EvidenceID
            If Not IsNew Then Save()
        End Sub

    End Class

End Namespace
