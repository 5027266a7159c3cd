' Generated layer of the court's business objects: the columns of tblPersistText as properties.
' The business rules of cPersistText, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed view of one tblPersistText row, whose text columns and Hidden flag ToPersistText
    ''' copies into a PersistText.
    ''' </summary>
    <FENRIZATableInfo("tblPersistText")>
    Public Class cBasePersistText
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID. ToPersistText does not copy it.
        ''' </summary>
        Public Property PersistTextID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The nvarchar text that ToPersistText passes on as PersistText.TextReplacement.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property TextReplacement As String
            Get
                Return CStrFromObj(GetValue("TextReplacement"))
            End Get
            Set(ByVal value As String)
                SetValue("TextReplacement", value)
            End Set
        End Property

        ''' <summary>The row as the screens' PersistText.</summary>
        Public Function ToPersistText() As PersistText
            ' Reads seven values through the overridable properties, so a subclass override
            ' changes what is copied. A new PersistText is built on each call, and the row's ID is
            ' not part of it.
            Return New PersistText With {.FormName = FormName, .ParentName = ParentName, .ControlName = ControlName, .ControlType = ControlType, .ElementName = ElementName, .TextReplacement = TextReplacement, .Hidden = Hidden}
        End Function

        ''' <summary>
        ''' FormName, ParentName, ControlName, ControlType and ElementName are independent nvarchar
        ''' columns. ToPersistText copies each one to the field of the same name.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FormName As String
            Get
                Return CStrFromObj(GetValue("FormName"))
            End Get
            Set(ByVal value As String)
                SetValue("FormName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ControlName As String
            Get
                Return CStrFromObj(GetValue("ControlName"))
            End Get
            Set(ByVal value As String)
                SetValue("ControlName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ControlType As String
            Get
                Return CStrFromObj(GetValue("ControlType"))
            End Get
            Set(ByVal value As String)
                SetValue("ControlType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ElementName As String
            Get
                Return CStrFromObj(GetValue("ElementName"))
            End Get
            Set(ByVal value As String)
                SetValue("ElementName", value)
            End Set
        End Property

        ''' <summary>
        ''' Hidden is a bit column, the only Boolean that ToPersistText copies.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Hidden As Boolean
            Get
                Return CBoolFromObj(GetValue("Hidden"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Hidden", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ParentName As String
            Get
                Return CStrFromObj(GetValue("ParentName"))
            End Get
            Set(ByVal value As String)
                SetValue("ParentName", value)
            End Set
        End Property

    End Class

    Partial Public Class cPersistText
        Inherits cBasePersistText

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged to cBasePersistText.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPersistTexts
        Inherits FENRIZABaseClassCollection(Of cPersistText)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set directly after the implicit base parameterless constructor, and the
            ' shared GlobalClass is set only when pGlobals is given.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection under a parent item passed on to FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
