' Generated layer of the court's business objects: the columns of tblCheckApproval as properties.
' The business rules of cCheckApproval, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for a tblCheckApproval row with two int columns and two nvarchar columns, each
    ''' keyed by its column name in GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCheckApproval")>
    Public Class cBaseCheckApproval
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Only a given pGlobals replaces the Shared GlobalClass.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CheckApprovalID reads and writes the inherited ID.
        ''' </summary>
        Public Property CheckApprovalID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the CheckID of cBaseCheck, which is the ID alias, this CheckID is an ordinary int
        ''' column.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckID As Integer
            Get
                Return CIntFromObj(GetValue("CheckID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckID", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckAccountApprovalLevelID is a plain int column here, while in
        ''' cBaseCheckAccountApprovalLevel the same name is the alias of ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckAccountApprovalLevelID As Integer
            Get
                Return CIntFromObj(GetValue("CheckAccountApprovalLevelID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckAccountApprovalLevelID", value)
            End Set
        End Property

        ''' <summary>
        ''' Status is an nvarchar string here but an int in cBaseCheck, so the two cannot be
        ''' compared without converting one of them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
            End Set
        End Property

        ''' <summary>
        ''' The comment text goes to SetValue unchanged, including Nothing or an empty string.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

    End Class

    Partial Public Class cCheckApproval
        Inherits cBaseCheckApproval

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments to cBaseCheckApproval.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCheckApprovals
        Inherits FENRIZABaseClassCollection(Of cCheckApproval)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The collection keeps the database in its own _DB field.
            _DB = pDataBase
            ' Sets the Shared GlobalClass through the type name, for all items.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Forwards only the parent item.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
