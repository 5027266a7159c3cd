' The fields that the Foreclosure Parcel tab (010's ucForeclosureParcel) binds on a case's foreclosure and parcel.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseForeclosure
        ''' <summary>
        ''' The datetime columns on this class share one rule: setting Date.MinValue writes Nothing,
        ''' so a blank date on the tab leaves the column empty instead of storing the minimum date.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property IntentToCureDate As Date
            Get
                Return CDateFromObj(GetValue("IntentToCureDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj is needed so both branches of If are typed Object; without it If would be
                ' typed Date, Nothing would turn back into Date.MinValue, and the empty-column
                ' rule would be lost.
                SetValue("IntentToCureDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Decimal columns take the value as given, so 0 is stored as 0 and not as an empty column,
        ''' unlike the date fields.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property SaleAmount As Decimal
            Get
                Return CDecFromObj(GetValue("SaleAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("SaleAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' The original sale date is kept apart from CurrentSaleDate, so moving the sale changes
        ''' only the current one.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property OriginalSaleDate As Date
            Get
                Return CDateFromObj(GetValue("OriginalSaleDate"))
            End Get
            Set(ByVal value As Date)
                ' Same MinValue-to-Nothing conversion as the other dates; each sale date clears on
                ' its own.
                SetValue("OriginalSaleDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property CurrentSaleDate As Date
            Get
                Return CDateFromObj(GetValue("CurrentSaleDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CurrentSaleDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' No check here ties MaxSaleDate to CurrentSaleDate, so a current date past the maximum is
        ''' stored as given.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property MaxSaleDate As Date
            Get
                Return CDateFromObj(GetValue("MaxSaleDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("MaxSaleDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Bit column: False is written as False, never as an empty column.
        ''' </summary>
        <DBColumn("bit")>
        Public Property ProofOfPublication As Boolean
            Get
                Return CBoolFromObj(GetValue("ProofOfPublication"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ProofOfPublication", value)
            End Set
        End Property

        ''' <summary>
        ''' The deadline is stored as entered; nothing here derives it from IntentToCureDate or the
        ''' sale dates.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property IntentToRedeemDeadline As Date
            Get
                Return CDateFromObj(GetValue("IntentToRedeemDeadline"))
            End Get
            Set(ByVal value As Date)
                SetValue("IntentToRedeemDeadline", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property DateOfDeedOfTrust As Date
            Get
                Return CDateFromObj(GetValue("DateOfDeedOfTrust"))
            End Get
            Set(ByVal value As Date)
                SetValue("DateOfDeedOfTrust", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The rate is stored exactly as entered, with no rounding or percent scaling in this
        ''' property.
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

        <DBColumn("decimal")>
        Public Property OriginalLoanAmount As Decimal
            Get
                Return CDecFromObj(GetValue("OriginalLoanAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("OriginalLoanAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' Neither setter compares the two loan figures, so a balance above OriginalLoanAmount is
        ''' accepted here.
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

    Partial Public Class cCaseParcel
        ''' <summary>
        ''' Text columns on the parcel are stored without trimming; an empty string stays an empty
        ''' string rather than becoming an empty column.
        ''' </summary>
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
        ''' State and county parcel numbers are separate columns, and neither is checked against the
        ''' other.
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
        Public Property CountyParcelNumber As String
            Get
                Return CStrFromObj(GetValue("CountyParcelNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CountyParcelNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit column kept as a plain flag; False is stored, not cleared.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Portion As Boolean
            Get
                Return CBoolFromObj(GetValue("Portion"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Portion", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Subdivision As String
            Get
                Return CStrFromObj(GetValue("Subdivision"))
            End Get
            Set(ByVal value As String)
                SetValue("Subdivision", value)
            End Set
        End Property
    End Class

End Namespace
