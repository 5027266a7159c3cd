' Generated layer of the court's business objects: the columns of tblEFileParcel as properties.
' The business rules of cEFileParcel, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblEFileParcel onto an object. The key goes through the inherited ID, and the
    ''' loan and attorney columns plus EfileID go through GetValue and SetValue under their column
    ''' names. cEFileParcel only passes its constructors through to this base. cEFileParcels is a
    ''' typed collection of cEFileParcel, built either from a database with an optional shared
    ''' cGlobal or from a parent item.
    ''' </summary>
    <FENRIZATableInfo("tblEFileParcel")>
    Public Class cBaseEFileParcel
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property EFileParcelID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' LoanType, LoanNumber and AttorneyFileNumber are all nvarchar, so a number such as 0042
        ''' keeps its leading zeros as text.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property LoanType As String
            Get
                Return CStrFromObj(GetValue("LoanType"))
            End Get
            Set(ByVal value As String)
                SetValue("LoanType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LoanNumber As String
            Get
                Return CStrFromObj(GetValue("LoanNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("LoanNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AttorneyFileNumber As String
            Get
                Return CStrFromObj(GetValue("AttorneyFileNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("AttorneyFileNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Its name matches the EfileID key of cBaseEfile, but here it is an ordinary int column
        ''' that is written without any check.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EfileID As Integer
            Get
                Return CIntFromObj(GetValue("EfileID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EfileID", value)
            End Set
        End Property

    End Class

    Partial Public Class cEFileParcel
        Inherits cBaseEFileParcel

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEFileParcels
        Inherits FENRIZABaseClassCollection(Of cEFileParcel)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The base collection's parameterless constructor runs implicitly before this body,
            ' which then stores the database in _DB; GlobalClass is qualified by
            ' FENRIZABaseClassItem because it is a shared member of that class.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
