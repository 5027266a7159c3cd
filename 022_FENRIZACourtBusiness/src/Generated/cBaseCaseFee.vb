' Generated layer of the court's business objects: the columns of tblCaseFee as properties.
' The business rules of cCaseFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The fee row keeps many amounts side by side but computes none of them: each setter only
    ''' hands its own value to SetValue under its own column name. For example, nothing in this
    ''' class changes AmountOutstanding when AmountPaid is set to 50, so keeping totals consistent
    ''' is left to the caller.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFee")>
    Public Class cBaseCaseFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The shared GlobalClass is replaced only when a value other than Nothing is passed.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseFeeID is the base ID under another name and has no DBColumn attribute. FeeID below
        ''' is a different column.
        ''' </summary>
        Public Property CaseFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Assessed As Boolean
            Get
                Return CBoolFromObj(GetValue("Assessed"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Assessed", value)
            End Set
        End Property

        ''' <summary>
        ''' Decimal columns go through CDecFromObj on read and are written as the Decimal given.
        ''' Because 0 is sent as 0 and not as Nothing, an amount cannot be cleared to no value
        ''' through these setters.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property AmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("AmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountOutstanding", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property TotalFee As Decimal
            Get
                Return CDecFromObj(GetValue("TotalFee"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalFee", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PaymentPlanID As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPlanID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPlanID", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID, like the other Integer keys in this row, is not looked up or checked by this
        ''' class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("AmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountPaid", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DueDate As Date
            Get
                Return CDateFromObj(GetValue("DueDate"))
            End Get
            Set(ByVal value As Date)
                ' A DueDate of Date.MinValue is sent as Nothing. CObj keeps the If typed as
                ' Object; with a Date result, the Nothing would become Date.MinValue again.
                SetValue("DueDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckPayeePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CheckPayeePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckPayeePartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

        ''' <summary>
        ''' RestitutionTotalFee, RestitutionAmountPaid and RestitutionAmountOutstanding are
        ''' independent columns beside TotalFee and AmountPaid, and setting one leaves the others
        ''' untouched in this class.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property RestitutionTotalFee As Decimal
            Get
                Return CDecFromObj(GetValue("RestitutionTotalFee"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RestitutionTotalFee", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RestitutionID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RestitutionDetailID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionDetailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionDetailID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property RestitutionAmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("RestitutionAmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RestitutionAmountPaid", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property RestitutionAmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("RestitutionAmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RestitutionAmountOutstanding", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property WaivedAmount As Decimal
            Get
                Return CDecFromObj(GetValue("WaivedAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("WaivedAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' RestitutionPaymentPriority and FeePaymentPriority are plain Integers. This class does
        ''' not rank fees by them or check that they differ.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RestitutionPaymentPriority As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionPaymentPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionPaymentPriority", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property BaseFineAmount As Decimal
            Get
                Return CDecFromObj(GetValue("BaseFineAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BaseFineAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayPayeePartyID As Integer
            Get
                Return CIntFromObj(GetValue("DisplayPayeePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayPayeePartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' UseThisDateForCalculatingFeeInstead is only stored here, and no calculation in this
        ''' class reads it. As with the other dates, Date.MinValue is sent as Nothing.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property UseThisDateForCalculatingFeeInstead As Date
            Get
                Return CDateFromObj(GetValue("UseThisDateForCalculatingFeeInstead"))
            End Get
            Set(ByVal value As Date)
                SetValue("UseThisDateForCalculatingFeeInstead", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Unlike the date override above, this Decimal override has no empty value: 0 is sent as
        ''' 0, so setting it to 0 does not clear it.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property UseThisFineAmountForCalculatingFeeInstead As Decimal
            Get
                Return CDecFromObj(GetValue("UseThisFineAmountForCalculatingFeeInstead"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("UseThisFineAmountForCalculatingFeeInstead", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeePaymentPriority As Integer
            Get
                Return CIntFromObj(GetValue("FeePaymentPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeePaymentPriority", value)
            End Set
        End Property

        ''' <summary>
        ''' InterestRate is a Decimal and InterestType an Integer. No interest is computed from them
        ''' here, and the type number is not checked against any list.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property InterestRate As Decimal
            Get
                Return CDecFromObj(GetValue("InterestRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InterestRate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ConditionOfProbation As Boolean
            Get
                Return CBoolFromObj(GetValue("ConditionOfProbation"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ConditionOfProbation", value)
            End Set
        End Property

        ''' <summary>
        ''' SentenceID is a bare Integer key like CaseChargeID; 0 is passed on as 0, and no lookup
        ''' is made.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property SentenceID As Integer
            Get
                Return CIntFromObj(GetValue("SentenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SentenceID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property EffectiveDate As Date
            Get
                Return CDateFromObj(GetValue("EffectiveDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("EffectiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InterestType As Integer
            Get
                Return CIntFromObj(GetValue("InterestType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InterestType", value)
            End Set
        End Property

        ''' <summary>
        ''' DrawdownFee is a bit column, written as the Boolean given, just like Assessed and
        ''' ConditionOfProbation.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property DrawdownFee As Boolean
            Get
                Return CBoolFromObj(GetValue("DrawdownFee"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DrawdownFee", value)
            End Set
        End Property

        ''' <summary>
        ''' CreateDate, CreateByUserID, ModifyDate and ModifyByUserID are ordinary settable columns;
        ''' nothing in this class fills them in when a fee is created or changed.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseFee
        Inherits cBaseCaseFee

        ''' <summary>
        ''' cCaseFee only forwards its constructors, and cCaseFees holds items of this type.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBaseCaseFees
        Inherits FENRIZABaseClassCollection(Of cCaseFee)

        ''' <summary>
        ''' cBaseCaseFees has no database constructor, unlike the other generated collections. It
        ''' can only be created bare or from a parent item.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cCaseFees
        Inherits cBaseCaseFees

        ''' <summary>
        ''' cCaseFees adds the database constructor that cBaseCaseFees lacks. This parameterless one
        ''' just runs the base's parameterless constructor.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' After the base's parameterless constructor has run, the database goes straight into
            ' the inherited _DB field.
            _DB = pDataBase
            ' Nothing leaves the shared GlobalClass untouched, and any other value replaces it for
            ' every item and collection.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item through cBaseCaseFees to FENRIZABaseClassCollection; no
            ' database or globals are set on this path.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
