' Generated layer of the court's business objects: the columns of tblCaseBondActionTaken as properties.
' The business rules of cCaseBondActionTaken, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseBondActionTaken. The key lives in the inherited ID, and apart from it UndoDate
    ''' is the only column property here.
    ''' </summary>
    <FENRIZATableInfo("tblCaseBondActionTaken")>
    Public Class cBaseCaseBondActionTaken
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is replaced only when globals are supplied. Passing Nothing leaves the
            ' existing value in place.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Assigns straight to the inherited ID, so no column of its own is read or written.
        ''' </summary>
        Public Property CaseBondActionTakenID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property UndoDate As Date
            Get
                Return CDateFromObj(GetValue("UndoDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is turned into Nothing before the write, so assigning MinValue
                ' clears the column. Any other date is boxed and stored.
                SetValue("UndoDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cCaseBondActionTaken
        Inherits cBaseCaseBondActionTaken

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
