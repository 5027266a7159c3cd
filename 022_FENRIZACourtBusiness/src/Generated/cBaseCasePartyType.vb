' Generated layer of the court's business objects: the columns of tblCasePartyType as properties.
' The business rules of cCasePartyType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute ties this class to tblCasePartyType, and each DBColumn
    ''' attribute below carries that column's SQL type name; the column names themselves live only
    ''' in the GetValue and SetValue string keys.
    ''' </summary>
    <FENRIZATableInfo("tblCasePartyType")>
    Public Class cBaseCasePartyType
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' The parameterless constructor attaches no database and leaves GlobalClass as it was, so
        ''' an object built this way depends on whatever shared globals earlier code set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor. GlobalClass is assigned only when pGlobals is
        ''' given, so passing Nothing keeps the current value rather than clearing it.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is reached through the type name in the collection constructors below,
            ' so it is Shared; this assignment replaces the globals seen by every business object,
            ' not just this one.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is not a column property: it reads and writes the inherited ID directly, so it
        ''' has no DBColumn attribute and no string key, and setting it changes ID itself.
        ''' </summary>
        Public Property CasePartyTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The nvarchar columns follow one pattern: the string key must match the column name
        ''' exactly, because it is the only link between the property and the stored value.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SpecialUseCode As String
            Get
                ' GetValue returns an Object, and CStrFromObj is what turns it into the String
                ' this property promises.
                Return CStrFromObj(GetValue("SpecialUseCode"))
            End Get
            Set(ByVal value As String)
                ' The value is passed on as given; an empty string and Nothing are not told apart
                ' here.
                SetValue("SpecialUseCode", value)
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

        ''' <summary>
        ''' The bit columns store the Boolean as given. Unlike the date setters in the petition and
        ''' process action classes, False is stored as False and never mapped to Nothing.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property SearchByPartyType As Boolean
            Get
                ' CBoolFromObj converts the stored Object back into a Boolean, which every getter
                ' of a bit column relies on.
                Return CBoolFromObj(GetValue("SearchByPartyType"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SearchByPartyType", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer columns are stored as given, so setting CourtTypeID to 0 stores 0 rather than
        ''' Nothing; only the Date setters elsewhere in this namespace turn a default value into
        ''' Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowERecord As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowERecord"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowERecord", value)
            End Set
        End Property

        ''' <summary>
        ''' Like CourtTypeID, this holds only the numeric key. Nothing here loads or checks the
        ''' related case type.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseTypeID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowAttorney As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowAttorney"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowAttorney", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowDOB_General As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowDOB_General"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowDOB_General", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowDOD_General As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowDOD_General"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowDOD_General", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowGender_General As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowGender_General"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowGender_General", value)
            End Set
        End Property

        ''' <summary>
        ''' Only the number is kept here; sorting by it, if any, happens outside this class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PresentationOrder As Integer
            Get
                Return CIntFromObj(GetValue("PresentationOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PresentationOrder", value)
            End Set
        End Property

        ''' <summary>
        ''' Active is an ordinary bit column with no special handling in this layer; filtering on it
        ''' is left to callers.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowPartySeal As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPartySeal"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPartySeal", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowPartyExpunge As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPartyExpunge"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPartyExpunge", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowConfidentialParty As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowConfidentialParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowConfidentialParty", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowPrimaryPartyType As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPrimaryPartyType"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPrimaryPartyType", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowDeactivate As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowDeactivate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowDeactivate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowChangeParty As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowChangeParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowChangeParty", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowPartyHistory As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPartyHistory"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPartyHistory", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property RespondingParty As Boolean
            Get
                Return CBoolFromObj(GetValue("RespondingParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RespondingParty", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property FilingParty As Boolean
            Get
                Return CBoolFromObj(GetValue("FilingParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FilingParty", value)
            End Set
        End Property

        ''' <summary>
        ''' CasePartyType is a text column whose name matches the class, but it is separate from the
        ''' integer key CasePartyTypeID.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CasePartyType As String
            Get
                Return CStrFromObj(GetValue("CasePartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("CasePartyType", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowActiveProcessAlert As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowActiveProcessAlert"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowActiveProcessAlert", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ShowCasePartyAttributes As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowCasePartyAttributes"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowCasePartyAttributes", value)
            End Set
        End Property

        ''' <summary>
        ''' Like every property here, it is Overridable, so the derived cCasePartyType can replace
        ''' the getter or setter without touching this layer.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property DisposeRelatedParties As Boolean
            Get
                Return CBoolFromObj(GetValue("DisposeRelatedParties"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DisposeRelatedParties", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyType
        Inherits cBaseCasePartyType

        ''' <summary>
        ''' The concrete class adds nothing here; its constructors only forward, so both ways of
        ''' building a base object stay available under this name.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments go straight to the base constructor, which applies the same rule:
        ''' GlobalClass changes only when pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePartyTypes
        Inherits cGlobalList(Of cCasePartyType)

        ''' <summary>
        ''' This list derives from cGlobalList rather than FENRIZABaseClassCollection, unlike the
        ''' other lists in this namespace.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base list constructor that runs here is the parameterless one; the database is
        ''' attached by assigning _DB directly instead of going through a base constructor.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' The assignment goes through the type name to the shared GlobalClass, so building a
            ' list with globals changes them for every business object.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Building the list from a parent item hands all setup to the base list, so _DB and
        ''' GlobalClass are not touched here.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
