' Shows a question-and-answer grid for a new case, driven by a template chosen from the court
' type. On load, the template is found and LoadQAGrid fills the grid's source objects. These are
' the case; for general2 or general3 templates, the first plaintiff or defendant with party, name,
' address and phone; and the first marriage record. Missing party addresses, case-party addresses
' and, for marriage court types, a marriage record are created and saved before being added. Each
' edited answer is saved at once, and replacing the case saves the grid before reloading it.
Imports FENRIZA.DradaNo

<System.ComponentModel.ToolboxItem(False)> Partial Public Class ucNewCaseQAGrid
    Inherits FENRIZABaseSingleUC

    Public Sub New(ByRef NewCase As Business.cCase)
        MyBase.New(NewCase)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByRef NewCase As Business.cCase, ByVal newBaseTemplate As String)
        MyBase.New(NewCase)
        'This call is required by the Windows Form Designer.
        _baseTemplateType = newBaseTemplate
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property NewCase() As Business.cCase
        Get
            Return Me.ClassObject
        End Get
        Set(ByVal value As Business.cCase)
            ' Save runs before ClassObject changes, so pending answers are written against the
            ' case being replaced.
            Me.qaNewCase.Save()
            Me.ClassObject = value
            Me.LoadQAGrid()
        End Set
    End Property

    Private _Case As Business.cCase = Nothing
    Private _baseTemplateType As String = "CourtType"
    Private _loading As Boolean = False

    Private Sub ucNewCaseQAGrid_Load( _
                ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key is the prefix plus the court type code, so a code of "XY" is looked up as
        ' "CourtTypeXY" and then as "CourtTypeDefault".
        Dim ltemplate As Business.cTemplate = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & Me.NewCase.CourtTypeCode)
        If ltemplate Is Nothing Then
            'Default case type questions
            ltemplate = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & "Default")
            If ltemplate Is Nothing Then
                MessageBox.Show("There are no Templates setup to handle this type of case.")
                ' Without a template the grid is never loaded.
                Exit Sub
            End If
        End If
        Me.qaNewCase.TemplateKey = ltemplate.TemplateKey
        Me.LoadQAGrid()
    End Sub

    Private Sub StartEdit( _
                ByVal sender As Object, _
                ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
            Handles qaNewCase.SetupEditor
        If CourtGlobal.Globals.Settings.UpperCaseMarriageLicenseFields Then
            Dim lgrid As CourtControls.PTGQAGrid = TryCast(sender, CourtControls.PTGQAGrid)
            If Not lgrid Is Nothing Then
                ' Column 0 is skipped and date-box editors keep their casing; any other editor is
                ' cast to TextBox and forced to upper case.
                If lgrid.Col > 0 Then
                    If Not TypeOf lgrid.Editor Is DradaNo.FENRIZADateBox Then
                        CType(lgrid.Editor, System.Windows.Forms.TextBox).CharacterCasing = CharacterCasing.Upper
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub LoadQAGrid()
        ' A call made while a load is already running returns without doing anything.
        If Not _loading Then
            _loading = True
            Me.qaNewCase.SourceObjects.Clear()
            Me.qaNewCase.SourceObjects.Add(Me.NewCase)
            Dim lparty As Business.cParty = Nothing
            Dim lCaseParty As Business.cCaseParty = Nothing
            ' The comparison ignores case; any prefix other than general2 or general3 adds no
            ' party objects.
            If _baseTemplateType.ToLower = "general2" Then
                If Me.NewCase.FirstPlaintiff IsNot Nothing Then
                    If Me.NewCase.FirstPlaintiff.Party IsNot Nothing Then
                        lparty = Me.NewCase.FirstPlaintiff.Party
                        lCaseParty = Me.NewCase.FirstPlaintiff
                    End If
                End If
            End If
            If _baseTemplateType.ToLower = "general3" Then
                If Me.NewCase.FirstDefendant IsNot Nothing Then
                    If Me.NewCase.FirstDefendant.Party IsNot Nothing Then
                        lparty = Me.NewCase.FirstDefendant.Party
                        lCaseParty = Me.NewCase.FirstDefendant
                    End If
                End If
            End If
            If lparty IsNot Nothing AndAlso lCaseParty IsNot Nothing Then
                Me.qaNewCase.SourceObjects.Add(lparty)
                Me.qaNewCase.SourceObjects.Add(lparty.PrimaryPartyName)
                Me.qaNewCase.SourceObjects.Add(lCaseParty)
                ' A party with no addresses gets an empty one saved, so Items(0) below exists
                ' whenever a case-party address must be linked.
                If lparty.PartyAddresses.Count = 0 Then
                    CType(lparty.PartyAddresses.CreateNew(), Business.cPartyAddress).Save()
                End If
                If lCaseParty.CasePartyAddresses.Count = 0 Then
                    Dim lAddress As Business.cPartyAddress = lparty.PartyAddresses.Items(0)
                    ' The new case-party address points at the party's first address and is saved
                    ' immediately.
                    With CType(lCaseParty.CasePartyAddresses.CreateNew(), Business.cCasePartyAddress)
                        .PartyAddressID = lAddress.PartyAddressID
                        .Save()
                    End With
                End If
                Me.qaNewCase.SourceObjects.Add(lparty.CurrentAddress)
                Me.qaNewCase.SourceObjects.Add(lparty.PrimaryPhone)
            End If

            If Me.NewCase.CourtTypePresentation.Marriage Then
                If Me.NewCase.CaseMarriages.Count = 0 Then
                    Me.NewCase.CaseMarriages.CreateNew()
                    Me.NewCase.CaseMarriages.Items(0).Save()
                End If
            End If
            ' This check does not depend on court type, so any existing first marriage record is
            ' added even for non-marriage cases.
            If Me.NewCase.CaseMarriages.Count > 0 Then
                Me.qaNewCase.SourceObjects.Add(Me.NewCase.CaseMarriages.Items(0))
            End If
            Me.qaNewCase.ReadOnly = Me.NewCase.IsReadOnly
            Me.qaNewCase.RebuildQA(False)
            Me.qaNewCase.Rows(0).Visible = False
            _loading = False
        End If
    End Sub


    ''' <summary>
    ''' Each answer is saved as soon as it is edited. Rows without item info, or whose object is not
    ''' a FENRIZABaseClassItem, are not saved here.
    ''' </summary>
    Private Sub qaNewCase_AfterEdit( _
                ByVal sender As Object, _
                ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
            Handles qaNewCase.AfterEdit
        If Not Me.qaNewCase.Rows(e.Row).UserData Is Nothing Then
            If TypeOf (Me.qaNewCase.Rows(e.Row).UserData) Is CourtControls.PTGQAGrid.QAGridItemInfo AndAlso _
                    Not CType(Me.qaNewCase.Rows(e.Row).UserData, CourtControls.PTGQAGrid.QAGridItemInfo).ClassObject Is Nothing Then
                If TypeOf (CType(Me.qaNewCase.Rows(e.Row).UserData, CourtControls.PTGQAGrid.QAGridItemInfo).ClassObject) Is SharedRemoting.FENRIZABaseClassItem Then
                    CType(CType(Me.qaNewCase.Rows(e.Row).UserData, CourtControls.PTGQAGrid.QAGridItemInfo).ClassObject, SharedRemoting.FENRIZABaseClassItem).Save()
                End If
            End If
        End If
    End Sub

End Class
