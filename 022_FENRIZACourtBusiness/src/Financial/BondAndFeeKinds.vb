' The kinds that the main program's bond and fee screens name without their class: a bond's
' status (as cCaseBond.eBondStatus), the fee types of a fee's elements, and a fee's base kind.
Namespace FENRIZA.Court.Business

    ''' <summary>A bond's status, in the order a bond passes through them (as cCaseBond.eBondStatus).</summary>
    Public Enum eBondStatus
        NewBondNotPosted = cCaseBond.eBondStatus.NewBondNotPosted
        FilingPending = cCaseBond.eBondStatus.FilingPending
        Issued = cCaseBond.eBondStatus.Issued
        eIssued = cCaseBond.eBondStatus.Issued
        Receipted = cCaseBond.eBondStatus.Receipted
        Posted = cCaseBond.eBondStatus.Posted
        Active = cCaseBond.eBondStatus.Active
        [Partial] = cCaseBond.eBondStatus.Partial
        Released = cCaseBond.eBondStatus.Released
    End Enum

    ''' <summary>The bond statuses the bond screen compares with by their posting step.</summary>
    Public Enum E_BondStatus
        PostBond = cCaseBond.eBondStatus.Posted
    End Enum

    ''' <summary>The fee types (tblFee.FeeType, as cBaseFee.FeeTypes) the fee screens name without cBaseFee.</summary>
    Public Enum FeeTypes
        CaseFee = cBaseFee.FeeTypes.CaseFee
        Fine = cBaseFee.FeeTypes.Fine
        Restitution = cBaseFee.FeeTypes.Restitution
        Bond = cBaseFee.FeeTypes.Bond
        Arrest = cBaseFee.FeeTypes.Arrest
        Drawdown = cBaseFee.FeeTypes.Drawdown
        PaymentAgreement = cBaseFee.FeeTypes.PaymentAgreement
        PaymentPlan = cBaseFee.FeeTypes.PaymentPlan
        Voucher = cBaseFee.FeeTypes.Voucher
        CaseInfraction = cBaseFee.FeeTypes.CaseInfraction
        ChargeInfraction = cBaseFee.FeeTypes.ChargeInfraction
        ChargeSetFine = cBaseFee.FeeTypes.ChargeSetFine
        Fine_Variable_Count = cBaseFee.FeeTypes.Fine_Variable_Count
        Flat_Amount = cBaseFee.FeeTypes.Flat_Amount
        Percent = cBaseFee.FeeTypes.Percent
        TrafficSchool = cBaseFee.FeeTypes.TrafficSchool
    End Enum

    ''' <summary>The fee types whose fees may be deleted though paid.</summary>
    Public Enum ElementFeeTypes
        Bond = cBaseFee.FeeTypes.Bond
        TrafficSchool = cBaseFee.FeeTypes.TrafficSchool
    End Enum

    ''' <summary>A fee that takes a base fine amount: a fine.</summary>
    Public Enum eFeeType
        Base = cBaseFee.FeeTypes.Fine
    End Enum

    Partial Public Class cBaseFee
        ''' <summary>A fine (tblFee.FeeType), as the fee screens name it.</summary>
        Public Enum eFeeType
            Fine = FeeTypes.Fine
        End Enum
    End Class

    Partial Public Class cGlobal
        ''' <summary>The bond statuses, as the bond grid names them through the globals.</summary>
        Public Enum eBondStatus
            Released = cCaseBond.eBondStatus.Released
        End Enum
    End Class

End Namespace
