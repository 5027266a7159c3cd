' Generated layer of the court's business objects: the columns of tblRemoteSignature as properties.
' The business rules of cRemoteSignature, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblRemoteSignature: a code, a completion flag, binary signature data, a case
    ''' number and a creation date. No collection class is generated alongside it.
    ''' </summary>
    <FENRIZATableInfo("tblRemoteSignature")>
    Public Class cBaseRemoteSignature
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base item takes the database. The shared GlobalClass is overwritten only when
        ''' globals are given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Another name for the inherited ID.
        ''' </summary>
        Public Property RemoteSignatureID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SignatureCode As String
            Get
                Return CStrFromObj(GetValue("SignatureCode"))
            End Get
            Set(ByVal value As String)
                SetValue("SignatureCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Boolean column. The getter converts the stored object through CBoolFromObj, and the
        ''' setter passes True or False unchanged.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Complete As Boolean
            Get
                Return CBoolFromObj(GetValue("Complete"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Complete", value)
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other getters, no helper converts this value. The result of GetValue is cast
        ''' straight to Byte(), so any stored object that is neither a byte array nor Nothing makes
        ''' the cast throw InvalidCastException.
        ''' </summary>
        <DBColumn("varbinary")>
        Public Overridable Property Signature As Byte()
            Get
                Return CType(GetValue("Signature"), Byte())
            End Get
            Set(ByVal value As Byte())
                ' Nothing is passed to SetValue as is. There is no sentinel mapping here like the
                ' one the Date setters apply.
                SetValue("Signature", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of an unassigned Date, is written as Nothing. Any other
                ' date is boxed and stored.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cRemoteSignature
        Inherits cBaseRemoteSignature

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments, so the GlobalClass rule of the base constructor applies.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
