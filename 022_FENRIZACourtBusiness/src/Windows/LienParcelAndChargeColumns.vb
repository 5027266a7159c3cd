' Columns that the main program's (010) screens read and write (in Schema/Court.sql).
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseLien
        <DBColumn("decimal")>
        Public Property LienAmount As Decimal
            Get
                ' LienAmount is a Decimal that is stored exactly, and 0 is written as 0 rather
                ' than as an empty value.
                Return CDecFromObj(GetValue("LienAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("LienAmount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' An unset CreateDate, Date.MinValue, is saved as Nothing. CObj keeps If from
                ' turning that Nothing back into a Date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cCaseParcel
        <DBColumn("nvarchar")>
        Public Property LegalDescription As String
            Get
                Return CStrFromObj(GetValue("LegalDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("LegalDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' CountyID is a bare Integer; 0 is stored as 0, and no county lookup is made here.
        ''' </summary>
        <DBColumn("int")>
        Public Property CountyID As Integer
            Get
                Return CIntFromObj(GetValue("CountyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CountyID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseFeeDisbursement
        ''' <summary>
        ''' PaymentPriority is stored as given. Ordering payments by it is left to the code that
        ''' reads it.
        ''' </summary>
        <DBColumn("int")>
        Public Property PaymentPriority As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPriority", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseEvidence
        ''' <summary>
        ''' Admitted is a bit column written as given, so False is stored rather than cleared.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Admitted As Boolean
            Get
                Return CBoolFromObj(GetValue("Admitted"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Admitted", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseEmailDocument
        <DBColumn("nvarchar")>
        Public Property DocumentName As String
            Get
                Return CStrFromObj(GetValue("DocumentName"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentName", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseCharge
        <DBColumn("bit")>
        Public Property DoNotDisplay As Boolean
            Get
                ' DoNotDisplay is only stored here; hiding the charge is up to the screens that
                ' read the flag.
                Return CBoolFromObj(GetValue("DoNotDisplay"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DoNotDisplay", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorDefermentType As String
            Get
                ' ProsecutorDefermentType is free text with no check against a list of allowed
                ' values.
                Return CStrFromObj(GetValue("ProsecutorDefermentType"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorDefermentType", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseChargeSentence
        <DBColumn("nvarchar")>
        Public Property ConfinementTypeCode As String
            Get
                ' ConfinementTypeCode is kept as text, so codes with leading zeros or letters
                ' survive unchanged.
                Return CStrFromObj(GetValue("ConfinementTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ConfinementTypeCode", value)
            End Set
        End Property
    End Class

    Partial Public Class cCase
        <DBColumn("datetime")>
        Public Property ProbationStartDate As Date
            Get
                Return CDateFromObj(GetValue("ProbationStartDate"))
            End Get
            Set(ByVal value As Date)
                ' This is the same MinValue-to-Nothing rule, so clearing a date on screen by
                ' setting New Date() empties the probation start column.
                SetValue("ProbationStartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cQuery
        <DBColumn("int")>
        Public Property SpecialUseCode As Integer
            Get
                ' SpecialUseCode is a raw Integer with no named values in this class, and 0 is
                ' stored as 0.
                Return CIntFromObj(GetValue("SpecialUseCode"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SpecialUseCode", value)
            End Set
        End Property
    End Class

End Namespace
