' Generated layer of the court's business objects: the columns of tblRestitutionDetail as properties.
' The business rules of cRestitutionDetail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblRestitutionDetail: three decimal amounts, a type, a victim name and
    ''' party, three bad-check fields and a payment priority. No collection class is generated here.
    ''' </summary>
    <FENRIZATableInfo("tblRestitutionDetail")>
    Public Class cBaseRestitutionDetail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. GlobalClass, which is shared, changes only when
        ''' pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for the inherited ID, so both names always read the same number.
        ''' </summary>
        Public Property RestitutionDetailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal columns are read through CDecFromObj. The three amounts are independent columns,
        ''' so setting one never moves another. For example, setting AmountPaid to 40 on a
        ''' RestitutionAmount of 100 leaves AmountOutstanding at whatever it already held.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property RestitutionAmount As Decimal
            Get
                Return CDecFromObj(GetValue("RestitutionAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RestitutionAmount", value)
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

        <DBColumn("decimal")>
        Public Overridable Property AmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("AmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountOutstanding", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text, stored as passed, with no check against a list of allowed types.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RestitutionType As String
            Get
                Return CStrFromObj(GetValue("RestitutionType"))
            End Get
            Set(ByVal value As String)
                SetValue("RestitutionType", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given, separately from PartyID. Changing one does not update the other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property VictimDisplayName As String
            Get
                Return CStrFromObj(GetValue("VictimDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("VictimDisplayName", value)
            End Set
        End Property

        ''' <summary>
        ''' Plain integer, and 0 is written as 0 rather than as Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BadCheckNumber As String
            Get
                Return CStrFromObj(GetValue("BadCheckNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("BadCheckNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property BadCheckDate As Date
            Get
                Return CDateFromObj(GetValue("BadCheckDate"))
            End Get
            Set(ByVal value As Date)
                ' The default Date becomes Nothing. Assigning New Date() stores Nothing, while any
                ' real check date is boxed and stored.
                SetValue("BadCheckDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Held separately from RestitutionAmount. Nothing here relates the two values.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property BadCheckAmount As Decimal
            Get
                Return CDecFromObj(GetValue("BadCheckAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BadCheckAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' No range check, so 0 or negative numbers reach SetValue unchanged. Any ordering by this
        ''' value happens outside this class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PaymentPriority As Integer
            Get
                Return CIntFromObj(GetValue("PaymentPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PaymentPriority", value)
            End Set
        End Property

    End Class

    Partial Public Class cRestitutionDetail
        Inherits cBaseRestitutionDetail

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseRestitutionDetail.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
