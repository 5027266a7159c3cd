' Columns that the main program's (010) screens read and write (in Schema/Court.sql):
' the case of a redemption, recording, program, petition, cure, lien or bankruptcy, and others.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseRedemption
        ''' <summary>
        ''' Each property here keeps its value in the object's row under a column of the same name,
        ''' through GetValue and SetValue, while the DBColumn attribute gives that column's SQL
        ''' type. The name string is the only link to the column, so the getter and setter must use
        ''' the same spelling. CIntFromObj turns the stored object into an Integer rather than
        ''' casting it directly.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property RedemptionStartDate As Date
            Get
                Return CDateFromObj(GetValue("RedemptionStartDate"))
            End Get
            Set(ByVal value As Date)
                ' A start date equal to Date.MinValue is written as Nothing, so an unset Date is
                ' kept as an empty value rather than as that first possible date. The CObj around
                ' the other branch matters: without it, If would take Date as its type, Nothing
                ' would turn back into Date.MinValue, and the check would have no effect.
                SetValue("RedemptionStartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property RedemptionEndDate As Date
            Get
                Return CDateFromObj(GetValue("RedemptionEndDate"))
            End Get
            Set(ByVal value As Date)
                ' The end date follows the start date's rule: MinValue is written as Nothing, and
                ' CObj keeps If typed as Object so that Nothing stays empty.
                SetValue("RedemptionEndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property IntentFiledDate As Date
            Get
                Return CDateFromObj(GetValue("IntentFiledDate"))
            End Get
            Set(ByVal value As Date)
                ' The intent-filed date keeps the same MinValue-to-Nothing rule, so an absent
                ' filing date is stored empty like the redemption dates.
                SetValue("IntentFiledDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Property FundsReceived As Boolean
            Get
                ' The flag is read through CBoolFromObj. The setter writes the Boolean as it is,
                ' with no empty case, so every value saved here is True or False.
                Return CBoolFromObj(GetValue("FundsReceived"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FundsReceived", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseRecording
        ''' <summary>
        ''' Links a recording row to its case by the case's ID, with the same getter and setter
        ''' pattern as the redemption's CaseID.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseProgram
        ''' <summary>
        ''' Links a program row to its case by ID, as the other child classes in this file do.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCasePetition
        ''' <summary>
        ''' Links a petition row to its case by ID.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseCure
        ''' <summary>
        ''' Links a cure row to its case by ID.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseLien
        ''' <summary>
        ''' Links a lien row to its case by ID. The lien also carries an interest type ID and a
        ''' free-text description, shown next.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as a plain int ID. Nothing here checks that it names an existing interest type.
        ''' </summary>
        <DBColumn("int")>
        Public Property InterestTypeID As Integer
            Get
                Return CIntFromObj(GetValue("InterestTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InterestTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseBankruptcy
        ''' <summary>
        ''' Links a bankruptcy row to its case by ID.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cRestitutionDetail
        ''' <summary>
        ''' Ties each detail row to its restitution by that restitution's ID.
        ''' </summary>
        <DBColumn("int")>
        Public Property RestitutionID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionID", value)
            End Set
        End Property

        ''' <summary>The victim's amount; what is outstanding of it follows (the amount less what was paid), as the restitution tab and its totals read it.</summary>
        <DBColumn("decimal")>
        Public Overrides Property RestitutionAmount As Decimal
            Get
                ' The getter hands back the base class's value, so the amount is stored wherever
                ' the base keeps it. Only the setter adds behaviour.
                Return MyBase.RestitutionAmount
            End Get
            Set(ByVal value As Decimal)
                MyBase.RestitutionAmount = value
                ' Outstanding is worked out only at this moment, from AmountPaid as it stands when
                ' the amount is set. For example, 500 with 120 paid gives 380. Nothing limits the
                ' result, so 100 with 150 paid gives -50. A later change to AmountPaid does not go
                ' through this setter.
                AmountOutstanding = value - AmountPaid
            End Set
        End Property
    End Class

    Partial Public Class cStatute
        ''' <summary>
        ''' The charge level and degree are kept as text, exactly as given, with no list of allowed
        ''' values here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ChargeLevel As String
            Get
                Return CStrFromObj(GetValue("ChargeLevel"))
            End Get
            Set(ByVal value As String)
                SetValue("ChargeLevel", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ChargeDegree As String
            Get
                Return CStrFromObj(GetValue("ChargeDegree"))
            End Get
            Set(ByVal value As String)
                SetValue("ChargeDegree", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyMarriage
        ''' <summary>
        ''' Links the marriage row to the party by that party's ID.
        ''' </summary>
        <DBColumn("int")>
        Public Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property MarriageDate As Date
            Get
                Return CDateFromObj(GetValue("MarriageDate"))
            End Get
            Set(ByVal value As Date)
                ' A marriage date of Date.MinValue is stored as Nothing, kept as Object by CObj,
                ' like the redemption dates.
                SetValue("MarriageDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cJailBooking
        <DBColumn("datetime")>
        Public Property DateTimeIn As Date
            Get
                Return CDateFromObj(GetValue("DateTimeIn"))
            End Get
            Set(ByVal value As Date)
                ' The booking time keeps the same rule: Date.MinValue becomes an empty value, and
                ' any other Date, including its time of day, is stored as given.
                SetValue("DateTimeIn", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cComplianceType
        <DBColumn("nvarchar")>
        Public Property ComplianceTypeDescription As String
            Get
                Return CStrFromObj(GetValue("ComplianceTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ComplianceTypeDescription", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseType
        ''' <summary>
        ''' When this flag is set, the case type is marked for case numbers entered by hand. It is
        ''' read and written like the other bit columns.
        ''' </summary>
        <DBColumn("bit")>
        Public Property ManualAssignCaseNumber As Boolean
            Get
                Return CBoolFromObj(GetValue("ManualAssignCaseNumber"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ManualAssignCaseNumber", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtTypeFee
        ''' <summary>
        ''' The column is spelled "CourtTypeID" here and "CourtTypeId" in cEfile. Each string must
        ''' stay as its own column is named.
        ''' </summary>
        <DBColumn("int")>
        Public Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseFeeDisbursement
        <DBColumn("int")>
        Public Property MasterGLID As Integer
            Get
                Return CIntFromObj(GetValue("MasterGLID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MasterGLID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCase
        ''' <summary>
        ''' This is a separate column from CaseNumber, which cRecord uses to list and match a
        ''' record's cases, so setting it does not change which cases a record holds.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property LowerTribunalCaseNumber As String
            Get
                Return CStrFromObj(GetValue("LowerTribunalCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("LowerTribunalCaseNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Remark As String
            Get
                Return CStrFromObj(GetValue("Remark"))
            End Get
            Set(ByVal value As String)
                SetValue("Remark", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseCharge
        ''' <summary>
        ''' An int column, so the credit is kept in whole hours.
        ''' </summary>
        <DBColumn("int")>
        Public Property OBTSCreditTimeServedHours As Integer
            Get
                Return CIntFromObj(GetValue("OBTSCreditTimeServedHours"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OBTSCreditTimeServedHours", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseParty
        ''' <summary>
        ''' Kept as free text, with no check against a list of codes here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property PartyAlertCode As String
            Get
                Return CStrFromObj(GetValue("PartyAlertCode"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyAlertCode", value)
            End Set
        End Property
    End Class

    Partial Public Class cEfile
        ''' <summary>
        ''' The spelling "CourtTypeId" is used as it stands, both in the property and in the
        ''' column-name string.
        ''' </summary>
        <DBColumn("int")>
        Public Property CourtTypeId As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeId", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyEmployment
        ''' <summary>
        ''' A single text column holds the name, with no split into parts.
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
