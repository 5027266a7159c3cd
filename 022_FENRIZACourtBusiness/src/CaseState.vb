' What a case carries while the screens work on it and that is not stored: the importer's figures,
' the consolidation's choices, the multi-case entry's primary case; whether its disposition is
' complete; and a child object found by its class and ID.
Namespace FENRIZA.Court.Business

    Partial Public Class cCase

        ' The payment importer's figures for the case (its line, what may be paid, the non-case amount).
        Public Property ImportLineNumber As Integer
        Public Property ImportMaxAmountCanPay As Decimal
        Public Property ImportNonCase As Decimal
        Public Property ImportPPFeeAdded As Boolean

        ' The rows of this case that a consolidation moves to the surviving case.
        Public ReadOnly Property ConsolidationCasePartyIDS As New List(Of Integer)
        Public ReadOnly Property ConsolidationCaseDocketIDs As New List(Of Integer)
        Public ReadOnly Property ConsolidationCaseChargeIDs As New List(Of Integer)
        Public ReadOnly Property ConsolidationCaseBondIDs As New List(Of Integer)
        Public ReadOnly Property ConsolidationCaseProcessActionIDs As New List(Of Integer)
        ''' <summary>Case party ID to the party type it takes on the surviving case.</summary>
        Public ReadOnly Property ConsolidationCaseCasePartyTypeMapping As New Dictionary(Of Integer, String)

        ''' <summary>The case whose entries the other cases of a multi-case entry copy.</summary>
        Public Property PrimaryMultiCase As Boolean

        ''' <summary>The case's disposition code, date and judge are all filled in.</summary>
        Public ReadOnly Property DispositionFieldsAreSet As Boolean
            Get
                Return Not String.IsNullOrEmpty(DispositionCode) AndAlso DispositionDate > Date.MinValue AndAlso DispositionJudgeID > 0
            End Get
        End Property

        ''' <summary>Every party that takes a disposition (AllowDisposition) has its code and date.</summary>
        Public ReadOnly Property AllPartiesThatCanBeDisposedAreDisposed As Boolean
            Get
                Return CaseParties.Cast(Of cCaseParty).Where(Function(p) Not p.IsDeleted AndAlso p.AllowDisposition).All(Function(p) Not String.IsNullOrEmpty(p.DispositionCode) AndAlso p.DispositionDate > Date.MinValue)
            End Get
        End Property

        ''' <summary>
        ''' The case's child object of a class (e.g. cCaseCharge) and ID: from the case's collection
        ''' of that class, else (with pLoad) read from the database; Nothing when there is none.
        ''' </summary>
        Public Function GetChild(ByVal pType As Type, ByVal pID As Integer, Optional ByVal pLoad As Boolean = True) As FENRIZABaseClassItem
            If pType Is Nothing OrElse pID <= 0 Then Return Nothing
            Dim pClassName As String = pType.Name
            If String.Equals(pClassName, Me.GetType.Name, StringComparison.OrdinalIgnoreCase) AndAlso pID = ID Then Return Me
            For Each lProperty As Reflection.PropertyInfo In Me.GetType.GetProperties
                If lProperty.GetIndexParameters.Length > 0 OrElse Not GetType(IPTGBaseClassCollection).IsAssignableFrom(lProperty.PropertyType) Then Continue For
                Dim lItemType As Type = CourtDataLayer.ItemTypeOf(lProperty.PropertyType)
                If lItemType Is Nothing OrElse Not String.Equals(lItemType.Name, pClassName, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim lItems As IEnumerable = TryCast(lProperty.GetValue(Me, Nothing), IEnumerable)
                If lItems Is Nothing Then Continue For
                For Each lItem As FENRIZABaseClassItem In lItems
                    If lItem.ID = pID Then Return lItem
                Next
            Next
            If Not pLoad OrElse CourtDataLayer.DLShared Is Nothing Then Return Nothing
            Dim lLoaded As FENRIZABaseClassItem = TryCast(CourtDataLayer.DLShared.CreateClassByName(pClassName), FENRIZABaseClassItem)
            If lLoaded Is Nothing Then Return Nothing
            If lLoaded._DB Is Nothing Then lLoaded._DB = _DB
            Return If(lLoaded.Load(pID), lLoaded, Nothing)
        End Function

    End Class

    Partial Public Class cCaseFee
        ''' <summary>Set when a change of the fee calls for the case's documents to be redacted.</summary>
        Public Property RedactionNeeded As Boolean
    End Class

    Partial Public Class cCase

        ' What the e-mail screen sends about the case (subject, the dockets' descriptions, attachments).
        Public Property EmailSubject As String = ""
        Public Property EmailDocketDescriptions As String = ""
        Public Property EmailAttachmentCount As String = ""

        ''' <summary>The auto disposition the screens chose for the case ("" none).</summary>
        Public Property AutoDispositionType As String = ""

        ''' <summary>An open case of a court type with auto dispositions can be disposed automatically.</summary>
        Public ReadOnly Property CanAutoDispose As Boolean
            Get
                Return Not IsClosed AndAlso CourtType IsNot Nothing AndAlso CourtType.AutoDispositions.Count > 0
            End Get
        End Property

        Private _CaseForeclosures As cCaseForeclosures
        Public ReadOnly Property CaseForeclosures As cCaseForeclosures
            Get
                Return ChildList(_CaseForeclosures, Me)
            End Get
        End Property

        ''' <summary>The case's first foreclosure record; Nothing when it has none.</summary>
        Public ReadOnly Property FirstCaseForeclosure As cCaseForeclosure
            Get
                Return CaseForeclosures.Cast(Of cCaseForeclosure).FirstOrDefault(Function(f) Not f.IsDeleted)
            End Get
        End Property

        Public Event CaseOpenDateChanged(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>The date the case was opened; a change raises CaseOpenDateChanged.</summary>
        Public Overrides Property CaseOpenDate As Date
            Get
                Return MyBase.CaseOpenDate
            End Get
            Set(ByVal value As Date)
                If value = MyBase.CaseOpenDate Then Exit Property
                MyBase.CaseOpenDate = value
                RaiseEvent CaseOpenDateChanged(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

End Namespace
