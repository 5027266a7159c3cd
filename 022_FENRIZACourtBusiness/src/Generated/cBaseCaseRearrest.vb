' Generated layer of the court's business objects: the columns of tblCaseRearrest as properties.
' The business rules of cCaseRearrest, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each of the eleven column properties reads and writes a value by column name through
    ''' GetValue and SetValue. On read, each converts with the CxxFromObj helper that matches its
    ''' declared type.
    ''' </summary>
    <FENRIZATableInfo("tblCaseRearrest")>
    Public Class cBaseCaseRearrest
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is optional. Only a non-Nothing value replaces the Shared GlobalClass, and the
        ''' new value then applies to every item and collection that reads it.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Key alias: CaseRearrestID and the base ID are one value.
        ''' </summary>
        Public Property CaseRearrestID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Setting 0 writes 0, not Nothing. Integers get no empty-value mapping the way dates do.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseReopenID As Integer
            Get
                Return CIntFromObj(GetValue("CaseReopenID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseReopenID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RearrestDate As Date
            Get
                Return CDateFromObj(GetValue("RearrestDate"))
            End Get
            Set(ByVal value As Date)
                ' RearrestDate = Date.MinValue clears the value by storing Nothing. For example, a
                ' new cCaseRearrest given RearrestDate = Nothing stores Nothing, because Nothing
                ' as a Date is Date.MinValue.
                SetValue("RearrestDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RearrestReasonDescription As String
            Get
                Return CStrFromObj(GetValue("RearrestReasonDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("RearrestReasonDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RearrestAgencyName As String
            Get
                Return CStrFromObj(GetValue("RearrestAgencyName"))
            End Get
            Set(ByVal value As String)
                SetValue("RearrestAgencyName", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID holds an integer as given. The class doesn't relate it to CaseReopenID or check
        ''' that either one is set.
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

        <DBColumn("nvarchar")>
        Public Overridable Property RearrestCaseNumber As String
            Get
                Return CStrFromObj(GetValue("RearrestCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("RearrestCaseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Booking and OBTS numbers are kept as String, not converted to numbers, so this class
        ''' doesn't lose leading zeros or letters in them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RearrestBookingNumber As String
            Get
                Return CStrFromObj(GetValue("RearrestBookingNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("RearrestBookingNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RearrestOBTSNumber As String
            Get
                Return CStrFromObj(GetValue("RearrestOBTSNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("RearrestOBTSNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RearrestPartyNameID As Integer
            Get
                Return CIntFromObj(GetValue("RearrestPartyNameID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RearrestPartyNameID", value)
            End Set
        End Property

        ''' <summary>
        ''' The agency id and RearrestAgencyName are separate columns; setting one doesn't update
        ''' the other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RearrestAgencyID As Integer
            Get
                Return CIntFromObj(GetValue("RearrestAgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RearrestAgencyID", value)
            End Set
        End Property

        ''' <summary>
        ''' The reason code and RearrestReasonDescription are stored separately, and nothing here
        ''' keeps them consistent.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RearrestReasonCode As String
            Get
                Return CStrFromObj(GetValue("RearrestReasonCode"))
            End Get
            Set(ByVal value As String)
                SetValue("RearrestReasonCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseRearrest
        Inherits cBaseCaseRearrest

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseRearrests
        Inherits FENRIZABaseClassCollection(Of cCaseRearrest)

        ''' <summary>
        ''' Empty collection with no database attached.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns _DB directly rather than passing it to a base constructor. A non-Nothing
        ''' pGlobals replaces the Shared GlobalClass for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Only forwards the parent item to the base collection; neither _DB nor GlobalClass is set
        ''' here.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
