' Generated layer of the court's business objects: the columns of tblBondStatusBondAction as properties.
' The business rules of cBondStatusBondAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblBondStatusBondAction. Each row carries a BondActionID int plus two
    ''' bit flags, AllowAction and AllowUndoAction. This class holds no link to a bond status and
    ''' does not check that BondActionID exists.
    ''' </summary>
    <FENRIZATableInfo("tblBondStatusBondAction")>
    Public Class cBaseBondStatusBondAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' BondStatusBondActionID reads and writes the inherited ID.
        ''' </summary>
        Public Property BondStatusBondActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowAction As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowAction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowAction", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property BondActionID As Integer
            Get
                Return CIntFromObj(GetValue("BondActionID"))
            End Get
            Set(ByVal value As Integer)
                ' BondActionID is a plain int column here and is not the row's own ID. A value of
                ' 0 is stored as 0.
                SetValue("BondActionID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowUndoAction As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowUndoAction"))
            End Get
            Set(ByVal value As Boolean)
                ' The flags are stored as given, with no rule tying AllowUndoAction to
                ' AllowAction.
                SetValue("AllowUndoAction", value)
            End Set
        End Property

    End Class

    Partial Public Class cBondStatusBondAction
        Inherits cBaseBondStatusBondAction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards to cBaseBondStatusBondAction. This file has no collection class for
            ' these rows.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
