' Lets a user pick a docket entry of a case and link it to the check of a case bond. The
' constructor stores the bond first and then the case. Setting the case saves any previous case
' and rebuilds the display: it fills the bond and check labels, puts the instructions and attach
' button above a read-only docket grid in a horizontal splitter, and then positions the button.
' Clicking the button stores a check-detail image row that points at the selected docket.
' DisposeAllOfThisJunk releases the splitter, the grid and the held references once the form is
' finished.
Option Strict On
Option Explicit On
Imports FENRIZA.Court.Business

Public Class frmAttachImageToBondCheck

#Region " Private Members "
    Private _splitter As SplitContainer
    Private _ucCaseDocketGridControl As ucCaseDocketGridControl = Nothing
    ''' <summary>
    ''' Assigned through CaseObject; the docket grid is built from this case and refreshed with it
    ''' on later rebuilds.
    ''' </summary>
    Private _Case As cCase = Nothing
    Private _CaseBond As cCaseBond = Nothing

#End Region

#Region " Public Properties "
    ''' <summary>
    ''' Setting a new case saves the one it replaces before the display is rebuilt; the first
    ''' assignment has nothing to save.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return _Case
        End Get
        Set(Value As cCase)
            If Not _Case Is Nothing Then
                _Case.Save()
            End If

            _Case = Value
            SetupDisplay()
        End Set
    End Property

    Public Property CaseBond() As cCaseBond
        Get
            Return _CaseBond
        End Get
        Set(Value As cCaseBond)
            _CaseBond = Value
        End Set
    End Property
#End Region

#Region " Constructors "
    Public Sub New(pcCase As cCase,
            pcCaseBond As cCaseBond)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseBond = pcCaseBond
        ' The bond must be set before the case, because the case setter runs SetupDisplay, which
        ' reads CaseBond to fill the labels.
        CaseObject = pcCase
    End Sub
#End Region

#Region " Private Methods "

    Private Sub SetupDisplay()
        ' Labels are filled only when the bond has a check; otherwise they keep their existing
        ' text, and the dockets are still shown.
        If Not CaseBond Is Nothing AndAlso Not CaseBond.Check Is Nothing Then
            lblBondType.Text = String.Format("Bond Type: {0}", CaseBond.BondType.Description)
            lblCheckName.Text = String.Format("Check Name: {0}", CaseBond.Check.CheckName)
            lblCheckAmt.Text = String.Format("Check Amount: ${0}", Math.Round(CaseBond.Check.CheckAmount, 2))
            lblBondNumber.Text = String.Format("Bond #: {0}", CaseBond.BondNumber)
            lblBondAmtAvailable.Text = String.Format("Bond Amount Available: ${0}", Math.Round(CaseBond.BondAmountAvailable, 2))
        End If

        ' ShowDockets must run first: it creates _splitter, which PositionDisplayItems then fixes
        ' in place, and it sets the form size the button is centred against.
        ShowDockets()
        PositionDisplayItems()
    End Sub

    Private Sub PositionDisplayItems()
        ' Centres the button across the form width (width 1024 and button 200 give Left = 412) and
        ' places it 15 pixels below the instructions label.
        btnAttachImage.Left = CInt((Me.Width - btnAttachImage.Width) / 2)
        btnAttachImage.Top = lblAttachInstructions.Top + lblAttachInstructions.Height + 15
        _splitter.IsSplitterFixed = True
    End Sub

    Private Sub ShowDockets()
        Me.BackColor = Color.AliceBlue

        Me.Size = New Size(1024, 935)

        ' A new panel is made on each call, and the instructions label and attach button are moved
        ' off the form into it.
        Dim lNewPan As Panel = New Panel()

        lblAttachInstructions.Text = "Preview docket images below, then click on ""Select and Attach Image"" to attach the selected docket image to the associated bond check."
        lblAttachInstructions.AutoEllipsis = True

        Me.Controls.Remove(lblAttachInstructions)
        lNewPan.Controls.Add(lblAttachInstructions)

        btnAttachImage.Text = "Select and Attach Image"
        _btnAttachImage.Visible = True
        _btnAttachImage.Enabled = True
        btnAttachImage.AutoSize = True

        Me.Controls.Remove(Me._btnAttachImage)
        lNewPan.Controls.Add(Me._btnAttachImage)

        ' Horizontal orientation stacks the panels, with Panel1 above for the instructions and
        ' Panel2 below for the grid.
        If _splitter Is Nothing Then
            _splitter = New SplitContainer()
            _splitter.Orientation = Orientation.Horizontal
            _splitter.SplitterWidth = 5
        End If

        ' The splitter and grid are created once and then reused; on later calls the grid is only
        ' refreshed with the current case.
        If _ucCaseDocketGridControl Is Nothing Then
            _ucCaseDocketGridControl = New ucCaseDocketGridControl(_Case)
            _ucCaseDocketGridControl.ShowDisburseFundsOnly = True
            ' Image, grid editing and new rows are all switched off, so the grid can be used only
            ' to view and select a docket.
            _ucCaseDocketGridControl.ImageControl.ReadOnly = True
            _ucCaseDocketGridControl.PreventChanges = True
            _ucCaseDocketGridControl.CaseDocketGrid.AllowEditing = False
            _ucCaseDocketGridControl.CaseDocketGrid.AllowAddNew = False
            _ucCaseDocketGridControl.CaseDocketGrid.ShowRegistryFlagColumn = False
            _ucCaseDocketGridControl.Visible = True
        Else
            _ucCaseDocketGridControl.RefreshControl(_Case)
        End If

        If Not _splitter.Panel1.Controls.Contains(lNewPan) Then
            lNewPan.Dock = DockStyle.None
            Me.Controls.Remove(lNewPan)
            ' The label and button were moved into the new panel above, so any earlier panel is empty.
            Do While _splitter.Panel1.Controls.Count > 0
                _splitter.Panel1.Controls(0).Dispose()
            Loop
            _splitter.Panel1.Controls.Add(lNewPan)
            lNewPan.Dock = DockStyle.Fill
        End If

        If Not _splitter.Panel2.Controls.Contains(_ucCaseDocketGridControl) Then
            _splitter.Panel2.Controls.Add(_ucCaseDocketGridControl)
            _ucCaseDocketGridControl.Dock = DockStyle.Fill
        End If

        ' The splitter is added to the form only once; a splitter distance of 175 gives the top
        ' panel that height within the 935-pixel form.
        If Not Me.Controls.Contains(_splitter) Then
            Me.Controls.Add(_splitter)

            _splitter.Visible = True
            _splitter.Dock = DockStyle.Fill
            _splitter.SplitterDistance = 175
        End If

        Me.Text = "Attach Image to Bond Check"
    End Sub

    ''' <summary>
    ''' Public cleanup for the caller: it disposes the splitter and grid, drops the case and bond
    ''' references, and detaches the form from its MDI parent. Because the fields are set to
    ''' Nothing, a later ShowDockets would build new ones.
    ''' </summary>
    Public Sub DisposeAllOfThisJunk()
        DisposeSplitter()
        Dispose_ucCaseDocketGridControl()

        _Case = Nothing
        _CaseBond = Nothing

        Me.MdiParent = Nothing
    End Sub

    Private Sub DisposeSplitter()
        If Not _splitter Is Nothing Then
            _splitter.Dispose()
        End If

        _splitter = Nothing
    End Sub

    Private Sub Dispose_ucCaseDocketGridControl()
        If Not _ucCaseDocketGridControl Is Nothing Then
            _ucCaseDocketGridControl.Dispose()
        End If

        _ucCaseDocketGridControl = Nothing
    End Sub

    Private Sub btnAttachImage_Click(sender As Object, e As EventArgs) Handles btnAttachImage.Click
        Dim lDocket As cCaseDocket = Nothing

        If Not _ucCaseDocketGridControl Is Nothing AndAlso
                Not _ucCaseDocketGridControl.DocketSelection Is Nothing Then
            lDocket = _ucCaseDocketGridControl.DocketSelection
        End If

        ' A docket counts as valid only when one is selected and its CaseDocketID is positive; an
        ' ID of zero or below gets the warning instead.
        If lDocket Is Nothing OrElse lDocket.CaseDocketID <= 0 Then
            MessageBox.Show("Please select a valid docket entry before attempting to attach the image to the current bond check.",
                            "No Docket Entry Selected!",
                            MessageBoxButtons.OK)
        Else

            ' When the docket has no Documents collection, the click ends without any message.
            If Not lDocket Is Nothing AndAlso
                    Not lDocket.Documents Is Nothing Then

                If MessageBox.Show("Do you want to attach the selected case docket to this bond check?",
                         "Attach Image to Bond Check?",
                            MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                    Dim lCheckDetail As cCheckDetail = Nothing
                    If Not CaseBond Is Nothing AndAlso Not CaseBond.Check Is Nothing Then
                        ' The check detail is looked up by the check's own ID; if no bond, check
                        ' or detail is found, nothing is saved and no message appears.
                        lCheckDetail = CaseBond.Check.CheckDetails.GetByCheckID(CaseBond.Check.CheckID)
                    End If

                    If Not lCheckDetail Is Nothing Then
                        ' The new image row links the check detail to the docket by source table
                        ' name and docket ID, and it is saved inside Using so the object is
                        ' disposed afterwards.
                        Using lCheckDetailImages As New cCheckDetailImage(CourtGlobal.Database,
                                                              CourtGlobal.Globals)
                            lCheckDetailImages.SourceTableName = "tblCaseDocket"
                            lCheckDetailImages.SourceTableID = lDocket.CaseDocketID
                            lCheckDetailImages.CheckDetailID = lCheckDetail.CheckDetailID
                            lCheckDetailImages.Save()
                        End Using

                        MessageBox.Show("The docket image was successfully attached to the bond check.",
                         "Check Image Attached!",
                            MessageBoxButtons.OK)
                    End If

                    lDocket = Nothing
                    lCheckDetail = Nothing
                End If
            End If
        End If
    End Sub

#End Region
End Class
