' The columns of tblCaseCharge that the Charges tab's details (ucChargeDetails) bind to.
Namespace FENRIZA.Court.Business
    Partial Public Class cCaseCharge
        ''' <summary>
        ''' Gives each charge column a typed property over the item's stored values. A getter reads
        ''' the value by its column name with GetValue and turns it into the property's type with
        ''' the matching CDecFromObj, CStrFromObj, CIntFromObj or CDateFromObj helper. A setter
        ''' hands the new value back through SetValue under the same name. The DBColumn attribute on
        ''' each property tags it with the column's SQL type name (decimal, nvarchar, int or
        ''' datetime). No property depends on another or on the order of calls, and only the date
        ''' setters change their input, passing Nothing in place of Date.MinValue.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property CourtChargeAmount As Decimal
            Get
                ' The key string here must match the one its setter passes to SetValue, or the
                ' property would read one stored value and write another.
                Return CDecFromObj(GetValue("CourtChargeAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CourtChargeAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' Court, initial and prosecutor charges each keep an amount with a range and a unit as
        ''' free text; they are separate columns, and nothing here keeps the three sets in step.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property CourtChargeRange As String
            Get
                Return CStrFromObj(GetValue("CourtChargeRange"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtChargeRange", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CourtChargeUnit As String
            Get
                Return CStrFromObj(GetValue("CourtChargeUnit"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtChargeUnit", value)
            End Set
        End Property

        ''' <summary>
        ''' A whole number of days, read back through CIntFromObj; apart from this count and the
        ''' notice date, every impoundment field is nvarchar text.
        ''' </summary>
        <DBColumn("int")>
        Public Property ImpoundmentDays As Integer
            Get
                Return CIntFromObj(GetValue("ImpoundmentDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ImpoundmentDays", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ImpoundmentNoticeDate As Date
            Get
                Return CDateFromObj(GetValue("ImpoundmentNoticeDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj is what keeps Nothing as a real null here: with If(cond, Nothing, value) on
                ' a Date, Visual Basic would type the result as Date and turn Nothing back into
                ' Date.MinValue. So setting 01/01/0001 hands SetValue Nothing, and any other date
                ' is passed unchanged as an Object.
                SetValue("ImpoundmentNoticeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The plate, VIN and vehicle fields are stored exactly as given, with no trimming or case
        ''' change in these setters.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ImpoundmentPlateNumber As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentPlateNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentPlateNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImpoundmentVIN As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentVIN"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentVIN", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImpoundmentVehicleColor As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentVehicleColor"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentVehicleColor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImpoundmentVehicleMake As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentVehicleMake"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentVehicleMake", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImpoundmentVehicleModel As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentVehicleModel"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentVehicleModel", value)
            End Set
        End Property

        ''' <summary>
        ''' The year is nvarchar, so a value such as "2019" is kept and compared as text, not as a
        ''' number.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ImpoundmentVehicleYear As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentVehicleYear"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentVehicleYear", value)
            End Set
        End Property
        <DBColumn("datetime")>
        Public Property AppealDate As Date
            Get
                Return CDateFromObj(GetValue("AppealDate"))
            End Get
            Set(ByVal value As Date)
                ' Same rule as ImpoundmentNoticeDate: an AppealDate of Date.MinValue is handed to
                ' SetValue as Nothing, not as a date.
                SetValue("AppealDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property AppearanceTypeCode As String
            Get
                Return CStrFromObj(GetValue("AppearanceTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("AppearanceTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ComplaintNumber As String
            Get
                Return CStrFromObj(GetValue("ComplaintNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ComplaintNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' An nvarchar column, so this essential fact ID is a string, and any lookup or comparison
        ''' on it is a text comparison, as with InitialEssentialFactID and
        ''' ProsecutorEssentialFactID.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property CourtEssentialFactID As String
            Get
                Return CStrFromObj(GetValue("CourtEssentialFactID"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtEssentialFactID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CourtEssentialFacts As String
            Get
                Return CStrFromObj(GetValue("CourtEssentialFacts"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtEssentialFacts", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CourtGeneralOffenseCharacter As String
            Get
                Return CStrFromObj(GetValue("CourtGeneralOffenseCharacter"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtGeneralOffenseCharacter", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CourtStatuteDescription As String
            Get
                Return CStrFromObj(GetValue("CourtStatuteDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtStatuteDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' The initial amount is a separate decimal column from CourtChargeAmount and
        ''' ProsecutorChargeAmount; setting one leaves the others as they were.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property InitialChargeAmount As Decimal
            Get
                Return CDecFromObj(GetValue("InitialChargeAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InitialChargeAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property InitialChargeRange As String
            Get
                Return CStrFromObj(GetValue("InitialChargeRange"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialChargeRange", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property InitialChargeUnit As String
            Get
                Return CStrFromObj(GetValue("InitialChargeUnit"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialChargeUnit", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property InitialEssentialFactID As String
            Get
                Return CStrFromObj(GetValue("InitialEssentialFactID"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialEssentialFactID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property InitialEssentialFacts As String
            Get
                Return CStrFromObj(GetValue("InitialEssentialFacts"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialEssentialFacts", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property InitialGeneralOffenseCharacter As String
            Get
                Return CStrFromObj(GetValue("InitialGeneralOffenseCharacter"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialGeneralOffenseCharacter", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Property ProsecutorChargeAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ProsecutorChargeAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ProsecutorChargeAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorChargeRange As String
            Get
                Return CStrFromObj(GetValue("ProsecutorChargeRange"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorChargeRange", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorChargeUnit As String
            Get
                Return CStrFromObj(GetValue("ProsecutorChargeUnit"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorChargeUnit", value)
            End Set
        End Property

        ''' <summary>
        ''' The deferment start and end dates each map Date.MinValue to Nothing on their own, and no
        ''' check here ties the end date to the start date.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property ProsecutorDefermentDate As Date
            Get
                Return CDateFromObj(GetValue("ProsecutorDefermentDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ProsecutorDefermentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ProsecutorDefermentEndDate As Date
            Get
                Return CDateFromObj(GetValue("ProsecutorDefermentEndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ProsecutorDefermentEndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorDefermentStatus As String
            Get
                Return CStrFromObj(GetValue("ProsecutorDefermentStatus"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorDefermentStatus", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorEssentialFactID As String
            Get
                Return CStrFromObj(GetValue("ProsecutorEssentialFactID"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorEssentialFactID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorEssentialFacts As String
            Get
                Return CStrFromObj(GetValue("ProsecutorEssentialFacts"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorEssentialFacts", value)
            End Set
        End Property

        ''' <summary>
        ''' A plain text column that is read and written as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property SAOCaseNumber As String
            Get
                Return CStrFromObj(GetValue("SAOCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("SAOCaseNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property TrialType As String
            Get
                Return CStrFromObj(GetValue("TrialType"))
            End Get
            Set(ByVal value As String)
                SetValue("TrialType", value)
            End Set
        End Property

        ''' <summary>
        ''' VerdictDate follows the same MinValue-to-Nothing rule as the other dates, and nothing
        ''' here links it to VerdictTypeCode below.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property VerdictDate As Date
            Get
                Return CDateFromObj(GetValue("VerdictDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VerdictDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property VerdictTypeCode As String
            Get
                Return CStrFromObj(GetValue("VerdictTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("VerdictTypeCode", value)
            End Set
        End Property
    End Class
End Namespace
