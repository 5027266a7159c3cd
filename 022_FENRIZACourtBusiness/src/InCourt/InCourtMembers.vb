' What the in-court window (005) and the sentencing screens of 010 call of the business library
' beside its buttons: fee, note and bond kinds, the sentencing code lists, a sorter by field
' names, a charge's change events, the screens' search and edit dialogs, and cases by warrant.
Imports System.ComponentModel
Imports System.Data.Common
Namespace FENRIZA.Court.Business

    ''' <summary>How a fee's amount is entered: Amount is a flat amount the user may set.</summary>
    Public Enum CourtFeeType
        Amount = cBaseFee.FeeTypes.Flat_Amount
    End Enum

    ''' <summary>A note's kind (tblCaseNote.PrivateNote); custom kinds come from the NoteType lookups.</summary>
    Public Enum NoteType
        PublicNote = cBaseCaseNote.NoteTypeEnum.NotePublic
        PrivateNote = cBaseCaseNote.NoteTypeEnum.NotePrivate
        LinkedNote = 6
        SentenceAlert = 7
    End Enum

    Partial Public Class cCaseNote
        Public ReadOnly Property ePrivateNote As NoteType
            Get
                Return CType(CIntFromObj(PrivateNote), NoteType)
            End Get
        End Property
    End Class

    Partial Public Class cCaseBond
        ''' <summary>A bond status's place in the bond's course, on the scale of eBondStatus.</summary>
        Public Enum ePCBondStatus
            Received = eBondStatus.Receipted
        End Enum
    End Class

    ''' <summary>A sentencing code: Code and Value are the stored code, Name what is shown.</summary>
    Public Class SentencingCodeItem
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public ReadOnly Property Value As String
            Get
                Return Code
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>The sentencing drop-downs' codes, each list from the lookup group of its name; a new list on each call.</summary>
    Public Class cSentencingCodes
        Private ReadOnly _Globals As cGlobal

        Public Sub New(ByVal pGlobals As cGlobal)
            _Globals = pGlobals
        End Sub

        Private Function GetCodes(ByVal pLookupGroup As String) As List(Of SentencingCodeItem)
            Using lLookups As cLookups = _Globals.Lookups.GetLookups(pLookupGroup, "", "")
                Return lLookups.Select(Function(l) New SentencingCodeItem With {.Code = l.Code, .Name = l.Description}).ToList
            End Using
        End Function

        Public ReadOnly Property ProbationLengthCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("ProbationLengthCodes")
            End Get
        End Property
        Public ReadOnly Property ConfinementLengthCodesMax As List(Of SentencingCodeItem)
            Get
                Return GetCodes("ConfinementLengthCodesMax")
            End Get
        End Property
        Public ReadOnly Property ConfinementLengthCodesMin As List(Of SentencingCodeItem)
            Get
                Return GetCodes("ConfinementLengthCodesMin")
            End Get
        End Property
        Public ReadOnly Property CreditTimeServedCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("CreditTimeServedCodes")
            End Get
        End Property
        Public ReadOnly Property DLRestrictionCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("DLRestrictionCodes")
            End Get
        End Property
        Public ReadOnly Property LicenseSuspendedCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("LicenseSuspendedCodes")
            End Get
        End Property
        Public ReadOnly Property JuvenilleConfinementLengthCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("JuvenilleConfinementLengthCodes")
            End Get
        End Property
        Public ReadOnly Property JuvenilleProbationLengthCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("JuvenilleProbationLengthCodes")
            End Get
        End Property
        Public ReadOnly Property JuvenilleDriversLicenseLengthCodes As List(Of SentencingCodeItem)
            Get
                Return GetCodes("JuvenilleDriversLicenseLengthCodes")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Orders items by the fields of SortString, written as "A, B DESC" (each ASC or DESC).
    ''' </summary>
    Public Class GenericSorter(Of T)
        Implements IComparer(Of T)

        Public Property SortString As String = ""

        Public Function Compare(ByVal x As T, ByVal y As T) As Integer Implements IComparer(Of T).Compare
            For Each lPart As String In SortString.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim lWords() As String = lPart.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim lResult As Integer = Comparer.Default.Compare(FieldValue(x, lWords(0)), FieldValue(y, lWords(0)))
                If lWords.Length > 1 AndAlso lWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase) Then lResult = -lResult
                If lResult <> 0 Then Return lResult
            Next
            Return 0
        End Function

        Private Shared Function FieldValue(ByVal pItem As T, ByVal pField As String) As Object
            If pItem Is Nothing Then Return Nothing
            Dim lItem As FENRIZABaseClassItem = TryCast(pItem, FENRIZABaseClassItem)
            Dim lValue As Object = If(lItem IsNot Nothing, lItem.FieldByName(pField), TypeDescriptor.GetProperties(pItem).Find(pField, True)?.GetValue(pItem))
            Return If(TypeOf lValue Is DBNull, Nothing, lValue)
        End Function
    End Class

    Partial Public Class cCaseCharge

        Public Event FineAmountChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ChargeStatusChanged_Prosecutor(ByVal sender As Object, ByVal e As EventArgs)

        Protected Overrides Sub OnValueChanged(ByVal pPropertyName As String, ByVal pFieldName As String)
            MyBase.OnValueChanged(pPropertyName, pFieldName)
            If String.Equals(pFieldName, "FineAmount", StringComparison.OrdinalIgnoreCase) Then RaiseEvent FineAmountChanged(Me, EventArgs.Empty)
            If String.Equals(pFieldName, "ProsecutorChargeStatus", StringComparison.OrdinalIgnoreCase) Then RaiseEvent ChargeStatusChanged_Prosecutor(Me, EventArgs.Empty)
        End Sub

    End Class

    Partial Public Class cBondStatusBondAction
        ''' <summary>The bond type's status whose action this allows.</summary>
        <FENRIZA.SharedRemoting.Attributes.DBColumn("int")>
        Public Property BondTypeBondStatusID As Integer
            Get
                Return CIntFromObj(GetValue("BondTypeBondStatusID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BondTypeBondStatusID", value)
            End Set
        End Property
    End Class

    Partial Public Class cBondStatusBondActions
        Inherits FENRIZABaseClassCollection(Of cBondStatusBondAction)
    End Class

    Partial Public Class cGlobal

        Private _SentencingCodes As cSentencingCodes

        Public ReadOnly Property SentencingCodes As cSentencingCodes
            Get
                If _SentencingCodes Is Nothing Then _SentencingCodes = New cSentencingCodes(Me)
                Return _SentencingCodes
            End Get
        End Property

        ''' <summary>Which bond actions, and undoing which, each bond type's status allows.</summary>
        Public ReadOnly Property BondStatusBondActions As cBondStatusBondActions
            Get
                Return GetGlobalCollection(Of cBondStatusBondActions)()
            End Get
        End Property

        ''' <summary>The cases of the process actions that hold the warrant number, each opened as a global case (to be closed with CloseGlobalCase).</summary>
        Public Function GetCasesFromWarrantNumber(ByVal pWarrantNumber As String) As List(Of cCase)
            Dim lCmd As DbCommand = Database.GetCommand("SELECT DISTINCT CaseID FROM tblCaseProcessAction WHERE WarrantNumber = @WarrantNumber AND CaseID IS NOT NULL")
            lCmd.Parameters.Add(Database.Param("@WarrantNumber", pWarrantNumber))
            Dim lCases As New List(Of cCase)
            For Each lRow As DataRow In Database.GetDataSet(lCmd, False).Tables(0).Rows
                Dim lCase As cCase = OpenGlobalCase(CIntFromObj(lRow("CaseID")))
                If lCase IsNot Nothing Then lCases.Add(lCase)
            Next
            Return lCases
        End Function

#Region "The screens' dialogs, which the window hands in"
        Public Delegate Function ShowEditPartyDelegate(ByVal pParty As cParty) As cParty
        Public Delegate Function ShowSearchCaseDelegate() As Integer
        Public Delegate Function ShowSearchCaseChargeDelegate(ByVal pCase As cCase) As cCaseCharge
        Private _ShowEditParty As ShowEditPartyDelegate
        Private _ShowSearchCase As ShowSearchCaseDelegate
        Private _ShowSearchCaseCharge As ShowSearchCaseChargeDelegate

        Public Sub SetShowEditParty(ByVal pDelegate As ShowEditPartyDelegate)
            _ShowEditParty = pDelegate
        End Sub

        Public Sub SetShowSearchCase(ByVal pDelegate As ShowSearchCaseDelegate)
            _ShowSearchCase = pDelegate
        End Sub

        Public Sub SetShowSearchCaseCharge(ByVal pDelegate As ShowSearchCaseChargeDelegate)
            _ShowSearchCaseCharge = pDelegate
        End Sub

        ''' <summary>The party as the user saved it in the edit dialog; Nothing when cancelled or none is handed in.</summary>
        Public Function ShowEditParty(ByVal pParty As cParty) As cParty
            Return If(_ShowEditParty Is Nothing, Nothing, _ShowEditParty(pParty))
        End Function

        ''' <summary>The CaseID the user picked; 0 when cancelled or no dialog is handed in.</summary>
        Public Function ShowSearchCase() As Integer
            Return If(_ShowSearchCase Is Nothing, 0, _ShowSearchCase())
        End Function

        ''' <summary>The charge of the case the user picked; Nothing when cancelled or no dialog is handed in.</summary>
        Public Function ShowSearchCaseCharge(ByVal pCase As cCase) As cCaseCharge
            Return If(_ShowSearchCaseCharge Is Nothing, Nothing, _ShowSearchCaseCharge(pCase))
        End Function
#End Region

    End Class

End Namespace
