' Members of the business objects that the main program's (010) screens call: key bindings,
' party and charge look-ups, field defaults' questions.
Imports System.Windows.Forms

Namespace FENRIZA.Court.Business

    Partial Public Class cCommandMaps
        ''' <summary>The keys bound to the command (tblCommandMap.ShortCut, else its default); None when it has none.</summary>
        Public Function KeysOf(ByVal pCommandName As String) As Keys
            ' KeysOf is the single path every key property below uses. It looks up the command
            ' map, picks its text and parses it into Keys.
            Dim lMap As cCommandMap = GetByCommandName(pCommandName)
            ' An unknown command name gives Keys.None rather than an error, so a screen can always
            ' read any of the properties below.
            If lMap Is Nothing Then Return Keys.None
            ' A user's ShortCut that is empty or blank falls back to DefaultShortCut.
            Dim lText As String = If(String.IsNullOrWhiteSpace(lMap.ShortCut), lMap.DefaultShortCut, lMap.ShortCut)
            Dim lKeys As Keys = Keys.None
            ' Enum.TryParse reads a comma list of Keys names as combined flags, ignoring case. For
            ' example, "Control+Delete" becomes "Control,Delete", which yields Keys.Control Or
            ' Keys.Delete. If parsing fails, lKeys is reset to the default value, Keys.None, so
            ' bad text never throws.
            If Not String.IsNullOrWhiteSpace(lText) Then [Enum].TryParse(lText.Replace("+", ","), True, lKeys)
            Return lKeys
        End Function

        ''' <summary>
        ''' Each of these properties calls KeysOf with its own name, and nothing is cached here, so
        ''' the map is looked up again on every read.
        ''' </summary>
        Public ReadOnly Property DeleteRow As Keys
            Get
                Return KeysOf("DeleteRow")
            End Get
        End Property
        Public ReadOnly Property DeleteRowForce As Keys
            Get
                Return KeysOf("DeleteRowForce")
            End Get
        End Property
        Public ReadOnly Property AddRow As Keys
            Get
                Return KeysOf("AddRow")
            End Get
        End Property
        Public ReadOnly Property DuplicateRow As Keys
            Get
                Return KeysOf("DuplicateRow")
            End Get
        End Property
        Public ReadOnly Property ViewAudit As Keys
            Get
                Return KeysOf("ViewAudit")
            End Get
        End Property
        Public ReadOnly Property ViewAuditTree As Keys
            Get
                Return KeysOf("ViewAuditTree")
            End Get
        End Property
        Public ReadOnly Property StartEdit As Keys
            Get
                Return KeysOf("StartEdit")
            End Get
        End Property
        Public ReadOnly Property DocketFind As Keys
            Get
                Return KeysOf("DocketFind")
            End Get
        End Property
        Public ReadOnly Property DocketFindNext As Keys
            Get
                Return KeysOf("DocketFindNext")
            End Get
        End Property
        Public ReadOnly Property DocketHighlight As Keys
            Get
                Return KeysOf("DocketHighlight")
            End Get
        End Property
        Public ReadOnly Property SetCurrentDate As Keys
            Get
                Return KeysOf("SetCurrentDate")
            End Get
        End Property
        Public ReadOnly Property RefreshScreen As Keys
            Get
                Return KeysOf("RefreshScreen")
            End Get
        End Property
        Public ReadOnly Property WizardNext As Keys
            Get
                Return KeysOf("WizardNext")
            End Get
        End Property
        Public ReadOnly Property WizardPrevious As Keys
            Get
                Return KeysOf("WizardPrevious")
            End Get
        End Property
        Public ReadOnly Property WizardFinish As Keys
            Get
                Return KeysOf("WizardFinish")
            End Get
        End Property
        Public ReadOnly Property ToggleDetails As Keys
            Get
                Return KeysOf("ToggleDetails")
            End Get
        End Property
        Public ReadOnly Property ShowDetail As Keys
            Get
                Return KeysOf("ShowDetail")
            End Get
        End Property
        Public ReadOnly Property FocusOnSearch As Keys
            Get
                Return KeysOf("FocusOnSearch")
            End Get
        End Property
        Public ReadOnly Property FieldInfo As Keys
            Get
                Return KeysOf("FieldInfo")
            End Get
        End Property
        Public ReadOnly Property EditParty As Keys
            Get
                Return KeysOf("EditParty")
            End Get
        End Property
        Public ReadOnly Property CancelOperation As Keys
            Get
                Return KeysOf("CancelOperation")
            End Get
        End Property
        Public ReadOnly Property SetTabColor As Keys
            Get
                Return KeysOf("SetTabColor")
            End Get
        End Property
        Public ReadOnly Property Scan As Keys
            Get
                Return KeysOf("Scan")
            End Get
        End Property
        Public ReadOnly Property Print As Keys
            Get
                Return KeysOf("Print")
            End Get
        End Property
        Public ReadOnly Property PasteImages As Keys
            Get
                Return KeysOf("PasteImages")
            End Get
        End Property
        Public ReadOnly Property CopyImages As Keys
            Get
                Return KeysOf("CopyImages")
            End Get
        End Property
        Public ReadOnly Property OpenCase As Keys
            Get
                Return KeysOf("OpenCase")
            End Get
        End Property
        Public ReadOnly Property NewCase As Keys
            Get
                Return KeysOf("NewCase")
            End Get
        End Property
        Public ReadOnly Property CloseCaseForm As Keys
            Get
                Return KeysOf("CloseCaseForm")
            End Get
        End Property
        Public ReadOnly Property EditChargeCountSequence As Keys
            Get
                Return KeysOf("EditChargeCountSequence")
            End Get
        End Property
    End Class

    Partial Public Class cCaseType
        ''' <summary>
        ''' This backing field is handed to ChildList with this case type as owner each time
        ''' CasePartyTypes is read.
        ''' </summary>
        Private _CasePartyTypes As cCasePartyTypes

        ''' <summary>The party types of the case type (tblCasePartyType by CaseTypeID).</summary>
        <ForeignKeyTable("tblCasePartyType")>
        Public ReadOnly Property CasePartyTypes As cCasePartyTypes
            Get
                Return ChildList(_CasePartyTypes, Me)
            End Get
        End Property

        <DBColumn("nvarchar")>
        Public Property CaseType As String
            Get
                ' CaseType is stored as nvarchar text, written and read as given.
                Return CStrFromObj(GetValue("CaseType"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseType", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseFieldDefault
        ''' <summary>The caption a screen shows for the field.</summary>
        <DBColumn("nvarchar")>
        Public Property FieldQuestion As String
            Get
                ' FieldQuestion is text written as given; this class does not fall back to the
                ' field's name.
                Return CStrFromObj(GetValue("FieldQuestion"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldQuestion", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property FieldReadOnly As Boolean
            Get
                ' FieldReadOnly is a bit column that this class only stores. Enforcing it is left
                ' to the screens.
                Return CBoolFromObj(GetValue("FieldReadOnly"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FieldReadOnly", value)
            End Set
        End Property
    End Class

    Partial Public Class cFieldDefaults
        ''' <summary>
        ''' The parameters come in table-then-field order but are passed on as field-then-table,
        ''' because that is the order GetByFieldNameFieldTableName expects. Keep this swap if either
        ''' signature changes.
        ''' </summary>
        Public Function GetByTableNameFieldName(ByVal pFieldTableName As String, ByVal pFieldName As String) As cFieldDefault
            Return GetByFieldNameFieldTableName(pFieldName, pFieldTableName)
        End Function
    End Class

    Partial Public Class cQueryField
        ''' <summary>The name of the value the field is filled with by default (e.g. LoggedInUserPartyID).</summary>
        <DBColumn("nvarchar")>
        Public Property FieldDefault As String
            Get
                ' FieldDefault is only stored as text here; resolving the name into a value
                ' happens elsewhere.
                Return CStrFromObj(GetValue("FieldDefault"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldDefault", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseParties
        ''' <summary>The case's party of that party and type.</summary>
        Public Function GetByPartyIDCasePartyType(ByVal pPartyID As Integer, ByVal pCasePartyType As String) As cCaseParty
            ' Both type texts are trimmed, and Nothing is treated as "", before a case-insensitive
            ' compare, so " def " matches "DEF". Deleted rows are not filtered here, and the
            ' method returns Nothing when no party matches.
            Return Me.FirstOrDefault(Function(p) p.PartyID = pPartyID AndAlso String.Equals(If(p.CasePartyType, "").Trim, If(pCasePartyType, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The case's defendants in their sequence; pNumber 1 is the first. Nothing when there are fewer.</summary>
        Public Function GetDefendant(Optional ByVal pNumber As Integer = 1) As cCaseParty
            ' When the collection's parent is not a case, or the case has no court type, the
            ' defendant type falls back to the literal "DEF".
            Dim lCase As cCase = TryCast(ParentItem, cCase)
            Dim lType As String = If(lCase?.CourtType IsNot Nothing, lCase.CourtType.CasePartyTypeDEF, "DEF")
            ' Non-deleted parties of that type are sorted by PartySequence, with CasePartyID
            ' breaking ties, and pNumber is taken one-based. For example, with sequences 2, 1 and
            ' 1 on IDs 10, 11 and 12, the order is 11, 12, 10, so GetDefendant(2) returns ID 12. A
            ' pNumber of 0, a negative pNumber or one past the end returns Nothing.
            Return Me.Where(Function(p) Not p.IsDeleted AndAlso String.Equals(p.CasePartyType, lType, StringComparison.OrdinalIgnoreCase)).OrderBy(Function(p) p.PartySequence).ThenBy(Function(p) p.CasePartyID).ElementAtOrDefault(pNumber - 1)
        End Function

        Public Function CountByPartyType(ByVal pCasePartyType As String) As Integer
            ' This count skips deleted rows and compares without trimming, unlike
            ' GetByPartyIDCasePartyType. A Nothing argument matches only rows whose type is also
            ' Nothing.
            Return Me.Count(Function(p) Not p.IsDeleted AndAlso String.Equals(p.CasePartyType, pCasePartyType, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Whether any of the case's parties has an e-mail address.</summary>
        Public Function HasEMailAddresses() As Boolean
            ' This relies on cParty.EMailAddress, so a party whose addresses are all inactive,
            ' deleted or blank does not count.
            Return Me.Any(Function(p) Not p.IsDeleted AndAlso p.Party IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(p.Party.EMailAddress))
        End Function
    End Class

    Partial Public Class cParty
        ''' <summary>The party's first active e-mail address; empty when it has none.</summary>
        Public ReadOnly Property EMailAddress As String
            Get
                ' The first address in PartyEMails order that is not deleted, is active and is not
                ' blank wins, so the collection's order decides between several valid addresses.
                Dim lEMail As cPartyEMail = PartyEMails.FirstOrDefault(Function(e) Not e.IsDeleted AndAlso e.Active AndAlso Not String.IsNullOrWhiteSpace(e.EMailAddress))
                ' The property returns "" rather than Nothing, so callers can use the result
                ' directly as a string.
                Return If(lEMail Is Nothing, "", lEMail.EMailAddress)
            End Get
        End Property
    End Class

    Partial Public Class cCourtTypeProcessActionTypes
        Public Function GetByCourtTypeIDProcessActionTypeID(ByVal pCourtTypeID As Integer, ByVal pProcessActionTypeID As Integer) As cCourtTypeProcessActionType
            ' Both IDs must match. With duplicate pairs, the first in collection order is
            ' returned, and Nothing is returned when there is none.
            Return Me.FirstOrDefault(Function(t) t.CourtTypeID = pCourtTypeID AndAlso t.ProcessActionTypeID = pProcessActionTypeID)
        End Function
    End Class

End Namespace
