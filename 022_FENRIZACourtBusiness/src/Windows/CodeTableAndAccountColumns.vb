' Columns that the main program's (010) screens read and write (in Schema/Court.sql):
' case types, party types, redemptions, compliance types, fees and their GL accounts, parties'
' marriages and employment, check accounts, e-filing, field defaults, citations.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseType
        ''' <summary>
        ''' The attribute records the SQL type of the column, "int" here, which matches the Integer
        ''' that the getter returns through CIntFromObj.
        ''' </summary>
        <DBColumn("int")>
        Public Property CountyBranchID As Integer
            Get
                ' The getter reads the column by the same name string that the setter writes.
                ' Renaming the property does no harm, but changing only one of the two strings
                ' breaks the round trip between them.
                Return CIntFromObj(GetValue("CountyBranchID"))
            End Get
            Set(ByVal value As Integer)
                ' The branch id is stored exactly as given, with no range check or lookup in the
                ' property.
                SetValue("CountyBranchID", value)
            End Set
        End Property

        ''' <summary>
        ''' A "bit" column maps to a Boolean property, and the raw stored object is read back
        ''' through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Property AllowDisposeCaseBeforeParties As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowDisposeCaseBeforeParties"))
            End Get
            Set(ByVal value As Boolean)
                ' The setter stores True or False unchanged under the column name.
                SetValue("AllowDisposeCaseBeforeParties", value)
            End Set
        End Property
    End Class

    Partial Public Class cCasePartyType
        ''' <summary>
        ''' Required is a "bit" column kept under its own name. The property only stores and reads
        ''' the flag.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Required As Boolean
            Get
                Return CBoolFromObj(GetValue("Required"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Required", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseRedemption
        ''' <summary>
        ''' Priority is a plain "int". The setter accepts any Integer, including zero and negatives,
        ''' and checks none of them.
        ''' </summary>
        <DBColumn("int")>
        Public Property Priority As Integer
            Get
                Return CIntFromObj(GetValue("Priority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Priority", value)
            End Set
        End Property

        ''' <summary>
        ''' A "decimal" column maps to the .NET Decimal, which holds money amounts exactly, without
        ''' the binary rounding a Double would add.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property LienAmount As Decimal
            Get
                Return CDecFromObj(GetValue("LienAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("LienAmount", value)
            End Set
        End Property
    End Class

    Partial Public Class cComplianceType
        ''' <summary>
        ''' ShowRequired is another "bit" flag, stored and read under the string "ShowRequired".
        ''' </summary>
        <DBColumn("bit")>
        Public Property ShowRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowRequired", value)
            End Set
        End Property
    End Class

    Partial Public Class cFee
        ''' <summary>
        ''' FeeCategory is free "nvarchar" text. The setter passes the string on unchanged, so an
        ''' empty string or Nothing reaches SetValue as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property FeeCategory As String
            Get
                Return CStrFromObj(GetValue("FeeCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeCategory", value)
            End Set
        End Property

        ''' <summary>
        ''' The page-count alert is a stored flag read through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Property AlertForNumberOfPages As Boolean
            Get
                Return CBoolFromObj(GetValue("AlertForNumberOfPages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AlertForNumberOfPages", value)
            End Set
        End Property
    End Class

    Partial Public Class cFeeDisbursement
        ''' <summary>
        ''' The percentage is kept exactly as the Decimal passed in. No scaling and no bound such as
        ''' 0 to 100 is applied here.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property FeePercentage As Decimal
            Get
                Return CDecFromObj(GetValue("FeePercentage"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("FeePercentage", value)
            End Set
        End Property

        ''' <summary>
        ''' FSReference is stored as "nvarchar" text, with no parsing or format check in the
        ''' property.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property FSReference As String
            Get
                Return CStrFromObj(GetValue("FSReference"))
            End Get
            Set(ByVal value As String)
                SetValue("FSReference", value)
            End Set
        End Property
    End Class

    Partial Public Class cGLDetail
        ''' <summary>
        ''' DisburseAmount uses the same Decimal mapping as the other money columns and is read back
        ''' through CDecFromObj.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property DisburseAmount As Decimal
            Get
                Return CDecFromObj(GetValue("DisburseAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("DisburseAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseBondID is a bare Integer id. The property does not look up the bond row it names.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseBondID", value)
            End Set
        End Property
    End Class

    Partial Public Class cMasterGL
        ''' <summary>
        ''' GLDescription is plain "nvarchar" text, stored verbatim.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property GLDescription As String
            Get
                Return CStrFromObj(GetValue("GLDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("GLDescription", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyMarriage
        ''' <summary>
        ''' A Date cannot hold Nothing, so Date.MinValue, the value an unassigned Date holds, stands
        ''' for "no date" when the value is written.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property MarriageEndedDate As Date
            Get
                Return CDateFromObj(GetValue("MarriageEndedDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj is required here. Without it, If would type both branches as Date, Nothing
                ' would turn back into Date.MinValue, and the column would get that earliest date
                ' instead of a null.
                SetValue("MarriageEndedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cPartyEmployment
        ''' <summary>
        ''' EmployerID is an Integer id stored as given, with no lookup in the property.
        ''' </summary>
        <DBColumn("int")>
        Public Property EmployerID As Integer
            Get
                Return CIntFromObj(GetValue("EmployerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EmployerID", value)
            End Set
        End Property

        ''' <summary>
        ''' Address1 is free text, passed to SetValue unchanged.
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
    End Class

    Partial Public Class cCheckAccount
        ''' <summary>
        ''' ReportID is an "int" column, read back through CIntFromObj.
        ''' </summary>
        <DBColumn("int")>
        Public Property ReportID As Integer
            Get
                Return CIntFromObj(GetValue("ReportID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ReportID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCheckAccountApprovalLevel
        ''' <summary>
        ''' RightName is stored as plain text. The property does not check it against any list of
        ''' rights.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property

        ''' <summary>
        ''' ApprovalRank is a plain Integer. Any ordering among approval levels is left to the code
        ''' that reads it.
        ''' </summary>
        <DBColumn("int")>
        Public Property ApprovalRank As Integer
            Get
                Return CIntFromObj(GetValue("ApprovalRank"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ApprovalRank", value)
            End Set
        End Property
    End Class

    Partial Public Class cEFileParcel
        <DBColumn("datetime")>
        Public Property RecordingDate As Date
            Get
                Return CDateFromObj(GetValue("RecordingDate"))
            End Get
            Set(ByVal value As Date)
                ' As with the other date columns, Date.MinValue is written as a null. CObj keeps
                ' If typed as Object so that the null survives.
                SetValue("RecordingDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property DateOfDeedOfTrust As Date
            Get
                Return CDateFromObj(GetValue("DateOfDeedOfTrust"))
            End Get
            Set(ByVal value As Date)
                ' The same Date.MinValue-to-null rule applies to DateOfDeedOfTrust.
                SetValue("DateOfDeedOfTrust", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cEfileDocument
        ''' <summary>
        ''' SequenceNumber is stored as given. The property neither checks for duplicates nor
        ''' renumbers.
        ''' </summary>
        <DBColumn("int")>
        Public Property SequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("SequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SequenceNumber", value)
            End Set
        End Property
    End Class

    Partial Public Class cFieldDefault
        ''' <summary>
        ''' UniqueOn is a "bit" flag. The property does not enforce uniqueness itself.
        ''' </summary>
        <DBColumn("bit")>
        Public Property UniqueOn As Boolean
            Get
                Return CBoolFromObj(GetValue("UniqueOn"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UniqueOn", value)
            End Set
        End Property

        ''' <summary>
        ''' ValidationConditions is kept as raw "nvarchar" text and is not parsed or checked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ValidationConditions As String
            Get
                Return CStrFromObj(GetValue("ValidationConditions"))
            End Get
            Set(ByVal value As String)
                SetValue("ValidationConditions", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseFeeDisbursement
        <DBColumn("datetime")>
        Public Property InactivePerStatuteFeeChange As Date
            Get
                Return CDateFromObj(GetValue("InactivePerStatuteFeeChange"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is stored as a null, as in the other date setters. Without CObj,
                ' the null would turn back into the minimum date.
                SetValue("InactivePerStatuteFeeChange", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cCitation
        <DBColumn("nvarchar")>
        Public Property TCATSErrors As String
            Get
                Return CStrFromObj(GetValue("TCATSErrors"))
            End Get
            Set(ByVal value As String)
                ' The setter replaces the whole text; it does not append to what was stored
                ' before.
                SetValue("TCATSErrors", value)
            End Set
        End Property
    End Class

    Partial Public Class cEvidenceType
        ''' <summary>
        ''' Code is a plain text column with no case or length rule applied in the property.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Code As String
            Get
                Return CStrFromObj(GetValue("Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Code", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyPrescription
        ''' <summary>
        ''' Name is stored verbatim as "nvarchar".
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Name As String
            Get
                Return CStrFromObj(GetValue("Name"))
            End Get
            Set(ByVal value As String)
                SetValue("Name", value)
            End Set
        End Property
    End Class

End Namespace
