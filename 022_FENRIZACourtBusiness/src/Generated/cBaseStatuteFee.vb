' Generated layer of the court's business objects: the columns of tblStatuteFee as properties.
' The business rules of cStatuteFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Column properties use a literal key equal to their own name. Renaming a property without its
    ''' key would separate the property name from the value it reads and writes.
    ''' </summary>
    <FENRIZATableInfo("tblStatuteFee")>
    Public Class cBaseStatuteFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only a supplied pGlobals replaces the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' StatuteFeeID aliases the inherited ID.
        ''' </summary>
        Public Property StatuteFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' FeeID, ReducedFeeID and DismissalFeeID are three separate int columns. Each getter
        ''' returns whatever CIntFromObj makes of its stored value.
        ''' </summary>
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
        Public Overridable Property AutoAssess As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoAssess"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoAssess", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ReducedFeeID As Integer
            Get
                Return CIntFromObj(GetValue("ReducedFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ReducedFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' ReducedWaivedReason and DismissedWaivedReason are stored apart from ReducedFeeID and
        ''' DismissalFeeID. Nothing here keeps a reason in step with its fee.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ReducedWaivedReason As String
            Get
                Return CStrFromObj(GetValue("ReducedWaivedReason"))
            End Get
            Set(ByVal value As String)
                SetValue("ReducedWaivedReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DismissedWaivedReason As String
            Get
                Return CStrFromObj(GetValue("DismissedWaivedReason"))
            End Get
            Set(ByVal value As String)
                SetValue("DismissedWaivedReason", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DismissalFeeID As Integer
            Get
                Return CIntFromObj(GetValue("DismissalFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DismissalFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' This StatuteID is a column of tblStatuteFee read through GetValue. It is not the ID
        ''' alias that cBaseStatute exposes under the same name, so the two must not be confused
        ''' when joining a fee to its statute.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StatuteID As Integer
            Get
                Return CIntFromObj(GetValue("StatuteID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StatuteID", value)
            End Set
        End Property

    End Class

    Partial Public Class cStatuteFee
        Inherits cBaseStatuteFee

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseStatuteFee.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStatuteFees
        Inherits FENRIZABaseClassCollection(Of cStatuteFee)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly. When given, it also sets GlobalClass, which is shared by every
        ''' FENRIZABaseClassItem.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is handed to FENRIZABaseClassCollection unchanged.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
