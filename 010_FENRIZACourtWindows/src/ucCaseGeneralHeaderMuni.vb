' Shows a case header with the first defendant's photo and up to three question-and-answer grids,
' each chosen by a template looked up from the case's court type. Assigning CaseObject saves the
' previous case, stores the new one in both the base ClassObject and the event-bound _case, then
' calls Refresh to rebuild the photo and grids. AddQAGrid reads _case, so it depends on that field
' being set first. When the bound case's status changes to one starting with "clos", the close
' date is stamped with the database clock.
Imports FENRIZA.Court.Business

''' <summary>
''' VB6 defines external properties on the classes which we need to
''' replicate.  Those properties are stored in variables of the class.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> Partial Public Class ucCaseGeneralHeaderMuni

    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IGeneralHeader
#Region "Constructors"
    Public Sub New(pcCase As cCase)
        MyBase.New(pcCase)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseObject = pcCase
        _CaseOpenDateCache = pcCase.CaseOpenDate

    End Sub

#End Region

#Region "Declarations"
    ''' <summary>
    ''' Declared WithEvents so CaseObject_CaseStatusChanged receives the case's CaseStatusChanged
    ''' event; the CaseObject setter keeps it equal to ClassObject.
    ''' </summary>
    Private WithEvents _case As cCase
    Private _loading As Boolean
    Private mbloading As Boolean '< Setting that indicates we are loading data from existing record
    Private _CaseOpenDateCache As Date = Nothing
    Private _subType As String = String.Empty

#End Region

#Region "Events"

#Region "Case Reopen"
    Public Event CaseReopened As IGeneralHeader.CaseReopenedEventHandler Implements IGeneralHeader.CaseReopened

    Public Event ManageReopens As IGeneralHeader.ManageReopensEventHandler Implements IGeneralHeader.ManageReopens

    Public Event CaseStatusLookupChanged As IGeneralHeader.CaseStatusLookupChangedEventHandler Implements IGeneralHeader.CaseStatusLookupChanged
    Private Event ReopenReasonLookupChanged As IGeneralHeader.ReopenReasnLookupChangedEventHandler Implements IGeneralHeader.ReopenReasnLookupChanged
    Public Event ReopenCloseDateChanged As IGeneralHeader.ReopenCloseDateChangedEventHandler Implements IGeneralHeader.ReopenCloseDateChanged
    Public Event ReopenDateChanged As IGeneralHeader.ReopenDateChangedEventHandler Implements IGeneralHeader.ReopenDateChanged
#End Region

#End Region

#Region "Properties"
    Private Property SubType As String Implements IGeneralHeader.SubType
        Get
            Return _subType
        End Get
        Set(value As String)
            _subType = value
        End Set
    End Property


    Public Property CaseObject() As cCase Implements IGeneralHeader.CaseObject
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cCase)
            Dim ldDateTime As Date
            _loading = True
            ' The outgoing case is saved before it is replaced, so its pending edits are written
            ' before the control moves on.
            If Not ClassObject Is Nothing Then
                ClassObject.Save()
            End If

            ClassObject = value
            _case = value
            ldDateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
            If (Not (_case) Is Nothing) Then
                _CaseOpenDateCache = _case.CaseOpenDate

                _loading = False
                Refresh()
            Else
                ClearData()
            End If
        End Set
    End Property

#End Region

#Region "Methods"
    Public Sub AdjustSentToCollections() Implements IGeneralHeader.AdjustSentToCollections

    End Sub

    Public Overrides Sub Refresh() Implements IGeneralHeader.Refresh
        MyBase.Refresh()
        SuspendLayout()

        ' CaseID is converted to Boolean here, so for a numeric ID a value of zero skips the photo
        ' and grids entirely.
        If (Not CaseObject Is Nothing) AndAlso (CaseObject.CaseID) Then
            If Not (CaseObject.FirstDefendant Is Nothing) AndAlso Not (CaseObject.FirstDefendant.Party Is Nothing) Then

                ' The count check guards the index 0 access on the next line.
                If (CaseObject.FirstDefendant.Party.GetDLPhotos.Count > 0) Then
                    picDefendant.Image = CaseObject.FirstDefendant.Party.GetDLPhotos(0).GetFirstPictureInCollection
                    picDefendant.Visible = True
                Else
                    picDefendant.Image = Nothing
                    picDefendant.Visible = False
                End If
            Else
                picDefendant.Image = Nothing
            End If

            ' Each panel gets its own template family, General1 to General3, in the same order as
            ' the panels.
            AddQAGrid("General1", Me.pnlQACase1)
            AddQAGrid("General2", Me.pnlQACase2)
            AddQAGrid("General3", Me.pnlQACase3)

        End If

        ResumeLayout()

    End Sub


    ''' <summary>
    ''' Resets only the case reference and the cached open date; the photo and grids keep whatever
    ''' they already show.
    ''' </summary>
    Public Sub ClearData()
        _case = Nothing
        _CaseOpenDateCache = Nothing
    End Sub
    Private Sub AddQAGrid(ByVal baseType As String, ByVal panel As Panel)


        Dim ltemp As cTemplate
        Dim qaGrid As ucNewCaseQAGrid
        ' For example, baseType "General1" with court type "X" tries key "General1X" first, then
        ' "General1Default". If neither exists, the panel is left as it is.
        ltemp = CourtGlobal.Globals.Templates.GetByTemplateKey(baseType & _case.CourtTypeCode)
        If (ltemp Is Nothing) Then
            ltemp = CourtGlobal.Globals.Templates.GetByTemplateKey(baseType & "Default")
        End If
        If Not ltemp Is Nothing Then
            ' A grid is built once per panel and its first row is hidden. Later refreshes reuse
            ' Controls(0) and only rebind it to the current case.
            If panel.Controls.Count = 0 Then
                qaGrid = New ucNewCaseQAGrid(_case, baseType)
                qaGrid.Dock = DockStyle.Fill
                qaGrid.qaNewCase.Rows(0).Visible = False
                panel.Controls.Add(qaGrid)
            Else
                qaGrid = panel.Controls(0)
            End If

            qaGrid.NewCase = _case

        End If
    End Sub

    Private Sub CaseObject_CaseStatusChanged(sender As Object, e As EventArgs) Handles _case.CaseStatusChanged
        ' Trimming and lowercasing make " Closed" or "CLOSED" match, and any status beginning
        ' "clos" stamps the close date.
        If CaseObject.CaseStatus.Trim.ToLower.StartsWith("clos") Then
            CaseObject.CaseCloseDate = CourtGlobal.Database.GetCurrentDateTime
        End If
    End Sub

    Private Sub RemoveQAGrid(ByVal panel As Panel)
        RemoveControlsFromContainer(panel)
    End Sub
    Private Sub RemoveControlsFromContainer(ByRef ParentControl As System.Windows.Forms.Control)


        Dim ctlControl As Control = Nothing

        ' Walks backwards so removing a control doesn't shift the indexes still to be visited.
        ' Each control is also disposed to release its window handle.
        For nCtr As Integer = ParentControl.Controls.Count - 1 To 0 Step -1
            ctlControl = ParentControl.Controls.Item(nCtr)
            ParentControl.Controls.Remove(ctlControl)
            ctlControl.Dispose()
        Next

    End Sub

#End Region


End Class
