' Generated layer of the court's business objects: the columns of tblStorageSpecialCheckoutRight as properties.
' The business rules of cStorageSpecialCheckoutRight, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each property reaches its column in tblStorageSpecialCheckoutRight by the name string given
    ''' to GetValue or SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblStorageSpecialCheckoutRight")>
    Public Class cBaseStorageSpecialCheckoutRight
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID, so it and ID are always the same number.
        ''' </summary>
        Public Property StorageSpecialCheckoutRightID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a plain int column; nothing in this class checks that the number refers to an
        ''' existing row.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RightID As Integer
            Get
                Return CIntFromObj(GetValue("RightID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RightID", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text in an nvarchar column, and nothing in this class limits which values are
        ''' accepted.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property StorageType As String
            Get
                Return CStrFromObj(GetValue("StorageType"))
            End Get
            Set(ByVal value As String)
                SetValue("StorageType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property StorageID As Integer
            Get
                Return CIntFromObj(GetValue("StorageID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageID", value)
            End Set
        End Property

    End Class

    Partial Public Class cStorageSpecialCheckoutRight
        Inherits cBaseStorageSpecialCheckoutRight

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards pGlobals unchanged; the base replaces the shared GlobalClass only when pGlobals
        ''' is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
