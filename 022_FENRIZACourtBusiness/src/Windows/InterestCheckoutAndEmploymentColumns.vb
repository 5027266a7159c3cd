' Interest type, item checkout, GL detail, remote signature, party phone and employment columns
' that the main program's (010) screens read and write (in Schema/Court.sql).
Namespace FENRIZA.Court.Business

    Partial Public Class cInterestType
        ''' <summary>
        ''' Every property in this file follows one pattern. GetValue and SetValue are keyed by the
        ''' column name string, and DBColumn gives its SQL type. The getter's key and the setter's
        ''' key must be spelled the same, or one column is written and another is read.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Lien As Boolean
            Get
                Return CBoolFromObj(GetValue("Lien"))
            End Get
            Set(ByVal value As Boolean)
                ' The Boolean is written as given, so False is stored as False and not as an empty
                ' value.
                SetValue("Lien", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property InterestType As Integer
            Get
                Return CIntFromObj(GetValue("InterestType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InterestType", value)
            End Set
        End Property

        ''' <summary>
        ''' Decimal keeps the rate exactly as entered. It is stored next to PercentageRateType and
        ''' AllowChoosePercentageRate, which this class only stores and does not interpret.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property PercentageRate As Decimal
            Get
                Return CDecFromObj(GetValue("PercentageRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PercentageRate", value)
            End Set
        End Property

        ''' <summary>
        ''' This is stored as a raw Integer with no mapping to named values here, so any meaning is
        ''' up to the screens that read it.
        ''' </summary>
        <DBColumn("int")>
        Public Property PercentageRateType As Integer
            Get
                Return CIntFromObj(GetValue("PercentageRateType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PercentageRateType", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowChoosePercentageRate As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowChoosePercentageRate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowChoosePercentageRate", value)
            End Set
        End Property
    End Class

    Partial Public Class cItemCheckout
        ''' <summary>
        ''' RequestDate uses the date convention that also appears in the other date setters of
        ''' these files.
        ''' </summary>
        <DBColumn("datetime")>
        Public Property RequestDate As Date
            Get
                Return CDateFromObj(GetValue("RequestDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, which is also the value of an unset Date, is stored as Nothing.
                ' CObj is required here. Without it, If would type its result as Date, Nothing
                ' would become Date.MinValue again, and an empty request date would be written as
                ' year 1.
                SetValue("RequestDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Property RequestMadeByPartyID As Integer
            Get
                ' Unlike the date setters, the Integer setters write the value as is, so a party
                ' ID of 0 is stored as 0 and not as an empty value.
                Return CIntFromObj(GetValue("RequestMadeByPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RequestMadeByPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property RequestToLocation As String
            Get
                ' The text is written as given, with no trimming; Nothing and an empty string each
                ' go to SetValue unchanged.
                Return CStrFromObj(GetValue("RequestToLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("RequestToLocation", value)
            End Set
        End Property
    End Class

    Partial Public Class cGLDetail
        ''' <summary>
        ''' Each of these three IDs is stored as a plain Integer, and no lookup of the linked record
        ''' happens here.
        ''' </summary>
        <DBColumn("int")>
        Public Property TransactionPaymentID As Integer
            Get
                Return CIntFromObj(GetValue("TransactionPaymentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransactionPaymentID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property FeeDisbursementID As Integer
            Get
                Return CIntFromObj(GetValue("FeeDisbursementID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeDisbursementID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CaseFeeDisbursementID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeDisbursementID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeDisbursementID", value)
            End Set
        End Property
    End Class

    Partial Public Class cRemoteSignature
        ''' <summary>
        ''' QuerySaveID and PartyID are bare Integer IDs, and setting them does not load or check
        ''' the related rows.
        ''' </summary>
        <DBColumn("int")>
        Public Property QuerySaveID As Integer
            Get
                Return CIntFromObj(GetValue("QuerySaveID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QuerySaveID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyPhone
        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' CreateDate follows the MinValue-to-Nothing rule, so a new phone row whose date
                ' was never set is saved with an empty date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cPartyEmployment
        ''' <summary>
        ''' The employment address and contact fields are all nvarchar text passed straight to
        ''' SetValue, with no trimming or validation.
        ''' </summary>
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
        ''' Wages is text, not a number, so any parsing or summing is left to the code that reads
        ''' it.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Wages As String
            Get
                Return CStrFromObj(GetValue("Wages"))
            End Get
            Set(ByVal value As String)
                SetValue("Wages", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Supervisor As String
            Get
                Return CStrFromObj(GetValue("Supervisor"))
            End Get
            Set(ByVal value As String)
                SetValue("Supervisor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Contact As String
            Get
                Return CStrFromObj(GetValue("Contact"))
            End Get
            Set(ByVal value As String)
                SetValue("Contact", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Outcome As String
            Get
                Return CStrFromObj(GetValue("Outcome"))
            End Get
            Set(ByVal value As String)
                SetValue("Outcome", value)
            End Set
        End Property
    End Class

End Namespace
