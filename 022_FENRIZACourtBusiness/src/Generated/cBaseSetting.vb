' Generated layer of the court's business objects: the columns of tblSetting as properties.
' The business rules of cSetting, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo ties the class to tblSetting. Each of the four text columns goes through
    ''' GetValue and SetValue under its own name, and the key alias goes through the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblSetting")>
    Public Class cBaseSetting
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is passed to the base. GlobalClass is set only when pGlobals is not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property SettingID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The value is kept as text whatever it stands for. This class does no conversion to
        ''' Boolean, Integer or Decimal.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SettingValue As String
            Get
                Return CStrFromObj(GetValue("SettingValue"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingValue", value)
            End Set
        End Property

        ''' <summary>
        ''' This is plain text with no uniqueness check in this layer; two rows may carry the same
        ''' key.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SettingKey As String
            Get
                Return CStrFromObj(GetValue("SettingKey"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingKey", value)
            End Set
        End Property

        ''' <summary>
        ''' SettingCategory and SettingGroup are separate columns. This class does not relate them
        ''' to each other or to SettingKey.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SettingCategory As String
            Get
                Return CStrFromObj(GetValue("SettingCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingCategory", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SettingGroup As String
            Get
                Return CStrFromObj(GetValue("SettingGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingGroup", value)
            End Set
        End Property

    End Class

    Partial Public Class cSetting
        Inherits cBaseSetting

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments; no collection type for cSetting is declared in this
            ' file.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
