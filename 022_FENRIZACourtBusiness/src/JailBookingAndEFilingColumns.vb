' Columns of the booking, e-filing and attribute records that the main program's (010) screens
' show, with their columns in Schema/Court.sql.
Namespace FENRIZA.Court.Business

    Partial Public Class cJailBooking
        ''' <summary>
        ''' Each property below follows one pattern. The getter reads the record's value under a
        ''' column-name key through GetValue and converts it with the CxxFromObj helper for the
        ''' declared type. The setter stores the value under the same key through SetValue. The two
        ''' keys must stay identical, or a value written is not the one read back.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Custody As String
            Get
                ' The key is a plain string, so the compiler does not check it; it must match the
                ' column name exactly, and a rename here alone breaks the link to the stored
                ' value.
                Return CStrFromObj(GetValue("Custody"))
            End Get
            Set(ByVal value As String)
                ' The setter passes the value on as given, with no trimming, casing or length
                ' check of its own.
                SetValue("Custody", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property MiddleName As String
            Get
                Return CStrFromObj(GetValue("MiddleName"))
            End Get
            Set(ByVal value As String)
                SetValue("MiddleName", value)
            End Set
        End Property

        ''' <summary>
        ''' Phone numbers are kept as nvarchar text rather than numbers, so a value with punctuation
        ''' such as (555) 010-0199 fits the column.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property HomePhone As String
            Get
                Return CStrFromObj(GetValue("HomePhone"))
            End Get
            Set(ByVal value As String)
                SetValue("HomePhone", value)
            End Set
        End Property

        ''' <summary>
        ''' Work, home and cell phones are separate columns; setting one does not fill or clear the
        ''' others.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property WorkPhone As String
            Get
                Return CStrFromObj(GetValue("WorkPhone"))
            End Get
            Set(ByVal value As String)
                SetValue("WorkPhone", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CellPhone As String
            Get
                Return CStrFromObj(GetValue("CellPhone"))
            End Get
            Set(ByVal value As String)
                SetValue("CellPhone", value)
            End Set
        End Property

        ''' <summary>
        ''' Height and Weight are text columns, not numbers, so a value like 5'10" is valid here;
        ''' any comparison or arithmetic needs the caller to parse them first.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Height As String
            Get
                Return CStrFromObj(GetValue("Height"))
            End Get
            Set(ByVal value As String)
                SetValue("Height", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Weight As String
            Get
                Return CStrFromObj(GetValue("Weight"))
            End Get
            Set(ByVal value As String)
                SetValue("Weight", value)
            End Set
        End Property

        ''' <summary>
        ''' Address1 and Address2 are independent columns; nothing here joins them or requires the
        ''' second when the first is set.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Address1 As String
            Get
                Return CStrFromObj(GetValue("Address1"))
            End Get
            Set(ByVal value As String)
                SetValue("Address1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Address2 As String
            Get
                Return CStrFromObj(GetValue("Address2"))
            End Get
            Set(ByVal value As String)
                SetValue("Address2", value)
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
        ''' City and State read the booking's own row; cEFileParcel declares properties with the
        ''' same names and keys, but each class resolves them against its own record.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        ''' <summary>
        ''' Held as text, so a code such as 01234 keeps its leading zero and a hyphenated ZIP+4
        ''' fits. The key is "ZipCode" here but "Zip" on cEFileParcel, so copying between the two
        ''' records must map the names.
        ''' </summary>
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
        ''' Free text: nothing here checks hair or eye color against a fixed list.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property HairColor As String
            Get
                Return CStrFromObj(GetValue("HairColor"))
            End Get
            Set(ByVal value As String)
                SetValue("HairColor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property EyeColor As String
            Get
                Return CStrFromObj(GetValue("EyeColor"))
            End Get
            Set(ByVal value As String)
                SetValue("EyeColor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property IdentifyingCharacteristics As String
            Get
                Return CStrFromObj(GetValue("IdentifyingCharacteristics"))
            End Get
            Set(ByVal value As String)
                SetValue("IdentifyingCharacteristics", value)
            End Set
        End Property

        ''' <summary>
        ''' The whole import payload is one string; the property does no parsing, so any structure
        ''' inside it is for the caller to interpret.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property RawImportData As String
            Get
                Return CStrFromObj(GetValue("RawImportData"))
            End Get
            Set(ByVal value As String)
                SetValue("RawImportData", value)
            End Set
        End Property
    End Class

    Partial Public Class cEFileParcel
        <DBColumn("nvarchar")>
        Public Property Subdivision As String
            Get
                Return CStrFromObj(GetValue("Subdivision"))
            End Get
            Set(ByVal value As String)
                SetValue("Subdivision", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PropertyType As String
            Get
                Return CStrFromObj(GetValue("PropertyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyType", value)
            End Set
        End Property

        ''' <summary>
        ''' The key has no "1" suffix, unlike cCaseParcel.PropertyAddress1, so moving an address
        ''' between the e-filing and case parcel records must map PropertyAddress to
        ''' PropertyAddress1.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property PropertyAddress As String
            Get
                Return CStrFromObj(GetValue("PropertyAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyAddress", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PropertyAddress2 As String
            Get
                Return CStrFromObj(GetValue("PropertyAddress2"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyAddress2", value)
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

        <DBColumn("nvarchar")>
        Public Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Zip As String
            Get
                Return CStrFromObj(GetValue("Zip"))
            End Get
            Set(ByVal value As String)
                SetValue("Zip", value)
            End Set
        End Property

        ''' <summary>
        ''' Parcel numbers are text, so separators and leading zeros in an identifier like
        ''' 0123-45-678 are kept.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property CountyParcelNumber As String
            Get
                Return CStrFromObj(GetValue("CountyParcelNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CountyParcelNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' County and state parcel numbers are stored apart; neither is derived from the other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property StateParcelNumber As String
            Get
                Return CStrFromObj(GetValue("StateParcelNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("StateParcelNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ReceptionNumber As String
            Get
                Return CStrFromObj(GetValue("ReceptionNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ReceptionNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property LegalDescription As String
            Get
                Return CStrFromObj(GetValue("LegalDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("LegalDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property BreachStatement As String
            Get
                Return CStrFromObj(GetValue("BreachStatement"))
            End Get
            Set(ByVal value As String)
                SetValue("BreachStatement", value)
            End Set
        End Property

        ''' <summary>
        ''' Decimal columns convert through CDecFromObj. The code does not fix whether the rate is a
        ''' fraction (0.05) or a percentage (5), so every caller must use the same form.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property InterestRate As Decimal
            Get
                Return CDecFromObj(GetValue("InterestRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InterestRate", value)
            End Set
        End Property

        ''' <summary>
        ''' Money amounts use Decimal rather than Double, so sums such as 0.10 + 0.20 come out as
        ''' exactly 0.30 with no binary rounding.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property OriginalNoteAmount As Decimal
            Get
                Return CDecFromObj(GetValue("OriginalNoteAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("OriginalNoteAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' Nothing ties this balance to OriginalNoteAmount: the setter accepts a balance above the
        ''' original amount, or below zero, without a check.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property UnpaidPrincipalBalance As Decimal
            Get
                Return CDecFromObj(GetValue("UnpaidPrincipalBalance"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("UnpaidPrincipalBalance", value)
            End Set
        End Property
    End Class

    Partial Public Class cEfile
        ''' <summary>
        ''' An int column read through CIntFromObj; the property holds the ID number only and does
        ''' not load or check the case type it points at.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseTypeId As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseTypeId", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PaymentType As String
            Get
                Return CStrFromObj(GetValue("PaymentType"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentType", value)
            End Set
        End Property

        ''' <summary>
        ''' A bit column surfaced as Boolean through CBoolFromObj; setting it records the request
        ''' only and does not change PaymentType.
        ''' </summary>
        <DBColumn("bit")>
        Public Property PaymentWaiverRequested As Boolean
            Get
                Return CBoolFromObj(GetValue("PaymentWaiverRequested"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PaymentWaiverRequested", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property EfileType As String
            Get
                Return CStrFromObj(GetValue("EfileType"))
            End Get
            Set(ByVal value As String)
                SetValue("EfileType", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text; setting it does not by itself change any other column of the filing.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property RejectionReason As String
            Get
                Return CStrFromObj(GetValue("RejectionReason"))
            End Get
            Set(ByVal value As String)
                SetValue("RejectionReason", value)
            End Set
        End Property
    End Class

    Partial Public Class cEfileParty
        ''' <summary>
        ''' One alias as a single string, so more than one alias has to share this one value.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property AliasName As String
            Get
                Return CStrFromObj(GetValue("AliasName"))
            End Get
            Set(ByVal value As String)
                SetValue("AliasName", value)
            End Set
        End Property

        ''' <summary>
        ''' A bit column read through CBoolFromObj, like PaymentWaiverRequested on cEfile.
        ''' </summary>
        <DBColumn("bit")>
        Public Property ServiceRequested As Boolean
            Get
                Return CBoolFromObj(GetValue("ServiceRequested"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ServiceRequested", value)
            End Set
        End Property
    End Class

    Partial Public Class cAttribute
        ''' <summary>
        ''' The question text is the only column this part adds to cAttribute; it goes through the
        ''' same string GetValue/SetValue key pattern.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property FieldQuestion As String
            Get
                Return CStrFromObj(GetValue("FieldQuestion"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldQuestion", value)
            End Set
        End Property
    End Class

End Namespace
