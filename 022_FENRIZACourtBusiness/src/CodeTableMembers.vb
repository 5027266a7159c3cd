' Computed members of the code-table objects.
Namespace FENRIZA.Court.Business

    Partial Public Class cFieldDefault
        ''' <summary>Whether the field is picked from a lookup table.</summary>
        Public ReadOnly Property SupportsLookup As Boolean
            Get
                Return Not String.IsNullOrEmpty(LookupTable)
            End Get
        End Property
    End Class

    Partial Public Class cCountyBranch
        Public ReadOnly Property CountyBranchDisplay As String
            Get
                Return CountyBranchCode & If(String.IsNullOrEmpty(CountyBranchDescription), "", " - " & CountyBranchDescription)
            End Get
        End Property
    End Class

    Partial Public Class cQuerySaveHeader
        Public Property eFinalizeStatus As enumFinalizeStatus
            Get
                Return CType(CIntFromObj(FinalizeStatus), enumFinalizeStatus)
            End Get
            Set(ByVal value As enumFinalizeStatus)
                FinalizeStatus = CInt(value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyName
        Public Enum enumPartyNameType
            Person = 0
            Business = 1
        End Enum
    End Class

    Partial Public Class cCaseEvent
        Private _ParentEvent As cEvent

        ''' <summary>The court event (hearing) the case is scheduled on.</summary>
        Public ReadOnly Property ParentEvent As cEvent
            Get
                If _ParentEvent Is Nothing OrElse _ParentEvent.EventID <> EventID Then
                    _ParentEvent = New cEvent(_DB)
                    If EventID <= 0 OrElse _ParentEvent.Load(EventID) = 0 Then _ParentEvent = Nothing
                End If
                Return _ParentEvent
            End Get
        End Property

        Public ReadOnly Property ParentEventStartDateTime As Date
            Get
                Return If(ParentEvent Is Nothing, Date.MinValue, ParentEvent.StartDateTime)
            End Get
        End Property
    End Class

    Partial Public Class cCounty
        Public ReadOnly Property DisplayName As String
            Get
                Return CountyName
            End Get
        End Property
    End Class

    Partial Public Class cDocketCodes
        ''' <summary>The docket code (active or not) of that code, else of that title (its description), as the docket entry line finds it.</summary>
        Public Function GetByDocketCodeActive(ByVal pDocketCode As String, ByVal pActive As Boolean) As cDocketCode
            Return If(Me.FirstOrDefault(Function(d) d.Active = pActive AndAlso String.Equals(If(d.DocketCode, "").Trim, If(pDocketCode, "").Trim, StringComparison.OrdinalIgnoreCase)),
                      Me.FirstOrDefault(Function(d) d.Active = pActive AndAlso String.Equals(If(d.Description, "").Trim, If(pDocketCode, "").Trim, StringComparison.OrdinalIgnoreCase)))
        End Function
    End Class

    Partial Public Class cCourtType
        ''' <summary>The right a user needs to work with cases of the court type.</summary>
        Public ReadOnly Property GetRightName As String
            Get
                Return "CourtType" & CourtTypeCode
            End Get
        End Property
    End Class

    Partial Public Class cCourtTypes
        Public Function GetByCourtType(ByVal pCourtTypeCode As String) As cCourtType
            Return Me.FirstOrDefault(Function(c) String.Equals(If(c.CourtTypeCode, "").Trim, If(pCourtTypeCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The court types the signed-in user may open cases in (inactive ones only with pIncludeInactive).</summary>
        Public Function GetCollectionByCreatePermissions(Optional ByVal pIncludeInactive As Boolean = False) As cCourtTypes
            Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
            Dim lParams As System.Data.Common.DbParameter() = Me.Where(Function(c) (pIncludeInactive OrElse c.Active) AndAlso lUser IsNot Nothing AndAlso lUser.Rights.CanAdd(c.GetRightName)).Select(Function(c, i) _DB.Param("@ID" & i, c.CourtTypeID)).ToArray
            Dim lResult As New cCourtTypes With {._DB = _DB}
            If lParams.Length > 0 Then lResult.LoadBySQL("SELECT * FROM tblCourtType WHERE CourtTypeID IN (" & String.Join(", ", lParams.Select(Function(p) p.ParameterName)) & ") ORDER BY CourtTypeID", lParams)
            Return lResult
        End Function
    End Class

    Partial Public Class cParty
        Private _Rights As FENRIZALib.FENRIZARights

        ''' <summary>The rights of the party's role (loaded once).</summary>
        Public ReadOnly Property Rights As FENRIZALib.FENRIZARights
            Get
                If _Rights Is Nothing OrElse _Rights.RoleID <> UserRoleID Then _Rights = New UserSecurity(_DB).LoadRoleRights(UserRoleID, PartyID, 0)
                Return _Rights
            End Get
        End Property
    End Class

    Partial Public Class cQuerySave
        Private _BeforePrint As Byte()
        Private _Substituted As Boolean

        ''' <summary>Stores the image (as PNG) as the signature of the saved field.</summary>
        Public Sub ImportSignature(ByVal pImage As Drawing.Image)
            Signature = ImageBytes(pImage)
        End Sub

        Public Sub ImportSignature(ByVal pStream As IO.Stream)
            Using lImage As Drawing.Image = Drawing.Image.FromStream(pStream)
                ImportSignature(lImage)
            End Using
        End Sub

        ''' <summary>The signature as an image; Nothing when there is none.</summary>
        Public Function GetSignatureImage() As Drawing.Image
            If Signature Is Nothing OrElse Signature.Length = 0 Then Return Nothing
            Return Drawing.Image.FromStream(New IO.MemoryStream(Signature))
        End Function

        ''' <summary>Before printing, an unsigned field shows pBlank in place of the signature; True when the field is signed.</summary>
        Public Function PrePrint(ByVal pBlank As Drawing.Image) As Boolean
            _Substituted = Signature Is Nothing OrElse Signature.Length = 0
            If _Substituted Then
                _BeforePrint = Signature
                ImportSignature(pBlank)
            End If
            Return Not _Substituted
        End Function

        ''' <summary>After printing, the blank shown in place of a missing signature is taken away again.</summary>
        Public Sub PostPrint()
            If _Substituted Then Signature = _BeforePrint
            _Substituted = False
        End Sub

        Friend Shared Function ImageBytes(ByVal pImage As Drawing.Image) As Byte()
            If pImage Is Nothing Then Return Nothing
            Using lStream As New IO.MemoryStream
                pImage.Save(lStream, Drawing.Imaging.ImageFormat.Png)
                Return lStream.ToArray
            End Using
        End Function
    End Class

    Partial Public Class cParty
        ''' <summary>Stores the image (as PNG) as the party's signature.</summary>
        Public Sub ImportSignature(ByVal pImage As Drawing.Image)
            Signature = cQuerySave.ImageBytes(pImage)
        End Sub
    End Class

    Partial Public Class cEvent
        ''' <summary>How many times the event has been scheduled (kept by the screens that schedule on it).</summary>
        <DBColumn("int")>
        Public Property EventCountScheduled As Integer
            Get
                Return CIntFromObj(GetValue("EventCountScheduled"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventCountScheduled", value)
            End Set
        End Property
    End Class

    Partial Public Class cAppealParty
        Public Enum enumAppealPartyType
            Appellant = 0
            eAppellant = Appellant
            Appellee = 1
            eAppellee = Appellee
            AppellantAttorney = 2
            eAppellantAttorney = AppellantAttorney
            AttorneyOfAppellant = AppellantAttorney
            AppelleeAttorney = 3
            eAppelleeAttorney = AppelleeAttorney
            AttorneyOFAppellee = AppelleeAttorney
        End Enum

        Public Property ePartyType As enumAppealPartyType
            Get
                Return CType(CIntFromObj(PartyType), enumAppealPartyType)
            End Get
            Set(ByVal value As enumAppealPartyType)
                PartyType = CInt(value).ToString
            End Set
        End Property
    End Class

    Partial Public Class cCaseCompliance
        Public Enum enumD6Action
            None = 0
            Update = 1
        End Enum
    End Class

    Partial Public Class cStorageItem
        Public Shared Function CaseIDFromStorageItemID(ByVal pStorageItemID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblStorageItem WHERE StorageItemID = @ID", "@ID", pStorageItemID))
        End Function
    End Class

End Namespace
