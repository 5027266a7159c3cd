' Generated layer of the court's business objects: the columns of tblCaseChargeSentence as properties.
' The business rules of cCaseChargeSentence, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSentence")>
    Public Class cBaseCaseChargeSentence
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the FENRIZABaseClassItem constructor first. GlobalClass is set
        ''' afterwards, and only when pGlobals is not Nothing, because it is shared state that a
        ''' Nothing would otherwise wipe for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, so CaseChargeSentenceID and ID can never differ.
        ''' </summary>
        Public Property CaseChargeSentenceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentenceImposedDate As Date
            Get
                Return CDateFromObj(GetValue("SentenceImposedDate"))
            End Get
            Set(ByVal value As Date)
                ' A Date left at its default (Date.MinValue) is handed to SetValue as Nothing; any
                ' other date is boxed with CObj. The CObj also gives the If expression type
                ' Object. Without it, Nothing would be typed as Date and become Date.MinValue
                ' again.
                SetValue("SentenceImposedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentenceEffectiveDate As Date
            Get
                Return CDateFromObj(GetValue("SentenceEffectiveDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue rule: Dim d As Date, then SentenceEffectiveDate = d, stores
                ' Nothing. A real date is stored as itself.
                SetValue("SentenceEffectiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentencestatusDescription As String
            Get
                ' The key string spells the name with a lowercase "s", exactly as the property
                ' does. Getter and setter must keep the same spelling to reach the same value.
                Return CStrFromObj(GetValue("SentencestatusDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("SentencestatusDescription", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentenceActionDate As Date
            Get
                Return CDateFromObj(GetValue("SentenceActionDate"))
            End Get
            Set(ByVal value As Date)
                ' Third date column with the Date.MinValue-to-Nothing rule on the way in.
                SetValue("SentenceActionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ADISchoolSelected As Boolean
            Get
                ' The value read is converted by CBoolFromObj. The setter stores True or False
                ' directly, so this column cannot be set to Nothing from here.
                Return CBoolFromObj(GetValue("ADISchoolSelected"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ADISchoolSelected", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property BDISchoolSelected As Boolean
            Get
                ' A separate column from ADISchoolSelected, stored the same way. Nothing here
                ' stops both flags from being True at once.
                Return CBoolFromObj(GetValue("BDISchoolSelected"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("BDISchoolSelected", value)
            End Set
        End Property

        ''' <summary>
        ''' First of seven numbered special provision columns. Each of SpecialSentenceProvision1 to
        ''' 7 has its own key, and strings are stored unchanged.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision1 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision1"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision2 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision2"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision3 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision3"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision3", value)
            End Set
        End Property

        ''' <summary>
        ''' The numbered columns are independent: clearing one in the middle does not shift the
        ''' others down.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision4 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision4"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision4", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision5 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision5"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision5", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision6 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision6"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision6", value)
            End Set
        End Property

        ''' <summary>
        ''' Last of the special provision columns. A further provision would need its own property
        ''' and key.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision7 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision7"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision7", value)
            End Set
        End Property

        ''' <summary>
        ''' First of five numbered provision columns, kept apart from the special ones and following
        ''' the same pass-through string rule.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision1 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision1"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision2 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision2"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision3 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision3"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision3", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision4 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision4"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision4", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision5 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision5"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision5", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer link to a charge, written as given; 0 is stored as 0, not as Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSentence
        Inherits cBaseCaseChargeSentence

        ''' <summary>
        ''' Runs only the base's parameterless constructor: no database is passed and GlobalClass is
        ''' left untouched.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments, so the database-and-globals rule of cBaseCaseChargeSentence
        ''' applies unchanged.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeSentences
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSentence)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Runs the implicit parameterless MyBase.New, then assigns _DB directly. Globals go to the
        ''' Shared FENRIZABaseClassItem.GlobalClass, so they affect every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection under a parent item, passing only the parent to
        ''' FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
