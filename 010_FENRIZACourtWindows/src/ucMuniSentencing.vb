' Displays the sentencing details of one case charge in two template-driven controls, qa1 and qa2.
' The constructor stores the charge, and the Load event, Refresh and setting CaseChargeSentence
' all call LoadGrid. LoadGrid chooses a template for each control by a chain of key fallbacks and
' binds the charge and the sentence to it as source objects. Most of the other ISentencing members
' return fixed values or ignore their input.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucMuniSentencing
    Implements ISentencing

    ''' <summary>
    ''' Prefix for every template key built in LoadGrid, which appends the court type code,
    ''' "Default" or "2" to it.
    ''' </summary>
    Private _baseTemplateType As String = "InitialCaseCharge"
    Private _caseCharge As cCaseCharge = Nothing
    Private _caseChargeSentence As cCaseChargeSentence = Nothing

    Shadows Property BackColor As Color Implements ISentencing.BackColor
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    Property CaseCharge As cCaseCharge Implements ISentencing.CaseCharge
        Get
            Return _caseCharge
        End Get
        Set(ByVal value As cCaseCharge)
            _caseCharge = value
        End Set
    End Property

    Property HideCourtCostAndFees As Boolean Implements ISentencing.HideCourtCostAndFees
        Get
            ' Always reports False, and the setter discards the value it is given.
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Property CaseChargeSentence As cCaseChargeSentence Implements ISentencing.CaseChargeSentence
        Get
            Return Me._caseChargeSentence
        End Get
        Set(value As cCaseChargeSentence)
            Me._caseChargeSentence = value
            ' Setting the sentence rebuilds both controls at once, so no separate refresh call is
            ' needed.
            LoadGrid(Me._caseChargeSentence)
        End Set
    End Property

    Shadows Property Dock As System.Windows.Forms.DockStyle Implements ISentencing.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    ReadOnly Property SentencingFormat As String Implements ISentencing.SentencingFormat
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The sentence stays Nothing until it is set, so the first load shows the charge's current
    ''' sentencing.
    ''' </summary>
    Sub New(ByVal pcCaseCharge As cCaseCharge)
        _caseCharge = pcCaseCharge

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ucMuniSentencing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadGrid(Me._caseChargeSentence)
    End Sub

    ''' <remarks>Template being used, baseTemplateType_CourtTypeCode</remarks>
    Private Sub LoadGrid(Optional ByVal pSentence As cCaseChargeSentence = Nothing)
        If Not _caseCharge Is Nothing AndAlso
           Not _caseCharge.ParentCase Is Nothing Then
            Dim suffix As String = String.Empty
            ' With no sentence passed, the charge's current sentencing is shown. An explicit
            ' sentence adds the "_view" suffix, which only the second template lookup uses.
            If pSentence Is Nothing Then
                pSentence = _caseCharge.CurrentSentencing
            Else
                suffix = "_view"
            End If
            ' For a court type code of ABC, the keys tried in turn are "InitialCaseChargeABC",
            ' "InitialCaseChargeDefault" and then "InitialCaseCharge".
            Dim _template As cTemplate = CourtGlobal.Globals.Templates.GetByTemplateKey($"{Me._baseTemplateType}{ _caseCharge.ParentCase.CourtTypeCode}")
            If _template Is Nothing Then _template = CourtGlobal.Globals.Templates.GetByTemplateKey($"{Me._baseTemplateType}Default")
            If _template Is Nothing Then _template = CourtGlobal.Globals.Templates.GetByTemplateKey(Me._baseTemplateType)
            ' If no first template is found, both controls are hidden and the second lookup is
            ' skipped.
            If _template Is Nothing Then
                Me.qa1.Visible = False
                Me.qa2.Visible = False
                MessageBox.Show("There are no Templates setup to handle this Charge Sentencing.")
                Exit Sub
            End If

            qa1.TemplateKey = _template.TemplateKey
            ' Clearing the sources first keeps repeated reloads from piling up objects. The charge
            ' is added before the sentence.
            qa1.SourceObjects.Clear()
            qa1.SourceObjects.Add(_caseCharge)
            qa1.SourceObjects.Add(pSentence)

            If _caseCharge IsNot Nothing AndAlso _caseCharge.ParentCase IsNot Nothing Then
                qa1.ReadOnly = Me._caseCharge.ParentCase.IsReadOnly()
            End If

            qa1.RebuildQA(False)

            _template = Nothing
            ' The second control uses the same fallback chain with "2" inserted, for example
            ' "InitialCaseCharge2ABC". If none of those keys exists, it is hidden without a
            ' message.
            _template = CourtGlobal.Globals.Templates.GetByTemplateKey($"{Me._baseTemplateType}2{_caseCharge.ParentCase.CourtTypeCode}")
            If _template Is Nothing Then _template = CourtGlobal.Globals.Templates.GetByTemplateKey($"{Me._baseTemplateType}2Default")
            If _template Is Nothing Then _template = CourtGlobal.Globals.Templates.GetByTemplateKey($"{Me._baseTemplateType}2")
            If _template Is Nothing Then
                Me.qa2.Visible = False
                Exit Sub
            Else
                ' The "_view" variant, such as "InitialCaseCharge2Default_view", is used only when
                ' a sentence was passed explicitly and that key exists. Otherwise the base
                ' template is kept.
                If suffix.Length > 0 AndAlso
                   Not CourtGlobal.Globals.Templates.GetByTemplateKey($"{_template.TemplateKey}{suffix}") Is Nothing Then
                    _template = CourtGlobal.Globals.Templates.GetByTemplateKey($"{_template.TemplateKey}{suffix}")
                End If
            End If

            qa2.TemplateKey = _template.TemplateKey
            qa2.SourceObjects.Clear()
            qa2.SourceObjects.Add(_caseCharge)
            qa2.SourceObjects.Add(pSentence)

            If _caseCharge IsNot Nothing AndAlso _caseCharge.ParentCase IsNot Nothing Then
                qa2.ReadOnly = Me._caseCharge.ParentCase.IsReadOnly()
            End If

            qa2.RebuildQA(False)
        End If
    End Sub

    Overrides Sub Refresh()
        MyBase.Refresh()
        ' Reloads with the stored sentence, so any sentence that was set explicitly keeps its view
        ' template.
        LoadGrid(_caseChargeSentence)
    End Sub

    Public Function SaveCaseChargeProvisions(caseCharge As cCaseCharge) As Boolean Implements ISentencing.SaveCaseChargeProvisions
        ' Saves nothing and always reports False.
        Return False
    End Function

    Public Sub SentencingCleared(caseCharge As cCaseCharge) Implements ISentencing.SentencingCleared

    End Sub

    Public Sub SetReadOnlyForProvisions(isReadOnly As Boolean) Implements ISentencing.SetReadOnlyForProvisions

    End Sub

    ''' <summary>
    ''' Not part of ISentencing, and always returns Nothing.
    ''' </summary>
    Public ReadOnly Property DLSusepnsionDates As DLSuspensionDatesHelper
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The show flag is ignored.
    ''' </summary>
    Public Sub ShowDLSuspensiondates(show As Boolean) Implements ISentencing.ShowDLSuspensiondates

    End Sub


End Class
