' A bond type's settings: what posting and releasing its bonds require, the payment type and
' hold fee its bonds are taken with, and the docket entry a post makes.
Namespace FENRIZA.Court.Business

    Partial Public Class cBondType

        <DBColumn("nvarchar", 255)>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        ''' <summary>
        ''' The fee that HoldFee looks up; 0 or less means the type has no hold fee, and HoldFee
        ''' then returns Nothing without a lookup.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property HoldFeeID As Integer
            Get
                Return CIntFromObj(GetValue("HoldFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("HoldFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' The type's own payment type, used by PaymentType only when the bond's own PaymentTypeID
        ''' is 0 or less; if this is also 0, PaymentType returns Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentTypeID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as an id only; this class does not resolve it to a docket code object.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PostDocketCodeID As Integer
            Get
                Return CIntFromObj(GetValue("PostDocketCodeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PostDocketCodeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Like the bit flags after it, this holds one setting of the bond type. The key passed to
        ''' GetValue and SetValue is the column name, so renaming the property must leave the string
        ''' as it is.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property RequireCourtEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireCourtEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireCourtEvent", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireDefendantInfoToPost As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireDefendantInfoToPost"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireDefendantInfoToPost", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireDepositorParty As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireDepositorParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireDepositorParty", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireIssuedDate As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireIssuedDate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireIssuedDate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequirePayFeesOnRelease As Boolean
            Get
                Return CBoolFromObj(GetValue("RequirePayFeesOnRelease"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequirePayFeesOnRelease", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RequireChargesDisposedToRelease As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireChargesDisposedToRelease"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireChargesDisposedToRelease", value)
            End Set
        End Property

        ''' <summary>
        ''' The property name and its column key share the same spelling, "Propmpt", so any rename
        ''' of one has to keep the other's string as it is.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PropmptForReceiptOnRelease As Boolean
            Get
                Return CBoolFromObj(GetValue("PropmptForReceiptOnRelease"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PropmptForReceiptOnRelease", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowInsuranceInfo As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowInsuranceInfo"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowInsuranceInfo", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property UseForFeesFines As Boolean
            Get
                Return CBoolFromObj(GetValue("UseForFeesFines"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseForFeesFines", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property WarnIfBookingNumberNotFound As Boolean
            Get
                Return CBoolFromObj(GetValue("WarnIfBookingNumberNotFound"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WarnIfBookingNumberNotFound", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowOriginalCase As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowOriginalCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowOriginalCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property SavePayEstreatureTransaction As Boolean
            Get
                Return CBoolFromObj(GetValue("SavePayEstreatureTransaction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SavePayEstreatureTransaction", value)
            End Set
        End Property

        ''' <summary>
        ''' Returns BondTypeCode as it is, so Code and BondTypeCode always agree.
        ''' cCaseBond.BondTypeCode reads the same value through the bond's BondType.
        ''' </summary>
        Public ReadOnly Property Code As String
            Get
                Return BondTypeCode
            End Get
        End Property

        ''' <summary>The payment type a bond of the type is taken with: the bond's own, else the type's.</summary>
        Public Function PaymentType(ByVal pCaseBond As cCaseBond) As cPaymentType
            ' If GlobalClass is not a cGlobal, TryCast gives Nothing, and with no global lists
            ' there is no payment type to look up.
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Return Nothing
            ' The bond's own choice wins when it is set. For example, a bond with PaymentTypeID 7
            ' gives 7. A bond with 0 on a type with 3 gives 3. A call with pCaseBond Nothing also
            ' gives the type's 3.
            Dim lID As Integer = If(pCaseBond IsNot Nothing AndAlso pCaseBond.PaymentTypeID > 0, pCaseBond.PaymentTypeID, PaymentTypeID)
            ' An id of 0 or less on both the bond and the type returns Nothing without calling
            ' GetByID.
            Return If(lID > 0, lGlobals.PaymentTypes.GetByID(lID), Nothing)
        End Function

        ''' <summary>The fee a hold receipt for a bond of the type pays; Nothing when the type has none.</summary>
        Public Function HoldFee(ByVal pCaseBond As cCaseBond) As cFee
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            ' Returns Nothing when the global lists are unavailable or HoldFeeID is 0 or less.
            ' Otherwise it returns whatever Fees.GetByID returns for that id.
            Return If(lGlobals Is Nothing OrElse HoldFeeID <= 0, Nothing, lGlobals.Fees.GetByID(HoldFeeID))
        End Function

    End Class

    Partial Public Class cCaseBond

        ''' <summary>The payment type the bond was taken with (0: its type's).</summary>
        <DBColumn("int")>
        Public Overridable Property PaymentTypeID As Integer
            Get
                ' 0 means the bond has no payment type of its own, and cBondType.PaymentType then
                ' falls back to the type's PaymentTypeID.
                Return CIntFromObj(GetValue("PaymentTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentTypeID", value)
            End Set
        End Property

    End Class

End Namespace
