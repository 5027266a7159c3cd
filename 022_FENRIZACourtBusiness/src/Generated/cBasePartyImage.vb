' Generated layer of the court's business objects: the columns of tblPartyImage as properties.
' The business rules of cPartyImage, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' This class maps tblPartyImage by party, case and creation date only. No image data column is
    ''' exposed in this class, and no collection class is defined for it here.
    ''' </summary>
    <FENRIZATableInfo("tblPartyImage")>
    Public Class cBasePartyImage
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This holds the same value as the inherited ID.
        ''' </summary>
        Public Property PartyImageID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID sits beside PartyID, so an image row carries a case as well as a party.
        ''' </summary>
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
                ' An unset Date (Date.MinValue) is saved as Nothing. The CObj cast stops If from
                ' turning that Nothing back into a Date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cPartyImage
        Inherits cBasePartyImage

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments are passed to the base constructor.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
