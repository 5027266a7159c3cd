' Generated layer of the court's business objects: the columns of tblJailBookingDocument as properties.
' The business rules of cJailBookingDocument, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblJailBookingDocument to two string properties, held by the base item under the keys
    ''' Description and Extension.
    ''' </summary>
    <FENRIZATableInfo("tblJailBookingDocument")>
    Public Class cBaseJailBookingDocument
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same order as the other generated items: the database goes to FENRIZABaseClassItem, then
        ''' GlobalClass is set only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Reads and writes the inherited ID under a table-specific name.
        ''' </summary>
        Public Property JailBookingDocumentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Extension As String
            Get
                Return CStrFromObj(GetValue("Extension"))
            End Get
            Set(ByVal value As String)
                ' The extension string is stored as given; no leading dot or letter case is added
                ' or checked.
                SetValue("Extension", value)
            End Set
        End Property

    End Class

    Partial Public Class cJailBookingDocument
        Inherits cBaseJailBookingDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Adds nothing to the base constructor.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
