' Shows a marriage record as three question-and-answer grids (general, groom, bride), plus a
' marriage history panel for each party. The constructor hands the marriage object to the base
' class and calls SetupDisplay. SetupDisplay finds the parent case, may swap the groom and bride
' tab controls, and builds each grid and history control by reading its read-only property. Groom
' data comes from the case's first defendant and bride data from its first plaintiff. Saving
' finishes edits and saves the groom and bride source objects, and Refresh rebinds everything from
' the current case.
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class ucMarriage
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region " Private Declarations "

    ''' <summary>
    ''' Declared WithEvents so StartEdit can handle the SetupEditor event of all three grids.
    ''' </summary>
    Private WithEvents _generalGrid As PTGQAGrid = Nothing
    Private WithEvents _groomGrid As PTGQAGrid = Nothing
    Private WithEvents _brideGrid As PTGQAGrid = Nothing
    ''' <summary>
    ''' Filled by SetupDisplay from the marriage's parent case, or set through CaseObject; the
    ''' groom, bride and history controls bind to it only when they are first built.
    ''' </summary>
    Private _case As cCase = Nothing
    Private _groomHist As ucMarriageHistory = Nothing
    Private _brideHist As ucMarriageHistory = Nothing

    ''' <summary>
    ''' This list is kept to free the memory in the party objects.
    ''' </summary>
    Private PartyList As New List(Of cParty)

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' SetupDisplay needs InitializeComponent to run first, because it uses the designer's tab
    ''' controls, group boxes and panels.
    ''' </summary>
    Public Sub New(ByVal caseMarriage As cCaseMarriage)
        MyBase.New(caseMarriage)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Me.SetupDisplay()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            _case = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private ReadOnly Property CaseMarriage() As cCaseMarriage
        Get
            ' TryCast yields Nothing when ClassObject is missing or is not a cCaseMarriage, so
            ' callers check for Nothing rather than catch a cast error.
            Return TryCast(Me.ClassObject, cCaseMarriage)
        End Get
    End Property

    Private ReadOnly Property GeneralGrid() As PTGQAGrid
        Get
            ' The grid is created on first read and then reused; later reads skip setup and return
            ' the same instance.
            If _generalGrid Is Nothing Then
                _generalGrid = New PTGQAGrid()
                _generalGrid.TemplateKey = "MarriageGeneral"
                _generalGrid.ShowFixedRow = False
                If Me.ClassObject IsNot Nothing Then
                    _generalGrid.SourceObjects.Add(Me.ClassObject.ToBaseItem)
                End If

                _generalGrid.Dock = DockStyle.Fill
                Me.pnlGeneral.Controls.Add(_generalGrid)
            End If

            Return _generalGrid
        End Get
    End Property

    Private ReadOnly Property GroomGrid() As PTGQAGrid
        Get
            If _groomGrid Is Nothing Then
                _groomGrid = New PTGQAGrid()
                _groomGrid.TemplateKey = "MarriageParty"
                _groomGrid.ShowFixedRow = False
                _groomGrid.AutoResize = False

                ' The groom grid gets two sources: the case-party item and the party itself.
                ' Sources are attached only if the case was known when the grid was first built.
                If Me.CaseObject IsNot Nothing AndAlso Me.CaseObject.FirstDefendantCaseParty IsNot Nothing Then
                    _groomGrid.SourceObjects.Add(Me.CaseObject.FirstDefendantCaseParty.ToBaseItem)
                    _groomGrid.SourceObjects.Add(Me.CaseObject.FirstDefendant.Party)
                End If

                _groomGrid.Dock = DockStyle.Fill
                Me.pnlGroom.Controls.Add(_groomGrid)
            End If

            Return _groomGrid
        End Get
    End Property

    Private ReadOnly Property BrideGrid() As PTGQAGrid
        Get
            If _brideGrid Is Nothing Then
                _brideGrid = New PTGQAGrid()
                _brideGrid.TemplateKey = "MarriageParty"
                _brideGrid.ShowFixedRow = False
                _brideGrid.AutoResize = False

                ' The bride grid mirrors the groom grid but takes its sources from the first
                ' plaintiff.
                If Me.CaseObject IsNot Nothing AndAlso Me.CaseObject.FirstPlaintiffCaseParty IsNot Nothing Then
                    _brideGrid.SourceObjects.Add(Me.CaseObject.FirstPlaintiffCaseParty.ToBaseItem)
                    _brideGrid.SourceObjects.Add(Me.CaseObject.FirstPlaintiff.Party)
                End If

                _brideGrid.Dock = DockStyle.Fill
                Me.pnlBride.Controls.Add(_brideGrid)
            End If

            Return _brideGrid
        End Get
    End Property

    Private ReadOnly Property GroomHistoryControl() As ucMarriageHistory
        Get
            ' Returns Nothing until every link down to PartyMarriages exists. After the first
            ' successful build it returns the cached control even if the case later changes.
            If _groomHist Is Nothing _
                    AndAlso Me.CaseObject IsNot Nothing _
                    AndAlso Me.CaseObject.FirstDefendantCaseParty IsNot Nothing _
                    AndAlso Me.CaseObject.FirstDefendantCaseParty.Party IsNot Nothing _
                    AndAlso Me.CaseObject.FirstDefendantCaseParty.Party.PartyMarriages IsNot Nothing Then

                Me._groomHist = New ucMarriageHistory(CaseObject.FirstDefendantCaseParty.Party.PartyMarriages)
                Me._groomHist.Dock = DockStyle.Fill

                ' The control is still cached when the panel or its Controls collection is
                ' missing; it is just not shown.
                If Not Me.pnlGroomHistory Is Nothing AndAlso Not Me.pnlGroomHistory.Controls Is Nothing Then
                    Me.pnlGroomHistory.Controls.Add(Me._groomHist)
                End If

            End If

            Return Me._groomHist
        End Get
    End Property

    Private ReadOnly Property BrideHistoryControl() As ucMarriageHistory
        Get
            ' Unlike the groom check, this does not test PartyMarriages, so the control may be
            ' built with a Nothing collection.
            If Me._brideHist Is Nothing _
                    AndAlso Me.CaseObject IsNot Nothing _
                    AndAlso Me.CaseObject.FirstPlaintiffCaseParty IsNot Nothing _
                    AndAlso Me.CaseObject.FirstPlaintiffCaseParty.Party IsNot Nothing Then
                Me._brideHist = New ucMarriageHistory(Me.CaseObject.FirstPlaintiffCaseParty.Party.PartyMarriages)
                Me._brideHist.Dock = DockStyle.Fill
                Me.pnlBrideHistory.Controls.Add(Me._brideHist)
            End If

            Return Me._brideHist
        End Get
    End Property

    Private Sub SetupDisplay()
        Dim licenseCanBePer As Boolean

        ' One rights check decides both whether the history tabs are visible and, below, whether
        ' the history controls are built at all.
        licenseCanBePer = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("CompleteMarriageHistory")
        Me.utcGroom.Tabs("history").Visible = licenseCanBePer
        Me.utcBride.Tabs("history").Visible = licenseCanBePer

        ' CaseObject must be set before the grid properties are read below, otherwise the party
        ' grids are built with no sources.
        If Me.CaseMarriage IsNot Nothing Then
            If CaseMarriage.ParentCaseMarriages IsNot Nothing AndAlso CaseMarriage.ParentCaseMarriages.ParentCase IsNot Nothing Then
                Me.CaseObject = CaseMarriage.ParentCaseMarriages.ParentCase
            End If
        End If

        ' Swaps which group box holds the groom and bride tab controls. Each control is removed
        ' from its old parent before being added to the other.
        If CourtGlobal.Globals.Settings.SwitchMarriageApplicantSections Then
            Me.ugbParty.Controls.Remove(Me.utcGroom)
            Me.UltraGroupBox1.Controls.Remove(Me.utcBride)

            Me.ugbParty.Controls.Add(Me.utcBride)
            Me.UltraGroupBox1.Controls.Add(Me.utcGroom)
        End If

        ' Reading each property forces the grid to be built and placed in its panel; BringToFront
        ' keeps it above other panel contents.
        Me.GeneralGrid.BringToFront()
        Me.GroomGrid.BringToFront()
        Me.BrideGrid.BringToFront()

        ' Short-circuiting means the history controls are only built when the user has the right.
        ' The bride control is only built if the groom control was built.
        If licenseCanBePer AndAlso Me.GroomHistoryControl IsNot Nothing _
                AndAlso Me.BrideHistoryControl IsNot Nothing Then
            Me.GroomHistoryControl.BringToFront()
            Me.BrideHistoryControl.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Grids must finish editing first so pending cell values reach their source objects before
    ''' Save runs. General grid sources are left to the base save.
    ''' </summary>
    Protected Overrides Function SaveControl() As Integer

        Me.GroomGrid.FinishEditing()
        Me.BrideGrid.FinishEditing()
        Me.GeneralGrid.FinishEditing()

        ' Save only the source objects (and the source objects that they may contain)
        ' Do not save the CaseObject (which is stored elsewhere) causing corruption of data
        For Each obj As IPTGBaseClassItem In Me.GroomGrid.SourceObjects
            obj.Save()
        Next
        For Each obj As IPTGBaseClassItem In Me.BrideGrid.SourceObjects
            obj.Save()
        Next

        Return MyBase.SaveControl()
    End Function

    ''' <summary>
    ''' Reading the properties here creates any missing grid, which is why the backing fields can be
    ''' used directly further down.
    ''' </summary>
    Private Sub RefreshCaseObject()

        Me.BrideGrid.SourceObjects.Clear()
        Me.GroomGrid.SourceObjects.Clear()
        Me.GeneralGrid.SourceObjects.Clear()

        ' History controls are detached before rebinding, so a party missing from the new case
        ' leaves its history empty rather than stale.
        If _groomHist IsNot Nothing Then _groomHist.PartyMarriages = Nothing
        If Me._brideHist IsNot Nothing Then Me._brideHist.PartyMarriages = Nothing

        If Me.CaseObject IsNot Nothing Then
            If Me.ClassObject IsNot Nothing Then
                _generalGrid.SourceObjects.Add(Me.ClassObject.ToBaseItem)
                _generalGrid.RebuildQA(False)
            End If

            ' RebuildQA(False) runs only after both sources are attached, so the grid is rebuilt
            ' once per party.
            If Me.CaseObject.FirstPlaintiffCaseParty IsNot Nothing Then
                _brideGrid.SourceObjects.Add(Me.CaseObject.FirstPlaintiffCaseParty.ToBaseItem)
                _brideGrid.SourceObjects.Add(Me.CaseObject.FirstPlaintiff.Party)
                _brideGrid.RebuildQA(False)
                If Me._brideHist IsNot Nothing Then Me._brideHist.PartyMarriages = Me.CaseObject.FirstPlaintiffCaseParty.Party.PartyMarriages
            End If
            If Me.CaseObject.FirstDefendantCaseParty IsNot Nothing Then
                _groomGrid.SourceObjects.Add(Me.CaseObject.FirstDefendantCaseParty.ToBaseItem)
                _groomGrid.SourceObjects.Add(Me.CaseObject.FirstDefendant.Party)
                _groomGrid.RebuildQA(False)
                If _groomHist IsNot Nothing Then _groomHist.PartyMarriages = Me.CaseObject.FirstDefendantCaseParty.Party.PartyMarriages
            End If
        End If

    End Sub

    ''' <summary>
    ''' Upper case all QA grid text entries.  We don't have uppercase info for each field
    ''' frefore we will do it to all fields
    ''' </summary>
    Private Sub StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles _brideGrid.SetupEditor, _groomGrid.SetupEditor, _generalGrid.SetupEditor

        ' Column 0 and date editors are skipped. Only other editors that are a TextBox are
        ' changed.
        If CourtGlobal.Globals.Settings.UpperCaseMarriageLicenseFields Then
            ' All three grids share this handler, so the sender says which grid is editing.
            Dim gr As PTGQAGrid = TryCast(sender, PTGQAGrid)
            If gr IsNot Nothing Then
                ' Example: with the setting on, a text cell in column 2 gets upper-case input;
                ' column 0 and date boxes are left as they are.
                If gr.Col > 0 AndAlso TypeOf (gr.Editor) IsNot DradaNo.FENRIZADateBox Then
                    If TypeOf gr.Editor Is TextBox Then CType(gr.Editor, TextBox).CharacterCasing = CharacterCasing.Upper
                End If
            End If
        End If
    End Sub

#End Region

#Region " House Keeping "

    ''' <summary>
    ''' Disposes every party in PartyList, then drops the list. Because the list is set to Nothing,
    ''' a second call does nothing.
    ''' </summary>
    Private Sub DisposeMyStuff()
        'Was encountered an index out of range on exit.
        If Me.PartyList IsNot Nothing Then
            For Each obj As FENRIZA.Court.Business.cParty In Me.PartyList
                obj.Dispose()
            Next

            Me.PartyList.Clear()
            Me.PartyList = Nothing
        End If
    End Sub

    ''' <summary>
    ''' When the classobject changes, so does the case marriage object
    ''' </summary>
    Public Overrides Sub Refresh()
        ' The grids and history controls are rebound before the base refresh, so the base works
        ' with the current case data.
        Me.RefreshCaseObject()
        MyBase.Refresh()
    End Sub

#End Region

End Class
