' Generated layer of the court's business objects: the columns of tblCitation as properties.
' The business rules of cCitation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The properties are Overridable, so cCitation can replace any of them. Each getter converts
    ''' the stored object with a CxxFromObj helper, and each setter passes the value to SetValue
    ''' under a key equal to the property name, which must be kept in step when renaming.
    ''' </summary>
    <FENRIZATableInfo("tblCitation")>
    Public Class cBaseCitation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Gives the database to the base item; GlobalClass is shared, so passing globals here
        ''' changes them for every item and collection, while passing Nothing keeps the current
        ''' ones.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, so CitationID and ID are always the same value.
        ''' </summary>
        Public Property CitationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' SendToTCATS is a bit column kept as Boolean, TCATSFlag a separate int and
        ''' TCATSDisposition a string; nothing here ties the three together, so setting one leaves
        ''' the others as they were.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property SendToTCATS As Boolean
            Get
                Return CBoolFromObj(GetValue("SendToTCATS"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SendToTCATS", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TCATSFlag As Integer
            Get
                Return CIntFromObj(GetValue("TCATSFlag"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TCATSFlag", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property TCATSDisposition As String
            Get
                Return CStrFromObj(GetValue("TCATSDisposition"))
            End Get
            Set(ByVal value As String)
                SetValue("TCATSDisposition", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseDocketID and CaseID are stored independently; setting one does not update the other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        ''' <summary>
        ''' PostedSpeed is kept as nvarchar text while ActualSpeed below is an int, so comparing the
        ''' two needs PostedSpeed converted first, and that conversion must cope with text that is
        ''' not a number.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PostedSpeed As String
            Get
                Return CStrFromObj(GetValue("PostedSpeed"))
            End Get
            Set(ByVal value As String)
                SetValue("PostedSpeed", value)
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

        ''' <summary>
        ''' StatuteID and InitialStatuteID are separate columns; changing StatuteID leaves
        ''' InitialStatuteID untouched.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StatuteID As Integer
            Get
                Return CIntFromObj(GetValue("StatuteID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StatuteID", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckOutByUserID goes with CheckOutDate and CompleteByUserID with CompleteDate, but each
        ''' of the four is set on its own, so callers keep the pairs consistent.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckOutByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CheckOutByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckOutByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CheckOutDate As Date
            Get
                Return CDateFromObj(GetValue("CheckOutDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value an unassigned Date holds, is passed to SetValue as
                ' Nothing rather than as a date, so assigning Nothing or Date.MinValue clears the
                ' stored value; any other date is boxed and stored as given. What the getter
                ' returns afterwards depends on CDateFromObj.
                SetValue("CheckOutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CompleteDate As Date
            Get
                Return CDateFromObj(GetValue("CompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' Follows the same Date.MinValue-to-Nothing rule as CheckOutDate.
                SetValue("CompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CompleteByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CompleteByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CompleteByUserID", value)
            End Set
        End Property

        ''' <summary>The citation's place in its batch, as citation entry lists the batch; not stored, so it stays when the citation is read again.</summary>
        Public Overridable Property BatchItemNumber As Integer

        ''' <summary>The count of its batch's citations, as citation entry lists the batch; not stored, so it stays when the citation is read again.</summary>
        Public Overridable Property BatchTotalCount As Integer

        <DBColumn("int")>
        Public Overridable Property JurisdictionID As Integer
            Get
                Return CIntFromObj(GetValue("JurisdictionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JurisdictionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AgencyID As Integer
            Get
                Return CIntFromObj(GetValue("AgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AgencyID", value)
            End Set
        End Property

        ''' <summary>
        ''' CitationNumber and CheckDigit below are stored as text, not numbers; no check digit is
        ''' computed or compared in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CitationNumber As String
            Get
                Return CStrFromObj(GetValue("CitationNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CitationNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Valid is a plain stored flag; nothing in this class derives it from the other
        ''' properties.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Valid As Boolean
            Get
                Return CBoolFromObj(GetValue("Valid"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Valid", value)
            End Set
        End Property

        ''' <summary>
        ''' ECitationSkip and SkipReason are stored separately, so a reason remains after the flag
        ''' is cleared unless the caller clears it too.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ECitationSkip As Boolean
            Get
                Return CBoolFromObj(GetValue("ECitationSkip"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ECitationSkip", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SkipReason As String
            Get
                Return CStrFromObj(GetValue("SkipReason"))
            End Get
            Set(ByVal value As String)
                SetValue("SkipReason", value)
            End Set
        End Property

        ''' <summary>
        ''' The setter does no range check, so a zero or negative page count is stored as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PageCount As Integer
            Get
                Return CIntFromObj(GetValue("PageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PageCount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentID", value)
            End Set
        End Property

        ''' <summary>
        ''' SourceTableName and SourceTableID are written by two separate setters, so callers must
        ''' set both to keep the pair consistent; cBaseCheckDetailImage carries the same pair.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        ''' <summary>
        ''' TemplateID and TemplateHighlightID are independent integers; neither setter checks the
        ''' other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TemplateID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TemplateHighlightID As Integer
            Get
                Return CIntFromObj(GetValue("TemplateHighlightID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TemplateHighlightID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CheckDigit As String
            Get
                Return CStrFromObj(GetValue("CheckDigit"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckDigit", value)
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

        <DBColumn("datetime")>
        Public Overridable Property ViolationDate As Date
            Get
                Return CDateFromObj(GetValue("ViolationDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is stored as Nothing here as well, so an unset violation date
                ' clears the column.
                SetValue("ViolationDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ActualSpeed As Integer
            Get
                Return CIntFromObj(GetValue("ActualSpeed"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActualSpeed", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InitialStatuteID As Integer
            Get
                Return CIntFromObj(GetValue("InitialStatuteID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InitialStatuteID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ViolationLocation As String
            Get
                Return CStrFromObj(GetValue("ViolationLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("ViolationLocation", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property CompanionCitation As Boolean
            Get
                Return CBoolFromObj(GetValue("CompanionCitation"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CompanionCitation", value)
            End Set
        End Property

        ''' <summary>
        ''' Crash and CompanionCitation are independent bits; setting one changes neither the other
        ''' nor Valid.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Crash As Boolean
            Get
                Return CBoolFromObj(GetValue("Crash"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Crash", value)
            End Set
        End Property

        ''' <summary>
        ''' BatchID and BatchSummaryID go through SetValue like the other columns and are not
        ''' derived from BatchItemNumber or BatchTotalCount.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BatchID As Integer
            Get
                Return CIntFromObj(GetValue("BatchID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BatchID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property BatchSummaryID As Integer
            Get
                Return CIntFromObj(GetValue("BatchSummaryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BatchSummaryID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCitation
        Inherits cBaseCitation

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments, so the base constructor decides whether GlobalClass is
        ''' replaced.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCitations
        Inherits FENRIZABaseClassCollection(Of cCitation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base collection's parameterless constructor runs first, then _DB is set directly;
        ''' GlobalClass is set through the type name because it is shared, so it changes for every
        ''' item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the base collection and leaves GlobalClass as it is.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
