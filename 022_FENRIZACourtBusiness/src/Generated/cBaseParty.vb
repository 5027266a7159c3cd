' Generated layer of the court's business objects: the columns of tblParty as properties.
' The business rules of cParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblParty")>
    Partial Public Class cBaseParty
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' No database is passed to the base here. DefaultParentParty later hands this item's _DB
        ''' to the parent it builds, so that lookup depends on _DB being set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes the database on. GlobalClass, a shared value, is replaced only when pGlobals is
        ''' supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for ID. The DefaultParentParty cache compares a cached party's ID against
        ''' DefaultParentPartyID, so it relies on this same identity.
        ''' </summary>
        Public Property PartyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Account link held as a bare Integer ID; nothing is loaded when it is set.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EscrowAccountID As Integer
            Get
                Return CIntFromObj(GetValue("EscrowAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EscrowAccountID", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column read with CStrFromObj and written under the same key string.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyCode As String
            Get
                Return CStrFromObj(GetValue("PartyCode"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; no trimming or case change happens before SetValue.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property UserLogin As String
            Get
                Return CStrFromObj(GetValue("UserLogin"))
            End Get
            Set(ByVal value As String)
                SetValue("UserLogin", value)
            End Set
        End Property

        ''' <summary>
        ''' PrimaryPartyType and PrimaryPartySubType are separate columns; setting one leaves the
        ''' other untouched.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PrimaryPartyType As String
            Get
                Return CStrFromObj(GetValue("PrimaryPartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PrimaryPartyType", value)
            End Set
        End Property

        ''' <summary>
        ''' Setting DOB to New Date(), which equals Date.MinValue, writes Nothing instead of a date;
        ''' any other date is stored boxed through CObj.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DOB As Date
            Get
                Return CDateFromObj(GetValue("DOB"))
            End Get
            Set(ByVal value As Date)
                SetValue("DOB", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Independent of DriversLicenseClass, DriversLicenseState and DriversLicenseExpirationYear
        ''' further down. Each is its own column with its own setter.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DriversLicenseNumber As String
            Get
                Return CStrFromObj(GetValue("DriversLicenseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("DriversLicenseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column, so the value is kept exactly as typed, with any leading zeros or
        ''' separators. No format is applied here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SSN As String
            Get
                Return CStrFromObj(GetValue("SSN"))
            End Get
            Set(ByVal value As String)
                SetValue("SSN", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Race As String
            Get
                Return CStrFromObj(GetValue("Race"))
            End Get
            Set(ByVal value As String)
                SetValue("Race", value)
            End Set
        End Property

        ''' <summary>
        ''' Active and UserActive (further down) are two distinct bit columns; setting either one
        ''' leaves the other unchanged.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        ''' <summary>
        ''' One of several per-party password settings held as plain columns. The setters store them
        ''' and apply no policy.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PasswordDigitRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("PasswordDigitRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PasswordDigitRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' Passed through unchanged, including zero or negative values.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PasswordDuplicateControlCount As Integer
            Get
                Return CIntFromObj(GetValue("PasswordDuplicateControlCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PasswordDuplicateControlCount", value)
            End Set
        End Property

        ''' <summary>
        ''' A day count held as an Integer. It is independent of PasswordLastModified, which the
        ''' setter does not read.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PasswordExpiredDays As Integer
            Get
                Return CIntFromObj(GetValue("PasswordExpiredDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PasswordExpiredDays", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit flag stored as given, like the digit and special-character flags.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PasswordLetterRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("PasswordLetterRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PasswordLetterRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' Any Integer is accepted. Nothing here compares it with PasswordMinimumLength.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PasswordMaximumLength As Integer
            Get
                Return CIntFromObj(GetValue("PasswordMaximumLength"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PasswordMaximumLength", value)
            End Set
        End Property

        ''' <summary>
        ''' Accepted as given, with no comparison against PasswordMaximumLength.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PasswordMinimumLength As Integer
            Get
                Return CIntFromObj(GetValue("PasswordMinimumLength"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PasswordMinimumLength", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; it does not depend on the other password flags.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PasswordSpecialCharacterRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("PasswordSpecialCharacterRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PasswordSpecialCharacterRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property UserDefaultCheckoutLocation As String
            Get
                Return CStrFromObj(GetValue("UserDefaultCheckoutLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("UserDefaultCheckoutLocation", value)
            End Set
        End Property

        ''' <summary>
        ''' Text, so values such as leading-zero badge numbers keep their form.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property BadgeNumber As String
            Get
                Return CStrFromObj(GetValue("BadgeNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("BadgeNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Separate from PrimaryPartyType; the two are not linked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PrimaryPartySubType As String
            Get
                Return CStrFromObj(GetValue("PrimaryPartySubType"))
            End Get
            Set(ByVal value As String)
                SetValue("PrimaryPartySubType", value)
            End Set
        End Property

        ''' <summary>
        ''' Date column, so the MinValue-to-Nothing rule applies. Setting New Date() clears the
        ''' column.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property PasswordLastModified As Date
            Get
                Return CDateFromObj(GetValue("PasswordLastModified"))
            End Get
            Set(ByVal value As Date)
                SetValue("PasswordLastModified", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Declared as an int column and converted with CIntFromObj, like the other integer IDs.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property UserGUID As Integer
            Get
                Return CIntFromObj(GetValue("UserGUID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("UserGUID", value)
            End Set
        End Property

        ''' <summary>
        ''' Written to SetValue as given; this class does no processing on the value.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property UserPassword As String
            Get
                Return CStrFromObj(GetValue("UserPassword"))
            End Get
            Set(ByVal value As String)
                SetValue("UserPassword", value)
            End Set
        End Property

        ''' <summary>
        ''' Role link held as an Integer; no role is loaded or checked.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property UserRoleID As Integer
            Get
                Return CIntFromObj(GetValue("UserRoleID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("UserRoleID", value)
            End Set
        End Property

        ''' <summary>
        ''' Distinct from Active; both can hold different values at once.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property UserActive As Boolean
            Get
                Return CBoolFromObj(GetValue("UserActive"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UserActive", value)
            End Set
        End Property

        ''' <summary>
        ''' Follows the date rule: Date.MinValue is stored as Nothing and other dates are boxed.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Text column stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FamilyCode As String
            Get
                Return CStrFromObj(GetValue("FamilyCode"))
            End Get
            Set(ByVal value As String)
                SetValue("FamilyCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Despite the name, this is a text column. Compare its values as strings, not numbers.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property InmateID As String
            Get
                Return CStrFromObj(GetValue("InmateID"))
            End Get
            Set(ByVal value As String)
                SetValue("InmateID", value)
            End Set
        End Property

        ''' <summary>
        ''' New Date() clears the column because it equals Date.MinValue; any real date is stored.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DOD As Date
            Get
                Return CDateFromObj(GetValue("DOD"))
            End Get
            Set(ByVal value As Date)
                SetValue("DOD", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Same MinValue-to-Nothing handling as the other date columns.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property PIACallDate As Date
            Get
                Return CDateFromObj(GetValue("PIACallDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("PIACallDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Text column stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyAlertCode As String
            Get
                Return CStrFromObj(GetValue("PartyAlertCode"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyAlertCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit flag, stored independently of Active and UserActive.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property VisibleInOfficerCalendar As Boolean
            Get
                Return CBoolFromObj(GetValue("VisibleInOfficerCalendar"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("VisibleInOfficerCalendar", value)
            End Set
        End Property

        ''' <summary>
        ''' Another party link held as a bare ID. Unlike DefaultParentPartyID, it has no loader
        ''' property here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BondInsurancePartyID As Integer
            Get
                Return CIntFromObj(GetValue("BondInsurancePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondInsurancePartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' The only binary column. It is read with a plain CType instead of a CxxFromObj helper.
        ''' </summary>
        <DBColumn("varbinary")>
        Public Overridable Property Signature As Byte()
            Get
                ' CType passes Nothing through as a Nothing array, but any stored value that is
                ' not a Byte() throws InvalidCastException.
                Return CType(GetValue("Signature"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("Signature", value)
            End Set
        End Property

        ''' <summary>
        ''' Party link held as an Integer; no other column changes when it is set.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property MergedToPartyID As Integer
            Get
                Return CIntFromObj(GetValue("MergedToPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MergedToPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Source ID for DefaultParentParty. Changing it makes the next read of that property
        ''' reload the parent.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DefaultParentPartyID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultParentPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultParentPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Cache for DefaultParentParty. It is Nothing until the first successful load and after
        ''' any failed one.
        ''' </summary>
        Private _DefaultParentParty As cParty

        ''' <summary>The party of DefaultParentPartyID (loaded on first use).</summary>
        Public ReadOnly Property DefaultParentParty As cParty
            Get
                ' Rebuilds when nothing is cached or the cached ID no longer matches. For example,
                ' with a cached party of ID 7 and DefaultParentPartyID set to 12, the next read
                ' loads party 12.
                If _DefaultParentParty Is Nothing OrElse _DefaultParentParty.ID <> DefaultParentPartyID Then
                    ' The parent is created on this party's own _DB, without globals, so the
                    ' shared GlobalClass is left as it is.
                    _DefaultParentParty = New cParty(_DB)
                    ' OrElse skips Load when the ID is zero or negative. A zero result from Load
                    ' is treated as not found, and the cache becomes Nothing so the next read
                    ' tries again.
                    If DefaultParentPartyID <= 0 OrElse _DefaultParentParty.Load(DefaultParentPartyID) = 0 Then _DefaultParentParty = Nothing
                End If
                ' Either the cached party or Nothing. Callers must check for Nothing before using
                ' the result.
                Return _DefaultParentParty
            End Get
        End Property

        ''' <summary>
        ''' Integer link stored as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CountyBranchID As Integer
            Get
                Return CIntFromObj(GetValue("CountyBranchID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CountyBranchID", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit flag stored independently of the other flags.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ShowInBatchScan As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowInBatchScan"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowInBatchScan", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column, separate from the license number it sits beside.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DriversLicenseClass As String
            Get
                Return CStrFromObj(GetValue("DriversLicenseClass"))
            End Get
            Set(ByVal value As String)
                SetValue("DriversLicenseClass", value)
            End Set
        End Property

        ''' <summary>
        ''' The year is a plain Integer, not a Date, so the MinValue rule does not apply. Zero is
        ''' stored as zero.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DriversLicenseExpirationYear As Integer
            Get
                Return CIntFromObj(GetValue("DriversLicenseExpirationYear"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DriversLicenseExpirationYear", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DriversLicenseState As String
            Get
                Return CStrFromObj(GetValue("DriversLicenseState"))
            End Get
            Set(ByVal value As String)
                SetValue("DriversLicenseState", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; no set of allowed values is enforced here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Gender As String
            Get
                Return CStrFromObj(GetValue("Gender"))
            End Get
            Set(ByVal value As String)
                SetValue("Gender", value)
            End Set
        End Property

        ''' <summary>
        ''' Height and Weight are text columns, so each keeps whatever units and format the caller
        ''' supplies. Nothing is parsed as a number.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Height As String
            Get
                Return CStrFromObj(GetValue("Height"))
            End Get
            Set(ByVal value As String)
                SetValue("Height", value)
            End Set
        End Property

        ''' <summary>
        ''' Text, like Height; no conversion happens.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Weight As String
            Get
                Return CStrFromObj(GetValue("Weight"))
            End Get
            Set(ByVal value As String)
                SetValue("Weight", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EyeColor As String
            Get
                Return CStrFromObj(GetValue("EyeColor"))
            End Get
            Set(ByVal value As String)
                SetValue("EyeColor", value)
            End Set
        End Property

        ''' <summary>
        ''' Text column stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property HairColor As String
            Get
                Return CStrFromObj(GetValue("HairColor"))
            End Get
            Set(ByVal value As String)
                SetValue("HairColor", value)
            End Set
        End Property

        ''' <summary>
        ''' PasswordOld1 to PasswordOld3 are three fixed slots, each written only by its own setter.
        ''' Nothing here shifts a value from one slot to the next.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PasswordOld1 As String
            Get
                Return CStrFromObj(GetValue("PasswordOld1"))
            End Get
            Set(ByVal value As String)
                SetValue("PasswordOld1", value)
            End Set
        End Property

        ''' <summary>
        ''' Second slot, written independently of the first and third.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PasswordOld2 As String
            Get
                Return CStrFromObj(GetValue("PasswordOld2"))
            End Get
            Set(ByVal value As String)
                SetValue("PasswordOld2", value)
            End Set
        End Property

        ''' <summary>
        ''' Third slot; setting it does not clear or move the others.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PasswordOld3 As String
            Get
                Return CStrFromObj(GetValue("PasswordOld3"))
            End Get
            Set(ByVal value As String)
                SetValue("PasswordOld3", value)
            End Set
        End Property

        ''' <summary>
        ''' Date rule applies. It is also independent of LoginCount: setting one does not update the
        ''' other.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property LastLoginDate As Date
            Get
                Return CDateFromObj(GetValue("LastLoginDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("LastLoginDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Counter stored as given; the setter does not increment it.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property LoginCount As Integer
            Get
                Return CIntFromObj(GetValue("LoginCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LoginCount", value)
            End Set
        End Property

        ''' <summary>
        ''' Agency link held as an Integer ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property AgencyID As Integer
            Get
                Return CIntFromObj(GetValue("AgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AgencyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Like the other dates, New Date() is written as Nothing and real dates are boxed with
        ''' CObj.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' CreateByUserID and ModifyByUserID are set separately; neither setter fills in the other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' Not updated automatically when ModifyDate changes.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer link stored as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypePresentationID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypePresentationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypePresentationID", value)
            End Set
        End Property

    End Class

    Partial Public Class cParty
        Inherits cBaseParty

        ''' <summary>
        ''' Parameterless form; no database reaches the base, as in cBaseParty.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments, keeping the rule that GlobalClass changes only when pGlobals is
        ''' supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cParties
        Inherits FENRIZABaseClassCollection(Of cParty)

        ''' <summary>
        ''' Parameterless form for the cParty collection.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly. A non-Nothing pGlobals replaces the GlobalClass shared by every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds from a parent item through the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cPartys
        Inherits FENRIZABaseClassCollection(Of cParty)

        ''' <summary>
        ''' A second collection type over cParty with the same three constructor forms as cParties.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same as cParties: sets _DB here, and GlobalClass only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
