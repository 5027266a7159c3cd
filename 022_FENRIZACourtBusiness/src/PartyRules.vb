' What the main program's (010) party screens call of a case's parties, a party, its images, a
' case's e-mails, a statute's fees and the case types: the default parties of a new case, the
' interpreter and disposition alerts, merging parties, a party's photos and login history.
Imports System.Net.Mail

Namespace FENRIZA.Court.Business

    ''' <summary>The codes of tblPartyName.PartyNameType, as the party screens name them: 0 the party's own (primary, legal) name (see cPartyName.NameTypeEnum).</summary>
    Public Enum PartyNameType
        Primary = 0
        Name = 0
    End Enum

    Public Enum PartyNameTypes
        Legal = 0
    End Enum

    Public Enum PartyNameTypeEnum
        NonStandardInput = cPartyName.NameTypeEnum.NonStandardInput
    End Enum

    Partial Public Class cCaseParties
        ''' <summary>The case party of that ID (CasePartyID), as the screens read it; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pCasePartyID As Integer) As cCaseParty
            Get
                Return GetByID(pCasePartyID)
            End Get
        End Property

        Private ReadOnly Property PartiesCourtType As cCourtType
            Get
                Return TryCast(ParentItem, cCase)?.CourtType
            End Get
        End Property

        ''' <summary>
        ''' Adds a party (without its person yet) for each required, active party type of the case's
        ''' court type (and case type) that the case has no party of; pSave stores them now.
        ''' </summary>
        Public Sub CreateDefaultParties(ByVal pSave As Boolean)
            Dim lCase As cCase = TryCast(ParentItem, cCase)
            If lCase Is Nothing OrElse lCase.CourtType Is Nothing Then Exit Sub
            For Each lType As cCasePartyType In lCase.CourtType.CasePartyTypes.Where(Function(t) t.Required AndAlso t.Active AndAlso (t.CaseTypeID <= 0 OrElse t.CaseTypeID = lCase.CaseTypeID)).OrderBy(Function(t) t.PresentationOrder)
                If CountByPartyType(lType.CasePartyType) > 0 Then Continue For
                Dim lParty As cCaseParty = CreateNew()
                lParty.CasePartyType = lType.CasePartyType
                lParty.CaseID = lCase.CaseID
                lParty.PartySequence = 1
            Next
            If pSave Then Save()
        End Sub

        ''' <summary>Loads the person of every party of the case at once, so that their display names are in memory.</summary>
        Public Sub PopulateMemoryDisplayNames(ByVal pCaseID As Integer)
            For Each lParty As cCaseParty In Me.Where(Function(p) p.CaseID = pCaseID OrElse p.CaseID = 0)
                Dim lPerson As cParty = lParty.Party
            Next
        End Sub

        Private ReadOnly Property InterpreterParties As List(Of cCaseParty)
            Get
                Return Me.Where(Function(p) Not p.IsDeleted AndAlso p.DeactivateDate = Date.MinValue AndAlso p.Party IsNot Nothing AndAlso If(p.Party.InterpreterLanguage, "").Trim <> "").ToList
            End Get
        End Property

        ''' <summary>Whether an active party of the case needs an interpreter (has an interpreter language).</summary>
        Public ReadOnly Property NeedsInterpreter As Boolean
            Get
                Return InterpreterParties.Count > 0
            End Get
        End Property

        ''' <summary>"INTERPRETER NEEDED: name (language), ..." for the parties who need one.</summary>
        Public ReadOnly Property NeedsInterpreterText As String
            Get
                Return "INTERPRETER NEEDED: " & String.Join(", ", InterpreterParties.Select(Function(p) p.DisplayName & " (" & p.Party.InterpreterLanguage.Trim & ")"))
            End Get
        End Property

        ''' <summary>The dispositions of the case's disposed parties, "name: code, ..."; "" when none is disposed.</summary>
        Public ReadOnly Property DispositionAlerts As String
            Get
                Return String.Join(", ", Me.Where(Function(p) Not p.IsDeleted AndAlso If(p.DispositionCode, "").Trim <> "").Select(Function(p) p.DisplayName & ": " & p.DispositionCode.Trim))
            End Get
        End Property

        Public ReadOnly Property GlobalClass As cGlobal
            Get
                Return TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            End Get
        End Property

        ''' <summary>Takes the party off the case with the attorneys that represent it (parties whose parent is this one).</summary>
        Public Sub DeleteCasePartyAndAttorneys(ByVal pCaseParty As cCaseParty)
            If pCaseParty Is Nothing Then Exit Sub
            For Each lAttorney As cCaseParty In Me.Where(Function(p) Not p.IsDeleted AndAlso pCaseParty.CasePartyID > 0 AndAlso p.ParentCasePartyID = pCaseParty.CasePartyID).ToList
                lAttorney.Delete(False)
            Next
            pCaseParty.Delete(False)
        End Sub
    End Class

    Partial Public Class cCaseParty
        Private _AttributeCollection As List(Of cAttribute)

        ''' <summary>The party is sealed, expunged or confidential: its screens show the original party.</summary>
        Public ReadOnly Property IsSecure As Boolean
            Get
                Return IsSealed OrElse IsExpunged OrElse IsConfidential
            End Get
        End Property

        ''' <summary>The party the edit screen edits: the original party of a secure party, else the party.</summary>
        Public ReadOnly Property PartyToEdit As cParty
            Get
                If IsSecure AndAlso OriginalPartyID > 0 Then
                    Dim lParty As New cParty(_DB, TryCast(GlobalClass, cGlobal))
                    If lParty.Load(OriginalPartyID) > 0 Then Return lParty
                End If
                Return Party
            End Get
        End Property

        ''' <summary>The party of a defendant case party (the bond screens' defendant).</summary>
        Public ReadOnly Property Defendant As cParty
            Get
                Return Party
            End Get
        End Property

        Public ReadOnly Property DisplayAddress As String
            Get
                Dim lAddress As cPartyAddress = Party?.PartyAddresses.ActivePartyAddress
                If lAddress Is Nothing Then Return ""
                Return String.Join(" ", {lAddress.Address1, lAddress.Address2, lAddress.City, lAddress.State, lAddress.Zip}.Where(Function(s) Not String.IsNullOrWhiteSpace(s)).Select(Function(s) s.Trim))
            End Get
        End Property

        Private Function PartyName(ByVal pPartyID As Integer) As String
            Return If(pPartyID > 0, cParty.GetPartyDisplayName(pPartyID, _DB), "")
        End Function

        Public ReadOnly Property ExaminingDoctorText As String
            Get
                Return PartyName(ExaminingDoctorPartyID)
            End Get
        End Property

        Public ReadOnly Property ExaminingPsychiatristText As String
            Get
                Return PartyName(ExaminingPsychiatristPartyID)
            End Get
        End Property

        Public ReadOnly Property ExaminingNeutralPartyText As String
            Get
                Return PartyName(ExaminingNeutralPartyPartyID)
            End Get
        End Property

        ''' <summary>Forgets the loaded child lists (party, attributes), so that they load afresh.</summary>
        Public Sub NullifyChildCollections()
            _AttributeCollection = Nothing
            Refresh()
        End Sub

        ''' <summary>The attributes (questions) of the party's type, each with this party's answer.</summary>
        Public ReadOnly Property AttributeCollection As List(Of cAttribute)
            Get
                If _AttributeCollection Is Nothing Then
                    _AttributeCollection = New List(Of cAttribute)
                    For Each lRow As DataRow In Table(_DB, "SELECT * FROM tblAttribute WHERE ObjectType = @Type ORDER BY AttributeID", "@Type", If(CasePartyType, "").Trim).Rows
                        Dim lAttribute As New cAttribute(_DB)
                        lAttribute.LoadFromRow(lRow)
                        _AttributeCollection.Add(lAttribute)
                    Next
                    For Each lAttribute As cAttribute In _AttributeCollection
                        RefreshAttribute(lAttribute)
                    Next
                End If
                Return _AttributeCollection
            End Get
        End Property

        ''' <summary>Reads this party's stored answer to the attribute into its Value.</summary>
        Public Sub RefreshAttribute(ByVal pAttribute As cAttribute)
            pAttribute.Value = If(IsNew, Nothing, Scalar(_DB, "SELECT AttributeValue FROM tblCasePartyAttribute WHERE CasePartyID = @ID AND AttributeID = @AttributeID", "@ID", ID, "@AttributeID", pAttribute.AttributeID))
        End Sub

        ''' <summary>Stores the attribute's Value as this party's answer.</summary>
        Public Sub SaveAttribute(ByVal pAttribute As cAttribute)
            If IsNew Then Save()
            Dim lAnswer As New cCasePartyAttributes(_DB)
            lAnswer.LoadBySQL("SELECT * FROM tblCasePartyAttribute WHERE CasePartyID = @ID AND AttributeID = @AttributeID", _DB.Param("@ID", ID), _DB.Param("@AttributeID", pAttribute.AttributeID))
            Dim lRow As cCasePartyAttribute = If(lAnswer.FirstOrDefault, lAnswer.CreateNew)
            lRow.CasePartyID = ID
            lRow.AttributeID = pAttribute.AttributeID
            lRow.AttributeValue = CStrFromObj(pAttribute.Value)
            lRow.Save()
        End Sub
    End Class

    Partial Public Class cCaseParty
        <DBColumn("int")>
        Public Property ExaminingDoctorPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExaminingDoctorPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExaminingDoctorPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ExaminingPsychiatristPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExaminingPsychiatristPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExaminingPsychiatristPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ExaminingNeutralPartyPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExaminingNeutralPartyPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExaminingNeutralPartyPartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyAttribute
        <DBColumn("int")>
        Public Property AttributeID As Integer
            Get
                Return CIntFromObj(GetValue("AttributeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AttributeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property AttributeValue As String
            Get
                Return CStrFromObj(GetValue("AttributeValue"))
            End Get
            Set(ByVal value As String)
                SetValue("AttributeValue", value)
            End Set
        End Property
    End Class

    Partial Public Class cParty
        ''' <summary>The language the party needs an interpreter for; "" when none.</summary>
        <DBColumn("nvarchar")>
        Public Property InterpreterLanguage As String
            Get
                Return CStrFromObj(GetValue("InterpreterLanguage"))
            End Get
            Set(ByVal value As String)
                SetValue("InterpreterLanguage", value)
            End Set
        End Property

        ''' <summary>A signature taken on the pad and not yet stored with the party.</summary>
        Public Property TempSigArray As Byte()

        ''' <summary>Takes the signature off the party (the stored one and a taken one).</summary>
        Public Sub ClearSignature()
            TempSigArray = Nothing
            Signature = Nothing
        End Sub

        ''' <summary>The description of the party's primary party type (lookup group PrimaryPartyType); the code when it has none.</summary>
        Public ReadOnly Property PrimaryPartyTypeDescription As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lLookup As cLookup = lGlobals?.Lookups.GetByLookupGroupCode("PrimaryPartyType", PrimaryPartyType)
                Return If(lLookup Is Nothing, If(PrimaryPartyType, "").Trim, lLookup.Description)
            End Get
        End Property

        Private Shared ReadOnly TcatsFields As String() = {"LastOrBusinessName", "FirstName", "MiddleName", "Suffix", "DOB", "DateOfBirth", "Gender", "Race", "DLNumber", "DLState", "Address1", "Address2", "City", "State", "Zip"}

        ''' <summary>Whether a change of the field touches the defendant data that a citation sends to TCATS.</summary>
        Public Shared Function IsTcatsField(ByVal pPropertyName As String) As Boolean
            Return TcatsFields.Contains(If(pPropertyName, ""), StringComparer.OrdinalIgnoreCase)
        End Function

        ''' <summary>The party's escrow account; Nothing when it has none.</summary>
        Public ReadOnly Property EscrowAccount As cEscrowAccount
            Get
                If EscrowAccountID <= 0 Then Return Nothing
                Dim lAccount As New cEscrowAccount(_DB)
                Return If(lAccount.Load(EscrowAccountID) > 0, lAccount, Nothing)
            End Get
        End Property

        ''' <summary>The party's photos (its images that hold a picture), newest first.</summary>
        Public Function GetDLPhotos() As List(Of cPartyImage)
            Dim lImages As New cPartyImages(_DB)
            If Not IsNew Then lImages.LoadBySQL("SELECT * FROM tblPartyImage WHERE PartyID = @ID ORDER BY CreateDate DESC, PartyImageID DESC", _DB.Param("@ID", ID))
            Return lImages.Where(Function(i) i.GetFirstPictureInCollection IsNot Nothing).ToList
        End Function

        ''' <summary>The party's logins (tblLoginHistory), with CreateDate the time of each.</summary>
        Public Shared Function LoginHistory(ByVal pPartyID As Integer) As DataTable
            Return Table(DB(), "SELECT LoginHistoryID, LoginDate AS CreateDate, MachineName, ApplicationName, Successful FROM tblLoginHistory WHERE PartyID = @PartyID ORDER BY LoginDate DESC", "@PartyID", pPartyID)
        End Function

        ''' <summary>The parties that have cashiered transactions.</summary>
        Public Shared Function GetCashierParties() As cParties
            Dim lParties As New cParties(DB())
            lParties.LoadBySQL("SELECT * FROM tblParty WHERE PartyID IN (SELECT DISTINCT CashierByUserID FROM tblTransaction WHERE CashierByUserID IS NOT NULL)")
            Return lParties
        End Function

        ''' <summary>The user's name (and login) as the screens show who made a record.</summary>
        Public Shared Function GetAliasNames(ByVal pPartyID As Integer, ByVal pDB As FENRIZADataBase, ByVal pGlobals As cGlobal) As String
            If pPartyID <= 0 Then Return ""
            Dim lLogin As String = CStrFromObj(Scalar(pDB, "SELECT UserLogin FROM tblParty WHERE PartyID = @ID", "@ID", pPartyID)).Trim
            Dim lName As String = cParty.GetPartyDisplayName(pPartyID, pDB)
            Return If(lLogin = "", lName, lName & " (" & lLogin & ")")
        End Function

        ''' <summary>
        ''' E-mails the party about its web registration: accepted (pRejected False) or rejected,
        ''' through the program's mail server.
        ''' </summary>
        Public Sub SendRegistrationEmail(ByVal pRejected As Boolean)
            If String.IsNullOrWhiteSpace(EMailAddress) Then Throw New InvalidOperationException("Party " & DisplayName & " has no e-mail address.")
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lConfig As SMTPConfig = lGlobals.GetSMTPConfig
            If Not lConfig.IsValid Then Throw New InvalidOperationException("No mail server is set (SmtpHost, SmtpPort).")
            Dim lFrom As String = If(lGlobals.Settings.SmtpFromAddress, "").Trim
            Dim lTo As New MailAddressCollection From {New MailAddress(EMailAddress.Trim)}
            Dim lBody As String = If(pRejected, "Your registration has been rejected.", "Your registration has been accepted.")
            cGlobal.SendEmailUsingSMTP2(lConfig.SmtpHost, lConfig.SmtpPort, lConfig.SmtpUser, lConfig.SmtpPassword, lConfig.SmtpDomain,
                                        New MailAddress(If(lFrom = "", EMailAddress.Trim, lFrom)), lTo, Nothing, "Registration", lBody, Nothing, Nothing, lConfig.SmtpEnableSsl)
        End Sub

#Region "Merge"
        ''' <summary>The tables whose PartyID columns a merge moves from one party to another.</summary>
        Private Shared ReadOnly MergeTables As String() = {"tblPartyAddress", "tblPartyName", "tblPartyPhone", "tblPartyImage", "tblPartyEMail", "tblCaseRedemption"}

        ''' <summary>
        ''' Moves the child rows (addresses, names, phones, images, ...) of pFrom to this party, its names
        ''' as this party's aliases (AKA); False when the parties are one or either is new.
        ''' </summary>
        Public Function MergePartyChildTables(ByVal pFrom As cParty) As Boolean
            If pFrom Is Nothing OrElse pFrom.IsNew OrElse IsNew OrElse pFrom.ID = ID Then Return False
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblPartyName SET PartyNameType = @AKA WHERE PartyID = @From", "@AKA", "1", "@From", pFrom.ID))
            For Each lTable As String In MergeTables
                _DB.ExecuteNonQuery(Command(_DB, "UPDATE " & lTable & " SET PartyID = @To WHERE PartyID = @From", "@To", ID, "@From", pFrom.ID))
            Next
            Return True
        End Function

        ''' <summary>
        ''' Moves the child rows and the cases of pFrom (its case parties) to this party and marks
        ''' pFrom merged into it and inactive, so the party search (active parties) no longer lists it.
        ''' </summary>
        Public Sub MergePartyFrom(ByVal pFrom As cParty)
            If pFrom Is Nothing OrElse pFrom.ID = ID Then Exit Sub
            MergePartyChildTables(pFrom)
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCaseParty SET PartyID = @To WHERE PartyID = @From", "@To", ID, "@From", pFrom.ID))
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCase SET FirstDefendantID = @To WHERE FirstDefendantID = @From", "@To", ID, "@From", pFrom.ID))
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCase SET FirstPlaintiffID = @To WHERE FirstPlaintiffID = @From", "@To", ID, "@From", pFrom.ID))
            pFrom.MergedToPartyID = ID
            pFrom.Active = False
            pFrom.Save()
        End Sub

        ''' <summary>The primary-party merge of the progress form (010's delMergePrimaryParties): pFrom merged into pTo, reporting through the form's callbacks; the failure text, empty when it merged.</summary>
        Public Shared Function MergePrimaryParty(ByVal pFrom As cParty, ByVal pTo As cParty, ByVal pStart As StartProgress, ByVal pIncrement As Increment, ByVal pChange As ChangeMessage,
                                                 ByVal pLoggedInID As Integer, ByVal pHistoryID As Integer, ByVal pConnection As String) As String
            Try
                pStart("Merging " & pFrom.DisplayName & " to " & pTo.DisplayName, 1, 0)
                pTo.MergePartyFrom(pFrom)
                pIncrement(1)
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

#End Region
    End Class

    Partial Public Class cPartyImage
        ''' <summary>Stores the picture as the image's page of that sequence (pExtension its type, e.g. JPG).</summary>
        Public Function SaveImage(ByVal pImage As Drawing.Image, ByVal pSequence As Integer, ByVal pDescription As String, ByVal pComment As String, ByVal pExtension As String) As cDocument
            If IsNew Then Save()
            Dim lPage As New cDocument(_DB) With {.SourceTableName = GetTableName(), .SourceTableID = ID, .DocumentSequence = pSequence, .PageSequence = 1, .DocumentExtension = If(pExtension, "JPG").ToUpper, .FileDate = _DB.GetCurrentDateTime}
            Using lStream As New IO.MemoryStream
                pImage.Save(lStream, If(String.Equals(pExtension, "PNG", StringComparison.OrdinalIgnoreCase), Drawing.Imaging.ImageFormat.Png, Drawing.Imaging.ImageFormat.Jpeg))
                lPage.SaveImage(lStream, False, 1, True, pComment)
            End Using
            Images(0).Add(lPage)
            Return lPage
        End Function

        ''' <summary>Adds each file as a further page of the image.</summary>
        Public Sub AddImage(ByVal pFileNames As String(), ByVal pComment As String)
            If pFileNames Is Nothing Then Exit Sub
            If IsNew Then Save()
            For Each lFile As String In pFileNames
                Dim lPage As New cDocument(_DB) With {.SourceTableName = GetTableName(), .SourceTableID = ID, .DocumentSequence = Images(0).GetNextDocSequence, .PageSequence = 1,
                    .DocumentExtension = IO.Path.GetExtension(lFile).TrimStart("."c).ToUpper, .FileDate = _DB.GetCurrentDateTime}
                Using lStream As IO.FileStream = IO.File.OpenRead(lFile)
                    lPage.SaveImage(lStream, False, 1, True, pComment)
                End Using
                Images(0).Add(lPage)
            Next
        End Sub

        ''' <summary>The picture of the image's first page; Nothing when it has none that reads as a picture.</summary>
        Public Function GetFirstPictureInCollection() As Drawing.Image
            Dim lPage As cDocument = Images(0).Where(Function(d) d.DocumentImage IsNot Nothing).OrderBy(Function(d) d.DocumentSequence).ThenBy(Function(d) d.PageSequence).FirstOrDefault
            If lPage Is Nothing Then Return Nothing
            Try
                Return Drawing.Image.FromStream(New IO.MemoryStream(lPage.DocumentImage))
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function
    End Class

    Partial Public Class cCaseEmail
        ''' <summary>Sends the e-mail (subject, body, to its addresses) through the program's mail server and stores when and by whom.</summary>
        Public Sub SendEmail()
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lConfig As SMTPConfig = lGlobals.GetSMTPConfig
            If Not lConfig.IsValid Then Throw New InvalidOperationException("No mail server is set (SmtpHost, SmtpPort).")
            Dim lTo As New MailAddressCollection
            For Each lAddress As String In If(ToAddresses, "").Split(";"c).Select(Function(a) a.Trim).Where(Function(a) a <> "")
                lTo.Add(New MailAddress(lAddress))
            Next
            If lTo.Count = 0 Then Throw New InvalidOperationException("The e-mail has no addresses.")
            cGlobal.SendEmailUsingSMTP2(lConfig.SmtpHost, lConfig.SmtpPort, lConfig.SmtpUser, lConfig.SmtpPassword, lConfig.SmtpDomain, New MailAddress(If(String.IsNullOrWhiteSpace(FromAddress), lGlobals.Settings.SmtpFromAddress, FromAddress).Trim),
                                        lTo, Nothing, Subject, Body, Nothing, Nothing, lConfig.SmtpEnableSsl)
            SentDate = _DB.GetCurrentDateTime
            SentByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            Save()
        End Sub
    End Class

    Partial Public Class cStatuteFee
        ''' <summary>The fee is put on a case (assessed automatically) with the statute's charge.</summary>
        Public ReadOnly Property AddToCase As Boolean
            Get
                Return AutoAssess AndAlso FeeID > 0
            End Get
        End Property
    End Class

    Partial Public Class cCaseTypes
        Public Function ItemByID(ByVal pCaseTypeID As Integer) As cCaseType
            Return GetByID(pCaseTypeID)
        End Function

        ''' <summary>The case types whose court types the current user may work in.</summary>
        Public Function GetCollectionByCreatePermissions() As cCaseTypes
            Dim lCourtTypes As List(Of Integer) = DB()?.CurrentUser?.UserCourtTypes(True)
            Return Subset(Of cCaseTypes)(Me.Where(Function(t) lCourtTypes Is Nothing OrElse lCourtTypes.Contains(t.CourtTypeID)))
        End Function
    End Class

End Namespace
