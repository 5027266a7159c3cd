' Columns of the business objects that the main program's (010) screens read and write, with
' their columns in Schema/Court.sql.
Namespace FENRIZA.Court.Business

    Partial Public Class cEvidence
        ''' <summary>
        ''' Description and Comment are separate "nvarchar" columns, each stored verbatim under its
        ''' own name string.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        ''' <summary>
        ''' EvidenceSecurity is an "int". No enum is declared for it here, so any Integer, zero or
        ''' negative included, is stored as given.
        ''' </summary>
        <DBColumn("int")>
        Public Property EvidenceSecurity As Integer
            Get
                Return CIntFromObj(GetValue("EvidenceSecurity"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EvidenceSecurity", value)
            End Set
        End Property

        ''' <summary>
        ''' Biohazard and Hold are independent "bit" flags. Setting one does not change the other.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Biohazard As Boolean
            Get
                Return CBoolFromObj(GetValue("Biohazard"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Biohazard", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Hold As Boolean
            Get
                Return CBoolFromObj(GetValue("Hold"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Hold", value)
            End Set
        End Property

        ''' <summary>
        ''' ReleaseByUserID is a bare Integer id, with no user lookup in the property.
        ''' </summary>
        <DBColumn("int")>
        Public Property ReleaseByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ReleaseByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ReleaseByUserID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseLien
        ''' <summary>
        ''' The lien dates share the rule of the other date columns: Date.MinValue, the value of an
        ''' unassigned Date, stands for no date.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property InterestStartDate As Date
            Get
                Return CDateFromObj(GetValue("InterestStartDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj keeps If typed as Object, so Nothing is written as a null. Typed as Date,
                ' Nothing would turn back into Date.MinValue.
                SetValue("InterestStartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property LienDate As Date
            Get
                Return CDateFromObj(GetValue("LienDate"))
            End Get
            Set(ByVal value As Date)
                ' LienDate is stored as a null when given Date.MinValue, the same as
                ' InterestStartDate.
                SetValue("LienDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property VacatedDate As Date
            Get
                Return CDateFromObj(GetValue("VacatedDate"))
            End Get
            Set(ByVal value As Date)
                ' VacatedDate follows the same null rule, so an unvacated lien can keep its column
                ' empty.
                SetValue("VacatedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' LienPercentage is stored exactly as the Decimal passed in, with no scaling or bound
        ''' applied.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property LienPercentage As Decimal
            Get
                Return CDecFromObj(GetValue("LienPercentage"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("LienPercentage", value)
            End Set
        End Property
    End Class

    Partial Public Class cCasePsi
        ''' <summary>
        ''' The folder is kept as plain text. The property does not check that the path exists.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property PSIDocumentsFolder As String
            Get
                Return CStrFromObj(GetValue("PSIDocumentsFolder"))
            End Get
            Set(ByVal value As String)
                SetValue("PSIDocumentsFolder", value)
            End Set
        End Property
    End Class

    Partial Public Class cPaymentPlanType
        ''' <summary>
        ''' The property shares its name with the column string it reads. The class name carries the
        ''' "c" prefix, so the member name does not clash with it.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property PaymentPlanType As String
            Get
                Return CStrFromObj(GetValue("PaymentPlanType"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentPlanType", value)
            End Set
        End Property
    End Class

    Partial Public Class cCitation
        ''' <summary>
        ''' cCitation is partial and has other members declared elsewhere in this namespace. A
        ''' second property with the same name in any part would not compile.
        ''' </summary>
        <DBColumn("int")>
        Public Property TCATSLastID As Integer
            Get
                Return CIntFromObj(GetValue("TCATSLastID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TCATSLastID", value)
            End Set
        End Property
    End Class

    Partial Public Class cAppealParty
        ''' <summary>
        ''' ParentAppealPartyID is a bare Integer id, stored as given, with no check that the parent
        ''' row exists.
        ''' </summary>
        <DBColumn("int")>
        Public Property ParentAppealPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ParentAppealPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ParentAppealPartyID", value)
            End Set
        End Property
    End Class

    Partial Public Class cAppealCase
        ''' <summary>
        ''' PrimaryCase is a "bit" flag. Nothing in the property keeps only one case of an appeal
        ''' marked primary.
        ''' </summary>
        <DBColumn("bit")>
        Public Property PrimaryCase As Boolean
            Get
                Return CBoolFromObj(GetValue("PrimaryCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PrimaryCase", value)
            End Set
        End Property
    End Class

    Partial Public Class cStatute
        ''' <summary>
        ''' EssentialFacts is free "nvarchar" text, stored verbatim.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property EssentialFacts As String
            Get
                Return CStrFromObj(GetValue("EssentialFacts"))
            End Get
            Set(ByVal value As String)
                SetValue("EssentialFacts", value)
            End Set
        End Property
    End Class

    Partial Public Class cCheck
        ''' <summary>
        ''' PrintApproval is a stored flag, read back through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Property PrintApproval As Boolean
            Get
                Return CBoolFromObj(GetValue("PrintApproval"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PrintApproval", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtTypeCourtResultReport
        ''' <summary>
        ''' This part adds to cCourtTypeCourtResultReport, which has other members declared
        ''' elsewhere in the namespace. Each column string must stay unique across all the parts.
        ''' </summary>
        <DBColumn("bit")>
        Public Property IsProcessAction As Boolean
            Get
                Return CBoolFromObj(GetValue("IsProcessAction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsProcessAction", value)
            End Set
        End Property
    End Class

End Namespace
