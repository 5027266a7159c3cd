' Generated layer of the court's business objects: the columns of tblDivision as properties.
' The business rules of cDivision, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' A division carries a name, a code, two Integer references (CourtTypeID and CaseTypeID) and
    ''' an Active bit. DivisionID stands for the inherited row key.
    ''' </summary>
    <FENRIZATableInfo("tblDivision")>
    Public Class cBaseDivision
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is handed to the base item. The globals are replaced only if pGlobals is
        ''' supplied, which keeps a previously set GlobalClass when the argument is omitted.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DivisionID is not a column property. Its getter and setter go straight to the inherited
        ''' ID, so it is the same value under another name.
        ''' </summary>
        Public Property DivisionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DivisionName As String
            Get
                Return CStrFromObj(GetValue("DivisionName"))
            End Get
            Set(ByVal value As String)
                SetValue("DivisionName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DivisionCode As String
            Get
                ' DivisionCode and DivisionName are separate columns. Nothing in this class keeps
                ' them in step or checks that either is unique.
                Return CStrFromObj(GetValue("DivisionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DivisionCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                ' CourtTypeID and CaseTypeID are read through CIntFromObj and written as the plain
                ' Integer. Each literal key must match the one in its setter.
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseTypeID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

    End Class

    Partial Public Class cDivision
        Inherits cBaseDivision

        ''' <summary>
        ''' The parameterless constructor sets no database and no globals. Those come from whatever
        ''' the base item does by default.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDivisions
        Inherits FENRIZABaseClassCollection(Of cDivision)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base collection parameterless constructor runs first, then _DB is assigned, and a
        ''' non-Nothing pGlobals is written to FENRIZABaseClassItem.GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Only this overload passes anything to the base collection, namely the parent item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
