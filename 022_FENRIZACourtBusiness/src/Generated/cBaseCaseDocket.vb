' Generated layer of the court's business objects: the columns of tblCaseDocket as properties.
' The business rules of cCaseDocket, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Holds one row of tblCaseDocket. Every property below goes through the inherited value store
    ''' by its literal column name, and the DBColumn argument gives that column's SQL type.
    ''' </summary>
    <FENRIZATableInfo("tblCaseDocket")>
    Public Class cBaseCaseDocket
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to FENRIZABaseClassItem. The shared GlobalClass is overwritten only
        ''' when pGlobals is supplied, so passing Nothing keeps the value an earlier object set for
        ''' all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseDocketID wraps the inherited ID and has no DBColumn, so it is the key rather than
        ''' one of the listed columns; it is also not Overridable.
        ''' </summary>
        Public Property CaseDocketID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Overridable, like every column property in this class, so the partial cCaseDocket side
        ''' can put rules on a single column without changing this layer.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property IsSealed As Boolean
            Get
                Return CBoolFromObj(GetValue("IsSealed"))
            End Get
            Set(ByVal value As Boolean)
                ' Boolean columns store False as False. Nothing can be written through this
                ' setter.
                SetValue("IsSealed", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocketCodeID As Integer
            Get
                Return CIntFromObj(GetValue("DocketCodeID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer columns pass 0 through unchanged: DocketCodeID = 0 saves 0 rather than
                ' an empty column, unlike the date properties.
                SetValue("DocketCodeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                ' SourceTableID and SourceTableName are separate columns written independently.
                ' Nothing in this class keeps the two in step.
                SetValue("SourceTableID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DocketDate As Date
            Get
                Return CDateFromObj(GetValue("DocketDate"))
            End Get
            Set(ByVal value As Date)
                ' An unset Date equals Date.MinValue and is saved as Nothing. So DocketDate = New
                ' Date() clears the column, while any later date is boxed with CObj and stored.
                SetValue("DocketDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketText As String
            Get
                Return CStrFromObj(GetValue("DocketText"))
            End Get
            Set(ByVal value As String)
                ' The text is stored as given, including Nothing or an empty string. No trimming
                ' or length check happens here.
                SetValue("DocketText", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CCISSequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("CCISSequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                ' CCISSequenceNumber and DocketSequenceNumber are two distinct columns. Setting
                ' one leaves the other untouched, and neither is assigned or incremented by this
                ' class.
                SetValue("CCISSequenceNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' CreateByUserID and CreateDate are not filled in automatically by this class. A
                ' caller sets them like any other column.
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Follows the same rule as DocketDate: Date.MinValue becomes Nothing and any other
                ' date is stored boxed.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property HideCode As Integer
            Get
                Return CIntFromObj(GetValue("HideCode"))
            End Get
            Set(ByVal value As Integer)
                ' HideCode and RedactStatus are plain Integers. Whatever values are assigned are
                ' stored without a range or code check.
                SetValue("HideCode", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Highlight As Boolean
            Get
                Return CBoolFromObj(GetValue("Highlight"))
            End Get
            Set(ByVal value As Boolean)
                ' Highlight, HideFromWeb and IsSealed are independent bits. Setting one does not
                ' change the others or HideCode.
                SetValue("Highlight", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RedactStatus As Integer
            Get
                Return CIntFromObj(GetValue("RedactStatus"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RedactStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocketSequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("DocketSequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketSequenceNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketNumber As String
            Get
                Return CStrFromObj(GetValue("DocketNumber"))
            End Get
            Set(ByVal value As String)
                ' DocketNumber is an nvarchar column held as a String, unlike the Integer sequence
                ' and reference numbers around it.
                SetValue("DocketNumber", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property HideFromWeb As Boolean
            Get
                Return CBoolFromObj(GetValue("HideFromWeb"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("HideFromWeb", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property KeyedStatus As String
            Get
                Return CStrFromObj(GetValue("KeyedStatus"))
            End Get
            Set(ByVal value As String)
                ' KeyedStatus is free text. KeyedByUserID, further down, is a separate Integer
                ' column, and the two are not linked here.
                SetValue("KeyedStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ExpectedImageCount As Integer
            Get
                Return CIntFromObj(GetValue("ExpectedImageCount"))
            End Get
            Set(ByVal value As Integer)
                ' ExpectedImageCount accepts any Integer, negative numbers included. No range is
                ' enforced at this layer.
                SetValue("ExpectedImageCount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                ' A docket given CaseID = 0 stores 0 rather than Nothing, the same as the other
                ' Integer columns.
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ReferenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("ReferenceNumber"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ReferenceNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FiledBy As String
            Get
                Return CStrFromObj(GetValue("FiledBy"))
            End Get
            Set(ByVal value As String)
                SetValue("FiledBy", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property VORStatus As Integer
            Get
                Return CIntFromObj(GetValue("VORStatus"))
            End Get
            Set(ByVal value As Integer)
                ' VORStatus, an Integer, and VORRequired, a Boolean further down, are separate
                ' columns with no link kept between them here.
                SetValue("VORStatus", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ActionRequiredByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ActionRequiredByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActionRequiredByUserID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DisburseFunds As Boolean
            Get
                Return CBoolFromObj(GetValue("DisburseFunds"))
            End Get
            Set(ByVal value As Boolean)
                ' DisburseFunds and DisburseGarnishmentFunds are separate bits, and
                ' GarnishmentFlag below is an Integer. All three are written independently.
                SetValue("DisburseFunds", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DisburseGarnishmentFunds As Boolean
            Get
                Return CBoolFromObj(GetValue("DisburseGarnishmentFunds"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DisburseGarnishmentFunds", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ActionCompleteDate As Date
            Get
                Return CDateFromObj(GetValue("ActionCompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' ActionCompleteDate = Date.MinValue clears the column. ActionRequiredByUserID and
                ' AssignedByUserID are not affected by this setter.
                SetValue("ActionCompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ScanBatchID As Integer
            Get
                Return CIntFromObj(GetValue("ScanBatchID"))
            End Get
            Set(ByVal value As Integer)
                ' ScanBatchID and AdditionalScanBatchID are separate Integer columns, and 0 is
                ' stored in either as 0.
                SetValue("ScanBatchID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AssignedByUserID As Integer
            Get
                Return CIntFromObj(GetValue("AssignedByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AssignedByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property GarnishmentFlag As Integer
            Get
                Return CIntFromObj(GetValue("GarnishmentFlag"))
            End Get
            Set(ByVal value As Integer)
                SetValue("GarnishmentFlag", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LockedByPartyID As Integer
            Get
                Return CIntFromObj(GetValue("LockedByPartyID"))
            End Get
            Set(ByVal value As Integer)
                ' Setting LockedByPartyID only records the number. No setter in this class checks
                ' it before writing other columns.
                SetValue("LockedByPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AdditionalScanBatchID As Integer
            Get
                Return CIntFromObj(GetValue("AdditionalScanBatchID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AdditionalScanBatchID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property FileDate As Date
            Get
                Return CDateFromObj(GetValue("FileDate"))
            End Get
            Set(ByVal value As Date)
                ' FileDate and DocketDate are separate columns, and each maps Date.MinValue to
                ' Nothing on its own.
                SetValue("FileDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InsertOrder As Integer
            Get
                Return CIntFromObj(GetValue("InsertOrder"))
            End Get
            Set(ByVal value As Integer)
                ' InsertOrder is an ordinary Integer column; this class neither assigns nor
                ' renumbers it.
                SetValue("InsertOrder", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property KeyedByUserID As Integer
            Get
                Return CIntFromObj(GetValue("KeyedByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("KeyedByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ICPEventID As Integer
            Get
                Return CIntFromObj(GetValue("ICPEventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ICPEventID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RegistryFlag As Integer
            Get
                Return CIntFromObj(GetValue("RegistryFlag"))
            End Get
            Set(ByVal value As Integer)
                ' RegistryFlag is an Integer, not a bit, so values other than 0 and 1 are stored
                ' as given.
                SetValue("RegistryFlag", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property VORRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("VORRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("VORRequired", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' ModifyDate and ModifyByUserID, like the create pair, change only when a caller
                ' sets them. Writing another column does not touch them.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseDocket
        Inherits cBaseCaseDocket

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments up to cBaseCaseDocket, which applies the GlobalClass rule.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBaseCaseDockets
        Inherits FENRIZABaseClassCollection(Of cCaseDocket)

        ''' <summary>
        ''' cBaseCaseDockets offers only the empty and parent-item constructors. The constructor
        ''' that takes a database is in cCaseDockets.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cCaseDockets
        Inherits cBaseCaseDockets

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly, because the base collection has no database constructor and so
            ' only its parameterless one runs first. The shared GlobalClass is reached through the
            ' item type and replaced only when pGlobals is given.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Forwards to cBaseCaseDockets, which in turn forwards to FENRIZABaseClassCollection.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
