' Generated layer of the court's business objects: the columns of tblMasterGL as properties.
' The business rules of cMasterGL, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblMasterGL to two int columns, a GL code string, a description string and an Active
    ''' flag.
    ''' </summary>
    <FENRIZATableInfo("tblMasterGL")>
    Public Class cBaseMasterGL
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item first; GlobalClass, which is shared, is replaced only
        ''' for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' MasterGLID reads and writes the inherited ID; AgencyID and CheckAccountID are separate
        ''' columns.
        ''' </summary>
        Public Property MasterGLID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AgencyID As Integer
            Get
                ' A plain int read through CIntFromObj; nothing here checks that a matching
                ' AgencyID exists elsewhere.
                Return CIntFromObj(GetValue("AgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AgencyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckAccountID As Integer
            Get
                Return CIntFromObj(GetValue("CheckAccountID"))
            End Get
            Set(ByVal value As Integer)
                ' Zero is stored as 0; no int setter in this class maps a default value to
                ' Nothing.
                SetValue("CheckAccountID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property GLCode As String
            Get
                ' GLCode is a free string; this class enforces no uniqueness or format for it.
                Return CStrFromObj(GetValue("GLCode"))
            End Get
            Set(ByVal value As String)
                SetValue("GLCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MasterGLDescription As String
            Get
                Return CStrFromObj(GetValue("MasterGLDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("MasterGLDescription", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                ' Active comes back as a Boolean through CBoolFromObj.
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

    End Class

    Partial Public Class cMasterGL
        Inherits cBaseMasterGL

        ''' <summary>
        ''' cMasterGL adds nothing beyond constructors that forward to cBaseMasterGL.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cMasterGLs
        Inherits FENRIZABaseClassCollection(Of cMasterGL)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database is stored in _DB directly; the base collection's parameterless
            ' constructor runs implicitly.
            _DB = pDataBase
            ' Reached through the type name because GlobalClass is shared.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alternative constructor that ties the collection to a parent item through
        ''' FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
