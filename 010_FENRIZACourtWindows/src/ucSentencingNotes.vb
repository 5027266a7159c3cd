' Shows sentencing for one case charge by hosting an ISentencing editor chosen by the case's
' sentencing format. Assigning CaseCharge drives everything: it records the charge, refreshes the
' first defendant's party names and the court type, works out the format, then reuses, retargets
' or swaps the current editor. GetSentencingControl keeps one editor per format string in
' _ucSentencingCollection, so returning to a format hands back the earlier instance.
' ClearSentencing detaches the charge from a cached editor before another editor takes over.
Imports FENRIZA.Court.Windows.ControlService
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucSentencingNotes
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IChargeDetails
#Region "Class Level Variables"
    ''' <summary>
    ''' Party names of the case's first defendant. Nothing when there is no first defendant or it
    ''' has no party. Filled at construction and again on each CaseCharge assignment.
    ''' </summary>
    Private WithEvents _PartyNames As cPartyNames = Nothing
    Private _CaseCharges As cCaseCharges = Nothing
    Private WithEvents _selectedCharge As cCaseCharge = Nothing
    ''' <summary>
    ''' Held False while CaseCharge is being assigned and set back to True once the editor is in
    ''' place.
    ''' </summary>
    Private _enableSelectedIndexChanged As Boolean? = False
    Private _courtType As cCourtType = Nothing
    ''' <summary>
    ''' Editor currently in use. Its SentencingFormat is compared on each assignment to choose
    ''' between retargeting it and swapping it out.
    ''' </summary>
    Private _sentencing As ISentencing = Nothing

    ''' <summary>
    ''' Backing fields for the shadowed Dock and Name. Values set through IChargeDetails land only
    ''' here, not on the base control's own Dock or Name.
    ''' </summary>
    Private _Dock1 As System.Windows.Forms.DockStyle
    Private _Name1 As String

    ''' <summary>
    ''' Editors keyed by the exact format string. The default comparer is case-sensitive.
    ''' </summary>
    Private _ucSentencingCollection As New Dictionary(Of String, ISentencing)
#End Region
#Region "Constructor"
    ''' <summary>
    ''' pcCaseCharge, its ParentCaseCharges and that collection's ParentCase are dereferenced
    ''' directly, so none of them may be Nothing here.
    ''' </summary>
    Public Sub New(ByRef pcCaseCharge As cCaseCharge)
        MyBase.New(pcCaseCharge.ToBaseItem())
        InitializeComponent()

        If pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant IsNot Nothing AndAlso pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party IsNot Nothing Then _PartyNames = pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party.PartyNames
        _CaseCharges = pcCaseCharge.ParentCaseCharges
    End Sub
#End Region
#Region "Properties"
    Public Property CaseCharge() As cCaseCharge Implements IChargeDetails.CaseCharge
        Get
            ' Reads the base ClassObject, which the setter keeps equal to _selectedCharge.
            Return ClassObject
        End Get
        Set(ByVal value As cCaseCharge)
            ' Only a different instance replaces ClassObject. The rest of the setter still runs
            ' for the same charge, so reassigning it refreshes names, court type and editor.
            If _selectedCharge IsNot value Then
                ClassObject = value
                _selectedCharge = value
            End If

            ' SuppressDirty stays True for the whole rebinding and is reset to False near the end.
            If _selectedCharge IsNot Nothing Then _selectedCharge.SuppressDirty = True
            _enableSelectedIndexChanged = False

            Dim lcCase As cCase = Nothing
            If _selectedCharge IsNot Nothing AndAlso _selectedCharge.ParentCaseCharges IsNot Nothing Then
                lcCase = _selectedCharge.ParentCaseCharges.ParentCase
            End If
            If lcCase IsNot Nothing AndAlso _selectedCharge.ParentCaseCharges.ParentCase.FirstDefendant IsNot Nothing AndAlso _selectedCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party IsNot Nothing Then
                _PartyNames = lcCase.FirstDefendant.Party.PartyNames
            Else
                _PartyNames = Nothing
            End If
            If lcCase IsNot Nothing Then
                _courtType = lcCase.CourtType
            Else
                _courtType = Nothing
            End If

            ' With a court type, the format is the presentation's SentencingFormat, or "Criminal"
            ' when there is no presentation. With no court type, "Criminal" is used only if no
            ' editor exists yet; otherwise the format stays empty.
            Dim lcSentencingFormat As String = String.Empty
            If _courtType IsNot Nothing Then
                If lcCase.CourtTypePresentation IsNot Nothing Then
                    lcSentencingFormat = lcCase.CourtTypePresentation.SentencingFormat
                Else
                    lcSentencingFormat = "Criminal"
                End If
            Else
                If _sentencing Is Nothing Then lcSentencingFormat = "Criminal"
            End If
            ' Dock and BackColor are set only when an editor is first obtained or swapped in.
            If _sentencing Is Nothing Then
                _sentencing = GetSentencingControl(lcSentencingFormat, value)
                _sentencing.Dock = DockStyle.Fill
                _sentencing.BackColor = Color.Transparent
            ElseIf String.Compare(_sentencing.SentencingFormat, lcSentencingFormat, True) = 0 Then
                _sentencing.CaseCharge = value
            Else
                ' The old editor loses its charge but stays cached under its format for later
                ' reuse.
                ClearSentencing(_sentencing)
                _sentencing = GetSentencingControl(lcSentencingFormat, value)
                _sentencing.Dock = DockStyle.Fill
                _sentencing.BackColor = Color.Transparent
            End If
            lcCase = Nothing
            If _selectedCharge IsNot Nothing Then _selectedCharge.SuppressDirty = False
            _enableSelectedIndexChanged = True

        End Set
    End Property

    Public Shadows Property Dock() As System.Windows.Forms.DockStyle Implements IChargeDetails.Dock
        Get
            Return _Dock1
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            _Dock1 = value
        End Set
    End Property

    Public Shadows Property Name() As String Implements IChargeDetails.Name
        Get
            Return _Name1
        End Get
        Set(ByVal value As String)
            _Name1 = value
        End Set
    End Property

    Public Shadows Sub Refresh() Implements IChargeDetails.Refresh

    End Sub

    Public Sub RepopulatePartyNameDropdowns() Implements IChargeDetails.RepopulatePartyNameDropdowns

    End Sub

    Public Sub ResumeLayoutCall() Implements IChargeDetails.ResumeLayoutCall

    End Sub

    Public Sub ResumeLayoutCall(ByVal performLayout As Boolean) Implements IChargeDetails.ResumeLayoutCall

    End Sub

    Public Sub SelectATab(ByVal tab As Integer) Implements IChargeDetails.SelectATab

    End Sub

    Public Sub SelectATab(ByVal tab As String) Implements IChargeDetails.SelectATab

    End Sub

    Public Sub SentencingCleared(ByVal caseCharge As cCaseCharge) Implements IChargeDetails.SentencingCleared

    End Sub

    Public Sub SetFocusToTabControl() Implements IChargeDetails.SetFocusToTabControl

    End Sub

    Public Sub SetSelectedTab(ByVal tab As Integer) Implements IChargeDetails.SetSelectedTab

    End Sub

    Public Sub ShowCourtTab() Implements IChargeDetails.ShowCourtTab

    End Sub

    Public Sub SuspendLayoutCall() Implements IChargeDetails.SuspendLayoutCall

    End Sub

    Public Event TabChanged As IChargeDetails.TabChangedEventHandler Implements IChargeDetails.TabChanged
    Public Function GetSentencingControl(ByVal pFormat As String, ByVal pCaseCharge As cCaseCharge) As ISentencing
        ' A cached editor is given pCaseCharge and returned; the DL suspension setting only
        ' reaches an editor when it is first built.
        If _ucSentencingCollection.ContainsKey(pFormat) Then
            ' Example: asking for "Criminal" twice returns the same instance; the second call only
            ' swaps in the new charge.
            _ucSentencingCollection(pFormat).CaseCharge = pCaseCharge
            Return _ucSentencingCollection(pFormat)
        End If
        Dim usc As ISentencing = Nothing
        ' The returned editor is used without a check, so ControlService must return an instance
        ' for every format passed in.
        usc = ControlService.GetSentencingControl(pFormat, pCaseCharge)
        ' The configured flag is used only when every link from charge to SentencingPresentation
        ' is present. Any missing link hides the dates.
        If pCaseCharge IsNot Nothing AndAlso pCaseCharge.ParentCase IsNot Nothing AndAlso pCaseCharge.ParentCase.CourtType IsNot Nothing AndAlso pCaseCharge.ParentCase.CourtType.Presentation(pCaseCharge.ParentCase) IsNot Nothing AndAlso pCaseCharge.ParentCase.CourtType.Presentation(pCaseCharge.ParentCase).SentencingPresentation IsNot Nothing Then
            usc.ShowDLSuspensiondates(pCaseCharge.ParentCase.CourtType.Presentation(pCaseCharge.ParentCase).SentencingPresentation.ShowDLSuspensionDateFields)
        Else
            usc.ShowDLSuspensiondates(False)
        End If
        ' Reached only when the key is absent, so Add never meets a duplicate.
        _ucSentencingCollection.Add(pFormat, usc)

        Return usc

    End Function
    Public Sub ClearSentencing(ByVal pucSentencing As ISentencing)
        ' Looks the editor up by its format rather than by instance. A format not in the cache is
        ' ignored and its charge is left unchanged.
        If _ucSentencingCollection.ContainsKey(pucSentencing.SentencingFormat) Then
            _ucSentencingCollection(pucSentencing.SentencingFormat).CaseCharge = Nothing
        End If
    End Sub
#End Region
End Class
