' The columns of tblCitation, tblFHP, tblFieldDefault, tblStatute and tblCourtType that the civil and traffic citation entry (013)
' keys, reads and checks; Schema/Court.sql adds them to the tables.
Namespace FENRIZA.Court.Business

    Partial Public Class cCitation

        ''' <summary>
        ''' The string literal given to GetValue and SetValue is the column key, so renaming the
        ''' property alone still reads and writes the AggressiveDriver column; a column rename needs
        ''' both literals changed together with Schema/Court.sql.
        ''' </summary>
        <DBColumn("bit")>
        Public Property AggressiveDriver As Boolean
            Get
                ' Reads go through CBoolFromObj, so callers get a Boolean and never the raw stored
                ' object.
                Return CBoolFromObj(GetValue("AggressiveDriver"))
            End Get
            Set(ByVal value As Boolean)
                ' The Boolean is stored as given, so False is written as a value; only
                ' ViolationTime's setter below turns a default into an empty column.
                SetValue("AggressiveDriver", value)
            End Set
        End Property

        ''' <summary>
        ''' CommercialVehicle, SixteenPassengerVehicle, Motorcycle and HazardousMaterials are
        ''' independent bits; no setter here checks or clears another, so any mix of them can be
        ''' stored.
        ''' </summary>
        <DBColumn("bit")>
        Public Property CommercialVehicle As Boolean
            Get
                Return CBoolFromObj(GetValue("CommercialVehicle"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CommercialVehicle", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ConstructionZone As Boolean
            Get
                Return CBoolFromObj(GetValue("ConstructionZone"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ConstructionZone", value)
            End Set
        End Property

        ''' <summary>
        ''' CriminalCourtAppearanceRequired and InfractionCourtAppearanceRequired are separate
        ''' columns with no rule between them in this class; both may be True at once or both False.
        ''' </summary>
        <DBColumn("bit")>
        Public Property CriminalCourtAppearanceRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("CriminalCourtAppearanceRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CriminalCourtAppearanceRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' DLSeized stands apart from DUILicenseSurrendered; setting one leaves the other as it
        ''' was.
        ''' </summary>
        <DBColumn("bit")>
        Public Property DLSeized As Boolean
            Get
                Return CBoolFromObj(GetValue("DLSeized"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DLSeized", value)
            End Set
        End Property

        ''' <summary>
        ''' Pairs with the free-text DUILicenseNotSurrenderedReason further down, but neither
        ''' accessor requires, fills or clears the reason when this flag changes, so keeping the two
        ''' consistent is left to the caller.
        ''' </summary>
        <DBColumn("bit")>
        Public Property DUILicenseSurrendered As Boolean
            Get
                Return CBoolFromObj(GetValue("DUILicenseSurrendered"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DUILicenseSurrendered", value)
            End Set
        End Property

        ''' <summary>
        ''' DUIRefused is stored on its own; it does not set or clear DUILicenseSurrendered or
        ''' AlcoholLevel.
        ''' </summary>
        <DBColumn("bit")>
        Public Property DUIRefused As Boolean
            Get
                Return CBoolFromObj(GetValue("DUIRefused"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DUIRefused", value)
            End Set
        End Property

        ''' <summary>
        ''' Pairs with DUITemporaryPermitNotEligibleReason in the same loose way: setting this to
        ''' True does not empty the reason, so a stale reason can stay stored.
        ''' </summary>
        <DBColumn("bit")>
        Public Property DUITemporaryPermitEligible As Boolean
            Get
                Return CBoolFromObj(GetValue("DUITemporaryPermitEligible"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DUITemporaryPermitEligible", value)
            End Set
        End Property

        ''' <summary>
        ''' The four direction flags are four bit columns, not one value, and the code keeps no
        ''' one-of rule: setting DirectionN to True leaves DirectionE as it was, so a screen that
        ''' wants a single direction must clear the other three itself.
        ''' </summary>
        <DBColumn("bit")>
        Public Property DirectionE As Boolean
            Get
                Return CBoolFromObj(GetValue("DirectionE"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DirectionE", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DirectionN As Boolean
            Get
                Return CBoolFromObj(GetValue("DirectionN"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DirectionN", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DirectionS As Boolean
            Get
                Return CBoolFromObj(GetValue("DirectionS"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DirectionS", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DirectionW As Boolean
            Get
                Return CBoolFromObj(GetValue("DirectionW"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DirectionW", value)
            End Set
        End Property

        ''' <summary>
        ''' FatalInjury, SeriousInjury and Injury are three independent bits; none is derived from
        ''' another, so setting FatalInjury does not set Injury.
        ''' </summary>
        <DBColumn("bit")>
        Public Property FatalInjury As Boolean
            Get
                Return CBoolFromObj(GetValue("FatalInjury"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FatalInjury", value)
            End Set
        End Property

        ''' <summary>
        ''' HazardousMaterials is a plain flag; no detail column for it is kept in this class.
        ''' </summary>
        <DBColumn("bit")>
        Public Property HazardousMaterials As Boolean
            Get
                Return CBoolFromObj(GetValue("HazardousMaterials"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("HazardousMaterials", value)
            End Set
        End Property

        ''' <summary>
        ''' The infraction flag is stored apart from the criminal one above; neither setter touches
        ''' the other.
        ''' </summary>
        <DBColumn("bit")>
        Public Property InfractionCourtAppearanceRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("InfractionCourtAppearanceRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("InfractionCourtAppearanceRequired", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Injury As Boolean
            Get
                Return CBoolFromObj(GetValue("Injury"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Injury", value)
            End Set
        End Property

        ''' <summary>
        ''' Motorcycle does not change CommercialVehicle or SixteenPassengerVehicle, so a
        ''' contradictory set of vehicle flags is stored as given.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Motorcycle As Boolean
            Get
                Return CBoolFromObj(GetValue("Motorcycle"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Motorcycle", value)
            End Set
        End Property

        ''' <summary>
        ''' OfficerDeliveryVerification and OfficerReExam are independent bits on the citation, not
        ''' on the officer's party row.
        ''' </summary>
        <DBColumn("bit")>
        Public Property OfficerDeliveryVerification As Boolean
            Get
                Return CBoolFromObj(GetValue("OfficerDeliveryVerification"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("OfficerDeliveryVerification", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property OfficerReExam As Boolean
            Get
                Return CBoolFromObj(GetValue("OfficerReExam"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("OfficerReExam", value)
            End Set
        End Property

        ''' <summary>
        ''' PropertyDamage and PropertyDamageAmount are stored apart: setting an amount does not set
        ''' this flag, and clearing the flag leaves the amount in place.
        ''' </summary>
        <DBColumn("bit")>
        Public Property PropertyDamage As Boolean
            Get
                Return CBoolFromObj(GetValue("PropertyDamage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PropertyDamage", value)
            End Set
        End Property

        ''' <summary>
        ''' SchoolZone and ConstructionZone are separate bits, and both may be True on one citation.
        ''' </summary>
        <DBColumn("bit")>
        Public Property SchoolZone As Boolean
            Get
                Return CBoolFromObj(GetValue("SchoolZone"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SchoolZone", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property SeriousInjury As Boolean
            Get
                Return CBoolFromObj(GetValue("SeriousInjury"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SeriousInjury", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property SixteenPassengerVehicle As Boolean
            Get
                Return CBoolFromObj(GetValue("SixteenPassengerVehicle"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SixteenPassengerVehicle", value)
            End Set
        End Property

        ''' <summary>
        ''' ViolationDUI is only a flag; the DUI fields above are not gated by it in this class, so
        ''' they keep their values when it is False.
        ''' </summary>
        <DBColumn("bit")>
        Public Property ViolationDUI As Boolean
            Get
                Return CBoolFromObj(GetValue("ViolationDUI"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ViolationDUI", value)
            End Set
        End Property

        ''' <summary>
        ''' Both alcohol levels go through CDecFromObj; no setter checks a range, so a negative or
        ''' very large decimal is stored as given, within what the column's type holds.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property AdditionalAlcoholLevel As Decimal
            Get
                Return CDecFromObj(GetValue("AdditionalAlcoholLevel"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AdditionalAlcoholLevel", value)
            End Set
        End Property

        ''' <summary>
        ''' AlcoholLevel and AdditionalAlcoholLevel are two columns; setting one does not copy into
        ''' or compare with the other.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property AlcoholLevel As Decimal
            Get
                Return CDecFromObj(GetValue("AlcoholLevel"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AlcoholLevel", value)
            End Set
        End Property

        ''' <summary>
        ''' The amount is stored as given, including 0 and negative values; only PropertyDamage
        ''' above marks damage as present.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property PropertyDamageAmount As Decimal
            Get
                Return CDecFromObj(GetValue("PropertyDamageAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PropertyDamageAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' DistanceFeet and DistanceMiles are two integer columns, not one distance converted
        ''' between units; setting DistanceMiles to 1 leaves DistanceFeet as it was and does not add
        ''' 5280 to it.
        ''' </summary>
        <DBColumn("int")>
        Public Property DistanceFeet As Integer
            Get
                Return CIntFromObj(GetValue("DistanceFeet"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DistanceFeet", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property DistanceMiles As Integer
            Get
                Return CIntFromObj(GetValue("DistanceMiles"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DistanceMiles", value)
            End Set
        End Property

        ''' <summary>
        ''' OfNode is a plain integer with no lookup or range check in this class.
        ''' </summary>
        <DBColumn("int")>
        Public Property OfNode As Integer
            Get
                Return CIntFromObj(GetValue("OfNode"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OfNode", value)
            End Set
        End Property

        ''' <summary>
        ''' Officer2ID is an integer key kept apart from the free-text Officer2Information below;
        ''' neither setter fills the other, so the text is not rebuilt when the ID changes.
        ''' </summary>
        <DBColumn("int")>
        Public Property Officer2ID As Integer
            Get
                Return CIntFromObj(GetValue("Officer2ID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Officer2ID", value)
            End Set
        End Property

        ''' <summary>
        ''' FHPID is only the stored integer; reading it does not load the cFHP row described
        ''' further down.
        ''' </summary>
        <DBColumn("int")>
        Public Property FHPID As Integer
            Get
                Return CIntFromObj(GetValue("FHPID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FHPID", value)
            End Set
        End Property

        ''' <summary>
        ''' MethodOfArrest is stored as a bare integer; no enum in this file maps its values.
        ''' </summary>
        <DBColumn("int")>
        Public Property MethodOfArrest As Integer
            Get
                Return CIntFromObj(GetValue("MethodOfArrest"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MethodOfArrest", value)
            End Set
        End Property

        ''' <summary>
        ''' VehicleTagExpirationYear and VehicleYear are integers, while cFHP keeps
        ''' DriverLicenseExpireYear as a string, so comparing those years needs a conversion.
        ''' </summary>
        <DBColumn("int")>
        Public Property VehicleTagExpirationYear As Integer
            Get
                Return CIntFromObj(GetValue("VehicleTagExpirationYear"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VehicleTagExpirationYear", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property VehicleYear As Integer
            Get
                Return CIntFromObj(GetValue("VehicleYear"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VehicleYear", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text kept beside DUILicenseSurrendered; nothing here requires it when that flag is
        ''' False.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property DUILicenseNotSurrenderedReason As String
            Get
                Return CStrFromObj(GetValue("DUILicenseNotSurrenderedReason"))
            End Get
            Set(ByVal value As String)
                SetValue("DUILicenseNotSurrenderedReason", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text kept beside DUITemporaryPermitEligible; it is not cleared when eligibility is
        ''' set.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property DUITemporaryPermitNotEligibleReason As String
            Get
                Return CStrFromObj(GetValue("DUITemporaryPermitNotEligibleReason"))
            End Get
            Set(ByVal value As String)
                SetValue("DUITemporaryPermitNotEligibleReason", value)
            End Set
        End Property

        ''' <summary>
        ''' Officer2Information is free text for the second officer and is not derived from
        ''' Officer2ID.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Officer2Information As String
            Get
                Return CStrFromObj(GetValue("Officer2Information"))
            End Get
            Set(ByVal value As String)
                SetValue("Officer2Information", value)
            End Set
        End Property

        ''' <summary>
        ''' OfficerInformation is free text on the citation; it is not read from a party row.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property OfficerInformation As String
            Get
                Return CStrFromObj(GetValue("OfficerInformation"))
            End Get
            Set(ByVal value As String)
                SetValue("OfficerInformation", value)
            End Set
        End Property

        ''' <summary>
        ''' The setter applies no length or content check, so any length limit comes only from the
        ''' column.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property OtherComments As String
            Get
                Return CStrFromObj(GetValue("OtherComments"))
            End Get
            Set(ByVal value As String)
                SetValue("OtherComments", value)
            End Set
        End Property

        ''' <summary>
        ''' RoadType and SpeedMeasuringDevice are free strings, not codes checked against a list
        ''' here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property RoadType As String
            Get
                Return CStrFromObj(GetValue("RoadType"))
            End Get
            Set(ByVal value As String)
                SetValue("RoadType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property SpeedMeasuringDevice As String
            Get
                Return CStrFromObj(GetValue("SpeedMeasuringDevice"))
            End Get
            Set(ByVal value As String)
                SetValue("SpeedMeasuringDevice", value)
            End Set
        End Property

        ''' <summary>
        ''' The vehicle description columns are plain strings; none of their setters trims,
        ''' upper-cases or validates the text.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property VehicleColor As String
            Get
                Return CStrFromObj(GetValue("VehicleColor"))
            End Get
            Set(ByVal value As String)
                SetValue("VehicleColor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property VehicleMake As String
            Get
                Return CStrFromObj(GetValue("VehicleMake"))
            End Get
            Set(ByVal value As String)
                SetValue("VehicleMake", value)
            End Set
        End Property

        ''' <summary>
        ''' VehicleState is stored as typed, with no check against a list of states.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property VehicleState As String
            Get
                Return CStrFromObj(GetValue("VehicleState"))
            End Get
            Set(ByVal value As String)
                SetValue("VehicleState", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property VehicleStyle As String
            Get
                Return CStrFromObj(GetValue("VehicleStyle"))
            End Get
            Set(ByVal value As String)
                SetValue("VehicleStyle", value)
            End Set
        End Property

        ''' <summary>
        ''' VehicleTagNumber and VehicleTrailerTagNumber are separate columns; setting one does not
        ''' copy into the other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property VehicleTagNumber As String
            Get
                Return CStrFromObj(GetValue("VehicleTagNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("VehicleTagNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property VehicleTrailerTagNumber As String
            Get
                Return CStrFromObj(GetValue("VehicleTrailerTagNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("VehicleTrailerTagNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Status is free text on the citation, unlike cCheck's eCheckStatus or cPackage's
        ''' PackageStatuses constants; any string is stored.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
            End Set
        End Property

        ''' <summary>
        ''' ViolationTime is a column of its own beside ViolationDate; ValidateTCATS checks only
        ''' ViolationDate, so a missing time adds nothing to TCATSErrors.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property ViolationTime As Date
            Get
                Return CDateFromObj(GetValue("ViolationTime"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the default of an unset Date, is written as Nothing so the column
                ' is left empty instead of holding year 1, which SQL Server's datetime type cannot
                ' store; assigning New Date() therefore clears the column, while any other time is
                ' stored as given.
                SetValue("ViolationTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cFHP

        ''' <summary>
        ''' The cFHP driver name is kept in four parts with no combined display name built here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property DriverFirstName As String
            Get
                Return CStrFromObj(GetValue("DriverFirstName"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverFirstName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DriverMiddleName As String
            Get
                Return CStrFromObj(GetValue("DriverMiddleName"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverMiddleName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DriverLastName As String
            Get
                Return CStrFromObj(GetValue("DriverLastName"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverLastName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DriverSuffix As String
            Get
                Return CStrFromObj(GetValue("DriverSuffix"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverSuffix", value)
            End Set
        End Property

        ''' <summary>
        ''' The cFHP address columns are strings stored as given; none is checked or formatted.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property StreetAddress As String
            Get
                Return CStrFromObj(GetValue("StreetAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("StreetAddress", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property City As String
            Get
                Return CStrFromObj(GetValue("City"))
            End Get
            Set(ByVal value As String)
                SetValue("City", value)
            End Set
        End Property

        ''' <summary>
        ''' The key is StateofDriversAddress exactly as spelled, and it must match the column name.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property StateofDriversAddress As String
            Get
                Return CStrFromObj(GetValue("StateofDriversAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("StateofDriversAddress", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ZipCode As String
            Get
                Return CStrFromObj(GetValue("ZipCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ZipCode", value)
            End Set
        End Property

        ''' <summary>
        ''' BirthDate is a string, unlike cParty.DOB, which ValidateTCATS compares with
        ''' Date.MinValue; nothing here parses it, so any text is stored.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property BirthDate As String
            Get
                Return CStrFromObj(GetValue("BirthDate"))
            End Get
            Set(ByVal value As String)
                SetValue("BirthDate", value)
            End Set
        End Property

        ''' <summary>
        ''' Sex and Height are free strings with no code list or unit checked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Sex As String
            Get
                Return CStrFromObj(GetValue("Sex"))
            End Get
            Set(ByVal value As String)
                SetValue("Sex", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Height As String
            Get
                Return CStrFromObj(GetValue("Height"))
            End Get
            Set(ByVal value As String)
                SetValue("Height", value)
            End Set
        End Property

        ''' <summary>
        ''' These are the cFHP row's license fields; ValidateTCATS reads the defendant party's
        ''' DriversLicenseState and DriversLicenseNumber instead, so filling these alone does not
        ''' clear its errors.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property DriverLicenseState As String
            Get
                Return CStrFromObj(GetValue("DriverLicenseState"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverLicenseState", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DriverLicenseNumber As String
            Get
                Return CStrFromObj(GetValue("DriverLicenseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverLicenseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' DriverLicenseClass is stored as given, with no check against a list of classes.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property DriverLicenseClass As String
            Get
                Return CStrFromObj(GetValue("DriverLicenseClass"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverLicenseClass", value)
            End Set
        End Property

        ''' <summary>
        ''' DriverLicenseExpireYear is text, so a value such as a two-digit year is kept exactly as
        ''' typed.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property DriverLicenseExpireYear As String
            Get
                Return CStrFromObj(GetValue("DriverLicenseExpireYear"))
            End Get
            Set(ByVal value As String)
                SetValue("DriverLicenseExpireYear", value)
            End Set
        End Property

        ''' <summary>
        ''' Telephone is one free string; it is not split into parts or formatted.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Telephone As String
            Get
                Return CStrFromObj(GetValue("Telephone"))
            End Get
            Set(ByVal value As String)
                SetValue("Telephone", value)
            End Set
        End Property

    End Class

    Partial Public Class cFieldDefault

        ''' <summary>
        ''' FieldVisible and IsRequired are independent bits, so a field default can be stored as
        ''' required while hidden; nothing in this class forbids that pair.
        ''' </summary>
        <DBColumn("bit")>
        Public Property FieldVisible As Boolean
            Get
                Return CBoolFromObj(GetValue("FieldVisible"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FieldVisible", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given; a required field that is never shown is not rejected here.
        ''' </summary>
        <DBColumn("bit")>
        Public Property IsRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("IsRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsRequired", value)
            End Set
        End Property

    End Class

    Partial Public Class cStatute

        ''' <summary>
        ''' TemplateID is a plain integer on the statute, with no lookup of a template in this
        ''' class.
        ''' </summary>
        <DBColumn("int")>
        Public Property TemplateID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtType

        ''' <summary>
        ''' Unlike FeeGroups, which runs a new GetByCourtType query on each read, CCISExportType and
        ''' UCNCourtType return the values stored on the court type's own row.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property CCISExportType As String
            Get
                Return CStrFromObj(GetValue("CCISExportType"))
            End Get
            Set(ByVal value As String)
                SetValue("CCISExportType", value)
            End Set
        End Property

        ''' <summary>
        ''' UCNCourtType is a free string; no format or length is checked before it is stored.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property UCNCourtType As String
            Get
                Return CStrFromObj(GetValue("UCNCourtType"))
            End Get
            Set(ByVal value As String)
                SetValue("UCNCourtType", value)
            End Set
        End Property

    End Class

End Namespace
