' A party (person, business, agency, judge or user) with its names, addresses, phones and
' e-mail addresses; cPartyUser is a party that logs in.
Namespace FENRIZA.Court.Business

    Partial Public Class cParty
        Private _PartyNames As cPartyNames
        Private _PartyAddresses As cPartyAddresses
        Private _PartyPhones As cPartyPhones
        Private _PartyEMails As cPartyEMails

        <ForeignKeyTable("tblPartyName")>
        Public ReadOnly Property PartyNames As cPartyNames
            Get
                Return ChildList(_PartyNames, Me)
            End Get
        End Property

        <ForeignKeyTable("tblPartyAddress")>
        Public ReadOnly Property PartyAddresses As cPartyAddresses
            Get
                Return ChildList(_PartyAddresses, Me)
            End Get
        End Property

        <ForeignKeyTable("tblPartyPhone")>
        Public ReadOnly Property PartyPhones As cPartyPhones
            Get
                Return ChildList(_PartyPhones, Me)
            End Get
        End Property

        <ForeignKeyTable("tblPartyEMail")>
        Public ReadOnly Property PartyEMails As cPartyEMails
            Get
                Return ChildList(_PartyEMails, Me)
            End Get
        End Property

        ''' <summary>The party's newest name of type Name (0), before its aliases (AKA, type 1 and up).</summary>
        Public ReadOnly Property PrimaryPartyName As cPartyName
            Get
                Return PartyNames.OrderBy(Function(n) n.PartyNameType > 0).ThenByDescending(Function(n) n.PartyNameID).FirstOrDefault
            End Get
        End Property

        ''' <summary>"Last, First Middle" of the newest name; a business name alone.</summary>
        Public ReadOnly Property DisplayName As String
            Get
                Dim lName As cPartyName = PrimaryPartyName
                If lName Is Nothing Then Return ""
                If lName.FirstName.Trim = "" Then Return lName.LastOrBusinessName.Trim
                Return (lName.LastOrBusinessName.Trim & ", " & lName.FirstName.Trim & " " & lName.MiddleName.Trim).Trim
            End Get
        End Property

        ''' <summary>"First Middle Last" of the newest name.</summary>
        Public ReadOnly Property ProperName As String
            Get
                Dim lName As cPartyName = PrimaryPartyName
                If lName Is Nothing Then Return ""
                Return String.Join(" ", New String() {lName.FirstName, lName.MiddleName, lName.LastOrBusinessName}.Where(Function(s) s.Trim <> "").Select(Function(s) s.Trim))
            End Get
        End Property

        ''' <summary>The newest active address.</summary>
        Public ReadOnly Property CurrentAddress As cPartyAddress
            Get
                Return PartyAddresses.Where(Function(a) a.Active).OrderByDescending(Function(a) a.PartyAddressID).FirstOrDefault
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function

        ''' <summary>The display name of a party by its ID, read from the database.</summary>
        Public Shared Function GetPartyDisplayName(ByVal pPartyID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Dim lParty As New cParty(DB(pDB))
            Return If(lParty.Load(pPartyID), lParty.DisplayName, "")
        End Function

#Region "Look-ups and signature"
        Public Shared Function LoadById(ByVal pPartyID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As cParty
            Dim lParty As New cParty(DB(pDB))
            Return If(lParty.Load(pPartyID), lParty, Nothing)
        End Function

        ''' <summary>The party of that type and code; 0 when there is none.</summary>
        Public Shared Function GetPartyIDByPrimaryPartyTypePartyCode(ByVal pPrimaryPartyType As String, ByVal pPartyCode As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT TOP 1 PartyID FROM tblParty WHERE PrimaryPartyType = @PrimaryPartyType AND PartyCode = @PartyCode ORDER BY PartyID", "@PrimaryPartyType", If(pPrimaryPartyType, ""), "@PartyCode", If(pPartyCode, "").Trim))
        End Function

        ''' <summary>Loads the party of that type and code; False when there is none.</summary>
        Public Function LoadByPrimaryPartyTypePartyCode(ByVal pPrimaryPartyType As String, ByVal pPartyCode As String) As Boolean
            Dim lID As Integer = GetPartyIDByPrimaryPartyTypePartyCode(pPrimaryPartyType, pPartyCode, _DB)
            Return lID > 0 AndAlso Load(lID)
        End Function

        ''' <summary>Whether the agency has officers (parties of type OFF that belong to it).</summary>
        Public Shared Function AgencyHasOfficers(ByVal pAgencyID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblParty WHERE PrimaryPartyType = 'OFF' AND AgencyID = @AgencyID", "@AgencyID", pAgencyID)) > 0
        End Function

        Public Shared Function AgencyContainsOfficer(ByVal pAgencyID As Integer, ByVal pOfficerID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblParty WHERE PrimaryPartyType = 'OFF' AND AgencyID = @AgencyID AND PartyID = @PartyID", "@AgencyID", pAgencyID, "@PartyID", pOfficerID)) > 0
        End Function

        ''' <summary>The party's stored signature as an image; Nothing when it has none.</summary>
        Public Function GetSignature() As Drawing.Image
            Dim lBytes As Byte() = Signature
            If lBytes Is Nothing OrElse lBytes.Length = 0 Then Return Nothing
            Return Drawing.Image.FromStream(New IO.MemoryStream(lBytes))
        End Function

        Public Function GetSignatureAsByteArray() As Byte()
            Return Signature
        End Function

        ''' <summary>Stores the image file as the party's signature.</summary>
        Public Sub ImportSignature(ByVal pFileName As String)
            Signature = IO.File.ReadAllBytes(pFileName)
        End Sub

        ''' <summary>Makes the password count as expired at the next login (when the party's passwords expire).</summary>
        Public Sub ExpirePassword()
            PasswordLastModified = New Date(1900, 1, 1)
        End Sub
#End Region

#Region "Password"
        ''' <summary>True when the password is older than the days the party's policy allows (0: never expires).</summary>
        Public Function IsPasswordExpired() As Boolean
            If PasswordExpiredDays <= 0 Then Return False
            If PasswordLastModified = Date.MinValue Then Return True
            Return PasswordLastModified.AddDays(PasswordExpiredDays) < _DB.GetCurrentDateTime
        End Function

        ''' <summary>Shifts the current password into the history of old ones before it is replaced.</summary>
        Public Sub PushCurrentPasswordToOld()
            PasswordOld3 = PasswordOld2
            PasswordOld2 = PasswordOld1
            PasswordOld1 = UserPassword
        End Sub

        ''' <summary>Whether pPassword may become the new password under the party's policy; the reason when not.</summary>
        Public Function IsNewPasswordValid(ByVal pPassword As String, ByRef pMessage As String) As Boolean
            pMessage = ""
            If PasswordMinimumLength > 0 AndAlso pPassword.Length < PasswordMinimumLength Then
                pMessage = "The password must be at least " & PasswordMinimumLength & " characters long."
            ElseIf PasswordMaximumLength > 0 AndAlso pPassword.Length > PasswordMaximumLength Then
                pMessage = "The password may be at most " & PasswordMaximumLength & " characters long."
            ElseIf PasswordDigitRequired AndAlso Not pPassword.Any(AddressOf Char.IsDigit) Then
                pMessage = "The password must contain a digit."
            ElseIf PasswordLetterRequired AndAlso Not pPassword.Any(AddressOf Char.IsLetter) Then
                pMessage = "The password must contain a letter."
            ElseIf PasswordSpecialCharacterRequired AndAlso pPassword.All(AddressOf Char.IsLetterOrDigit) Then
                pMessage = "The password must contain a character that is neither a letter nor a digit."
            ElseIf New String() {UserPassword, PasswordOld1, PasswordOld2, PasswordOld3}.Take(Math.Max(PasswordDuplicateControlCount, 0)).Contains(pPassword) Then
                pMessage = "The password was used before."
            End If
            Return pMessage = ""
        End Function
#End Region

    End Class

    ''' <summary>A party that logs in: a row of tblParty with a UserLogin.</summary>
    Partial Public Class cPartyUser
        Inherits cParty

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

        ''' <summary>Whether a typed password fits the stored one: as typed when pUserGUID is 0, else as its salted hash.</summary>
        Public Shared Function PasswordMatches(ByVal pTyped As String, ByVal pStored As String, ByVal pUserGUID As Integer) As Boolean
            If pUserGUID = 0 Then Return pTyped = pStored
            Return EncryptPassword(pTyped, pUserGUID, True) = pStored
        End Function

        ''' <summary>
        ''' The salted SHA-256 hash of a password (Base64). pUserGUID is the salt: a new random one
        ''' is drawn into it unless pKeepSalt is set.
        ''' </summary>
        Public Shared Function EncryptPassword(ByVal pPassword As String, ByRef pUserGUID As Integer, Optional ByVal pKeepSalt As Boolean = False) As String
            If Not pKeepSalt Then pUserGUID = New Random().Next(1, Integer.MaxValue)
            Using lSha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
                Return Convert.ToBase64String(lSha.ComputeHash(Text.Encoding.UTF8.GetBytes(pPassword & pUserGUID.ToString)))
            End Using
        End Function
    End Class

    ''' <summary>Parties of one primary party type (users, judges, officers, agencies, attorneys), found by ID or login.</summary>
    Public Class cPartyList(Of T As {cParty, New})
        Inherits cGlobalList(Of T)

        Private ReadOnly _PrimaryPartyType As String

        Public Sub New(ByVal pPrimaryPartyType As String)
            _PrimaryPartyType = pPrimaryPartyType
        End Sub

        ''' <summary>Loads the parties of the type (users: the parties that have a login).</summary>
        Public Shadows Sub LoadAll()
            If _PrimaryPartyType = "" Then
                LoadBySQL("SELECT * FROM tblParty WHERE ISNULL(UserLogin, '') <> '' ORDER BY UserLogin")
            Else
                LoadBySQL("SELECT * FROM tblParty WHERE PrimaryPartyType = @PrimaryPartyType ORDER BY PartyCode", _DB.Param("@PrimaryPartyType", _PrimaryPartyType))
            End If
        End Sub

        Public Function GetByPartyID(ByVal pPartyID As Integer) As T
            Return GetByID(pPartyID)
        End Function

        ''' <summary>The party with that login, compared without case; Nothing if there is none.</summary>
        Public Function GetByUserLogin(ByVal pUserLogin As String) As T
            Return Me.FirstOrDefault(Function(p) String.Equals(p.UserLogin, If(pUserLogin, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The active parties of the list.</summary>
        Public Function ActiveParties() As List(Of T)
            Return Me.Where(Function(p) p.Active).ToList
        End Function
    End Class

    Public Class cPartyUsers
        Inherits cPartyList(Of cPartyUser)
        Public Sub New()
            MyBase.New("")
        End Sub
    End Class

    Partial Public Class cPartyJudge
        Inherits cParty
    End Class

    Public Class cPartyJudges
        Inherits cPartyList(Of cPartyJudge)
        Public Sub New()
            MyBase.New("JDG")
        End Sub
    End Class

    Public Class cPartyOfficer
        Inherits cParty
    End Class

    Public Class cPartyOfficers
        Inherits cPartyList(Of cPartyOfficer)
        Public Sub New()
            MyBase.New("OFF")
        End Sub
    End Class

    Partial Public Class cPartyAgency
        Inherits cParty
    End Class

    Public Class cPartyAgencies
        Inherits cPartyList(Of cPartyAgency)
        Public Sub New()
            MyBase.New("AGCY")
        End Sub
    End Class

    Partial Public Class cPartyAttorneys
        Inherits cPartyList(Of cParty)
        Public Sub New()
            MyBase.New("ATT")
        End Sub
    End Class

End Namespace
