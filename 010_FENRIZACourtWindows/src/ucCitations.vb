' A user control that shows one citation editor in a scrolling panel, plus an event-argument type
' for a deleted citation. On load it builds a ucCitation for the selected citation and stores it
' in slot 0 of an array. It also subscribes to that editor's template-change event and displays it
' through LoadCitation. LoadCitation saves whichever editor is active, swaps the panel contents to
' the requested slot, notifies the parent control and moves the grid selection to the first data
' row. While loading or swapping, _bLoading is raised so that template-change callbacks arriving
' then are ignored.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business

Public Class ucCitations
    Inherits FENRIZABaseCollectionUC

    ''' <summary>
    ''' True only while the Load handler or LoadCitation is running; ReloadCitation does nothing
    ''' while it is set.
    ''' </summary>
    Private _bLoading As Boolean = False
    Private aryCitations() As ucCitation
    ''' <summary>
    ''' -1 means no editor has been shown yet, so the first LoadCitation call has nothing to save.
    ''' </summary>
    Private miActiveIndex As Integer = -1
    Private mucParentControl As ucCitationsControl = Nothing
    ''' <summary>
    ''' The editor built on load; ReloadCitation puts it back into the active slot.
    ''' </summary>
    Private WithEvents mcAddCitation As ucCitation = Nothing
    Private _selected As Business.cCitation

    Public Sub New(pcCitations As cCitations, pParentucCitationControl As ucCitationsControl, selected As cCitation)
        MyBase.New(pcCitations)
        InitializeComponent()
        mucParentControl = pParentucCitationControl
        _selected = selected
    End Sub

    Public Event CitationAdded(ByVal sender As Object, ByVal e As CitationAddedEventArgs)
    Public Event CitationDeleted(ByVal sender As Object, ByVal e As CitationDeletedEventArgs)

    Public Property Citations() As cCitations
        Get
            Return CType(ClassObject, cCitations)
        End Get

        Set(value As cCitations)
            ClassObject = value
        End Set
    End Property

    Public ReadOnly Property Loading As Boolean
        Get
            Return _bLoading
        End Get
    End Property

    ''' <summary>
    ''' Drops the references to the parent, the editor and the selected citation when the control is
    ''' disposed.
    ''' </summary>
    Private Sub ucCitations_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        mucParentControl = Nothing
        mcAddCitation = Nothing
        _selected = Nothing
    End Sub

    Private Sub ucCitations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            _bLoading = True
            ReDim aryCitations(0)

            Dim addCitation As ucCitation = New ucCitation(_selected)
            addCitation._ParentControl = Me
            mcAddCitation = addCitation
            ' Removing before adding leaves exactly one subscription, because RemoveHandler on a
            ' handler that is not attached does nothing.
            RemoveHandler mcAddCitation.TemplateIDChanged, AddressOf ReloadCitation
            AddHandler mcAddCitation.TemplateIDChanged, AddressOf ReloadCitation

            aryCitations(0) = addCitation
            addCitation.Index = 0

            pnlCitations.AutoScrollMinSize = New Size(20, 20)
            pnlCitations.AutoScroll = True
            pnlCitations.VerticalScroll.Enabled = True
            pnlCitations.VerticalScroll.Visible = True
            PopulateTemplates()

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' Cleared in Finally so that a failed load does not leave later template changes
            ' ignored.
            _bLoading = False
        End Try

        If aryCitations.Length > 0 Then
            ' LoadCitation raises and clears _bLoading itself and catches its own errors.
            LoadCitation(0)
        End If
    End Sub

    Private Shared Sub PopulateTemplates()
        Try
            Dim CitTable As New DataTable()

            CitTable.Columns.Add("CitationType", GetType(String))
            CitTable.Columns.Add("TemplateID", GetType(Integer))
            CitTable.Columns.Add("cTemplate", GetType(Object))

            For Each oTemplate As cTemplate In CourtGlobal.Globals.Templates
                ' Lower-casing makes the group match regardless of case, so "Citation" and
                ' "CITATION" both qualify.
                If oTemplate.TemplateGroup.ToLower = "citation" Then
                    Dim newrow As DataRow = CitTable.NewRow()
                    newrow("CitationType") = oTemplate.TemplateDescription
                    newrow("TemplateID") = oTemplate.TemplateID
                    newrow("cTemplate") = oTemplate
                    CitTable.Rows.Add(newrow)
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub ReloadCitation()
        ' Skips template changes raised during a load or a swap, when the panel is already being
        ' rebuilt.
        If Not _bLoading Then

            Dim oCit As Business.cCitation = aryCitations(miActiveIndex).Citation
            Dim ucCitation As ucCitation = aryCitations(miActiveIndex)

            RemoveHandler mcAddCitation.TemplateIDChanged, AddressOf ReloadCitation
            AddHandler mcAddCitation.TemplateIDChanged, AddressOf ReloadCitation

            ' Re-seats the tracked editor in the active slot, then reloads it so it is re-added to
            ' the panel.
            aryCitations(miActiveIndex) = mcAddCitation
            LoadCitation(miActiveIndex)
        End If

    End Sub

    Private Sub LoadCitation(ByVal piIndex As Integer)
        Try
            _bLoading = True
            CourtGlobal.FreezePainting(pnlCitations, True)
            pnlCitations.Controls.Clear()
            ' Saves the outgoing editor only when the index is a valid slot. For example, on the
            ' first load the index is -1, so nothing is saved; on a reload of slot 0 the editor in
            ' slot 0 is saved first.
            If miActiveIndex >= 0 AndAlso miActiveIndex <= (aryCitations.Length - 1) Then
                aryCitations(miActiveIndex).Save()
            End If
            miActiveIndex = piIndex
            Dim oCit As Business.cCitation = aryCitations(piIndex).Citation
            pnlCitations.Controls.Add(aryCitations(piIndex))
            aryCitations(piIndex).Dock = DockStyle.Fill
            aryCitations(piIndex).BringToFront()
            If mucParentControl IsNot Nothing Then
                mucParentControl.SelectImages(aryCitations(piIndex))
            End If
            Dim qagCitation As CourtControls.PTGQAGrid = aryCitations(miActiveIndex).qagCitation
            ' Set before the check, so a grid whose rows are all fixed keeps this value.
            ' Otherwise, with one fixed row, selection moves to row 1, the first data row.
            qagCitation.Row = -2
            If qagCitation.Rows.Count > qagCitation.Rows.Fixed Then
                qagCitation.Row = qagCitation.Rows.Fixed
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' Painting is unfrozen in Finally so the panel repaints even after an error.
            CourtGlobal.FreezePainting(Me.pnlCitations, False)
            _bLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the request to the parent control and does nothing when there is no parent.
    ''' </summary>
    Public Sub SetPoints()
        Try
            If mucParentControl IsNot Nothing Then
                mucParentControl.SetPointsInCurrentucCitation()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Sub FocusControl()
        Try
            If mucParentControl IsNot Nothing Then
                mucParentControl.FocusControl()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class

''' <summary>
''' Carries the case docket of a deleted citation to CitationDeleted handlers; it is set only
''' through the constructor.
''' </summary>
Public Class CitationDeletedEventArgs
    Inherits EventArgs
    Private mcCitationCasedocket As cCaseDocket = Nothing

    Public Sub New(pcCitationCaseDocket As cCaseDocket)
        MyBase.New()
        mcCitationCasedocket = pcCitationCaseDocket
    End Sub

    Public ReadOnly Property CitationCaseDocket() As cCaseDocket
        Get
            Return mcCitationCasedocket
        End Get
    End Property

End Class
