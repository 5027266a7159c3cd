' Generated layer of the court's business objects: the columns of tblAudit as properties.
' The business rules of cAudit, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblAudit. OldValue and NewValue are nvarchar, so whatever value is
    ''' recorded here is held as text, whatever the type of the source column.
    ''' </summary>
    <FENRIZATableInfo("tblAudit")>
    Public Class cBaseAudit
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property AuditID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SourceTable As String
            Get
                Return CStrFromObj(GetValue("SourceTable"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTable", value)
            End Set
        End Property

        ''' <summary>
        ''' SourceTableID is an ordinary int column read through CIntFromObj. It is distinct from
        ''' AuditID, which is this row's own ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldName As String
            Get
                Return CStrFromObj(GetValue("FieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OldValue As String
            Get
                Return CStrFromObj(GetValue("OldValue"))
            End Get
            Set(ByVal value As String)
                SetValue("OldValue", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property NewValue As String
            Get
                Return CStrFromObj(GetValue("NewValue"))
            End Get
            Set(ByVal value As String)
                SetValue("NewValue", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is written as Nothing, so a Date left at its default reaches the
                ' column as Nothing. CObj is needed because without it the If expression would be
                ' typed Date, and Nothing would turn back into Date.MinValue. Example: value =
                ' Date.MinValue stores Nothing, while value = 3 Jan 2020 stores that boxed date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' An unset user id of 0 is stored as 0, because only the date setters translate
                ' their default to Nothing.
                SetValue("CreateByUserID", value)
            End Set
        End Property

    End Class

    Partial Public Class cAudit
        Inherits cBaseAudit

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
