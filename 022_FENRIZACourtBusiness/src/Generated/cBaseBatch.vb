' Generated layer of the court's business objects: the columns of tblBatch as properties.
' The business rules of cBatch, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblBatch. It mixes four date columns, several bit flags, int ids and two
    ''' varbinary signature columns, each mapped by name through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblBatch")>
    Public Class cBaseBatch
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared, so a globals object passed when building one batch becomes
            ' the one seen by all items.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' BatchID reads and writes the inherited ID and has no column tag of its own.
        ''' </summary>
        Public Property BatchID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CompleteDate As Date
            Get
                Return CDateFromObj(GetValue("CompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is mapped to Nothing, so an unset CompleteDate is written as
                ' Nothing and not as the year-1 date. CObj keeps the If expression typed Object.
                ' Without it, Nothing would be converted back to Date.MinValue.
                SetValue("CompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CheckOutDate As Date
            Get
                Return CDateFromObj(GetValue("CheckOutDate"))
            End Get
            Set(ByVal value As Date)
                ' This uses the same Date.MinValue-to-Nothing mapping as CompleteDate. Passing
                ' Date.MinValue stores Nothing.
                SetValue("CheckOutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckOutByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CheckOutByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' A user id of 0 is kept as 0, since integers get no Nothing mapping.
                SetValue("CheckOutByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property Sequence As Integer
            Get
                Return CIntFromObj(GetValue("Sequence"))
            End Get
            Set(ByVal value As Integer)
                ' Sequence is written unchanged, and this class enforces no ordering or range on
                ' it.
                SetValue("Sequence", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' CreateDate is not filled in automatically here. Whatever the caller sets is
                ' stored, and Date.MinValue becomes Nothing.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Agency As String
            Get
                Return CStrFromObj(GetValue("Agency"))
            End Get
            Set(ByVal value As String)
                SetValue("Agency", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CountyBranchID As Integer
            Get
                Return CIntFromObj(GetValue("CountyBranchID"))
            End Get
            Set(ByVal value As Integer)
                ' CountyBranchID is an int column stored as given.
                SetValue("CountyBranchID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ScanCompleteDate As Date
            Get
                Return CDateFromObj(GetValue("ScanCompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' ScanCompleteDate follows the same rule as the other dates: Date.MinValue in,
                ' Nothing stored.
                SetValue("ScanCompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property OfficerSworn As Boolean
            Get
                Return CBoolFromObj(GetValue("OfficerSworn"))
            End Get
            Set(ByVal value As Boolean)
                ' Booleans are stored directly, so False is saved as False and not as Nothing.
                SetValue("OfficerSworn", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property MagistrateSworn As Boolean
            Get
                Return CBoolFromObj(GetValue("MagistrateSworn"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("MagistrateSworn", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ECitationBatch As Boolean
            Get
                Return CBoolFromObj(GetValue("ECitationBatch"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ECitationBatch", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SwornByDate As Date
            Get
                Return CDateFromObj(GetValue("SwornByDate"))
            End Get
            Set(ByVal value As Date)
                ' SwornByDate uses the same Date.MinValue-to-Nothing mapping as the other date
                ' setters.
                SetValue("SwornByDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property OfficerID As Integer
            Get
                Return CIntFromObj(GetValue("OfficerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OfficerID", value)
            End Set
        End Property

        <DBColumn("varbinary")>
        Public Overridable Property MagistrateSignature As Byte()
            Get
                ' Unlike the other getters, this casts the stored value straight to Byte() with
                ' CType instead of using a From-Obj helper.
                Return CType(GetValue("MagistrateSignature"), Byte())
            End Get
            Set(ByVal value As Byte())
                ' The array is handed to SetValue as given. No copy is made in this class.
                SetValue("MagistrateSignature", value)
            End Set
        End Property

        <DBColumn("varbinary")>
        Public Overridable Property OfficerSignature As Byte()
            Get
                ' OfficerSignature is read with the same direct CType cast as MagistrateSignature.
                Return CType(GetValue("OfficerSignature"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("OfficerSignature", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property IgnoreCheckDigit As Boolean
            Get
                Return CBoolFromObj(GetValue("IgnoreCheckDigit"))
            End Get
            Set(ByVal value As Boolean)
                ' IgnoreCheckDigit is a bit column written as a plain Boolean.
                SetValue("IgnoreCheckDigit", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CreateBy As String
            Get
                Return CStrFromObj(GetValue("CreateBy"))
            End Get
            Set(ByVal value As String)
                ' CreateBy is free nvarchar text, separate from any user id column.
                SetValue("CreateBy", value)
            End Set
        End Property

    End Class

    Partial Public Class cBatch
        Inherits cBaseBatch

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This only forwards the database and globals to cBaseBatch.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBatchs
        Inherits FENRIZABaseClassCollection(Of cBatch)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This sets the collection's database field directly, after the implicit base
            ' constructor, and shares pGlobals through the Shared GlobalClass when it is given.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The parent item is passed to FENRIZABaseClassCollection, and _DB is not set here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
