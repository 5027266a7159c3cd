' Builds the image viewer and citation-verification panels inside pnlImageControl on demand, and
' switches which list-action tools are visible. Each of the two getters creates its control on
' first read, adds it to the shared panel and wires its event to a handler in this form. The order
' of the z-order calls decides the layout: the verification panel docks at the far left, its
' splitter docks beside it, and the viewer fills the remaining space. The visibility routines set
' named tools in both list-action menus, including their copies whose names end in "2".
Option Explicit On

Imports FENRIZA.COT.CaseInformation
Imports FENRIZA.Core
Imports FENRIZA.Court.Windows.ConvenienceFees
Imports FENRIZA.DataLayer
Imports FENRIZA.DataLayer.Domain.Models

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "DECLARATIONS"
#Region "DESIGNER CONTROLS"

    Private WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugbCharges As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCaseHistory As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbEvents As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbParties As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents tabGeneral As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents pnlDockets As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Public WithEvents utcCase As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents UltraTabPageControl32 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

#End Region


    Private Property ShowImageViewer As Boolean

    ''' <summary>
    ''' Creates the viewer the first time it is read and returns the same instance after that.
    ''' ReadOnly is copied from the form only at creation, so a later change to the form's ReadOnly
    ''' is not passed on through this getter.
    ''' </summary>
    Private ReadOnly Property ImageViewer As ucImage
        Get
            If _imageViewer Is Nothing Then
                _imageViewer = New ucImage(Nothing)
                _imageViewer.ReadOnly = MyBase.ReadOnly
                AddHandler _imageViewer.DocumentFinalized, AddressOf FinalizeDocument

                ' WinForms docks controls from the back of the z-order to the front. Bringing this
                ' Fill-docked control to the front makes it dock last, so it takes whatever space
                ' the left-docked controls leave.
                pnlImageControl.Controls.Add(_imageViewer)
                _imageViewer.TabStop = False
                _imageViewer.Dock = DockStyle.Fill
                _imageViewer.BringToFront()
                _imageViewer.Name = "ImageControl"

                ' If the verification panel was created first, the splitter is sent back and then
                ' the panel is sent back. That leaves the panel backmost, so it docks at the far
                ' left with the splitter next to it. The lookup depends on the splitter name set
                ' in CitationVerification.
                If _citationVerify IsNot Nothing Then
                    Me.pnlImageControl.Controls("after_citationverify_control").SendToBack()
                    Me._citationVerify.SendToBack()
                End If
            End If
            Return _imageViewer
        End Get
    End Property

    ''' <summary>
    ''' Creates the left-docked verification panel and its splitter the first time it is read, then
    ''' returns the cached instance. It can be created before or after the image viewer, and the
    ''' layout comes out the same.
    ''' </summary>
    Private ReadOnly Property CitationVerification() As ucCitationVerfication
        Get
            If _citationVerify Is Nothing Then
                _citationVerify = New ucCitationVerfication()
                _citationVerify.Dock = DockStyle.Left
                ' Swapped image and citation verify positions
                Me.pnlImageControl.Controls.Add(_citationVerify)

                ' Lets the verification panel move the list selection forward through
                ' HandleMoveNext.
                AddHandler _citationVerify.MoveNext, AddressOf HandleMoveNext
                Dim localAfterSplitter = New System.Windows.Forms.Splitter
                localAfterSplitter.Name = "after_citationverify_control"
                localAfterSplitter.Dock = DockStyle.Left
                Me.pnlImageControl.Controls.Add(localAfterSplitter)
                ' This keeps the verification panel behind its splitter in z-order, so the
                ' splitter docks beside it and resizes it.
                localAfterSplitter.SendToBack()
                ' This is sent back after the splitter, so it ends up behind it and docks first
                ' against the left edge.
                _citationVerify.SendToBack()
            End If
            Return _citationVerify
        End Get
    End Property

    Private Sub HandleMoveNext()
        ' Moves only when a row after the current one exists. With 10 rows, Row 8 becomes 9, and
        ' Row 9 stays at 9.
        If Me.fgList.Row < Me.fgList.Rows.Count - 1 Then Me.fgList.Row += 1
    End Sub

    ''' <summary>
    ''' A key that is missing from either menu is skipped without error, so one key can target items
    ''' that exist in only one of the two menus.
    ''' </summary>
    Private Sub SetVisibiltyInListActions(key As String, visibility As Boolean)
        If mnuListActions2.DropDownItems.ContainsKey(key) Then mnuListActions2.DropDownItems(key).Visible = visibility
        If mnuListActions.DropDownItems.ContainsKey(key) Then mnuListActions.DropDownItems(key).Visible = visibility
    End Sub

    ''' <summary>
    ''' Sets the key and its "2" copy in both menus. For example, "btnOpenTransaction" reaches up to
    ''' four items: btnOpenTransaction and btnOpenTransaction2 in each of mnuListActions and
    ''' mnuListActions2.
    ''' </summary>
    Private Sub SetToolVisibility(key As String, visible As Boolean)
        SetVisibiltyInListActions(key, visible)
        SetVisibiltyInListActions($"{key}2", visible)
    End Sub

    ''' <summary>
    ''' Shows the D6 tool and hides every other tool in this list, each along with its "2" copy.
    ''' </summary>
    Private Sub SetToolVisibility_D6CasesInList()
        SetToolVisibility("btnD6CasesInList", True)
        SetToolVisibility("btnFailedToCompleteSchool", False)
        SetToolVisibility("btnSendCitationsToTCATS", False)
        SetToolVisibility("btnSendSelectedCitationsToTCATS", False)
        SetToolVisibility("btnUnApproveSelectedCitations", False)
        SetToolVisibility("btnCreatePaymentPlan", False)
        SetToolVisibility("btnSendAllToCollections", False)
        SetToolVisibility("btnPostTransactionsInList", False)
        SetToolVisibility("btnAutoPostTransactionsInList", False)
        SetToolVisibility("btnOpenTransaction", False)
        SetToolVisibility("btnReapplyToCase", False)
        SetToolVisibility("ImportPaymentAmount", False)
        SetToolVisibility("btnImportOfficerSchedule", False)
        SetToolVisibility("btnAddStatuteFees", False)
        SetToolVisibility("btnCompleteVORRequests", False)
        SetToolVisibility("btnAcceptRegistration", False)
        SetToolVisibility("btnRejectRegistration", False)
    End Sub

    ''' <summary>
    ''' Shows the failed-to-complete-school tool and hides the others by naming each key directly.
    ''' Unlike the D6 routine, ImportPaymentAmount, btnImportOfficerSchedule and btnAddStatuteFees
    ''' are set here only without the "2" suffix, so their suffixed copies keep their current
    ''' visibility.
    ''' </summary>
    Private Sub SetToolVisibility_FailedToCompleteSchool()
        SetVisibiltyInListActions("btnD6CasesInList", False)
        SetVisibiltyInListActions("btnD6CasesInList2", False)
        SetVisibiltyInListActions("btnFailedToCompleteSchool", True)
        SetVisibiltyInListActions("btnFailedToCompleteSchool2", True)
        SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
        SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
        SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
        SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
        SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
        SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
        SetVisibiltyInListActions("btnCreatePaymentPlan", False)
        SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
        SetVisibiltyInListActions("btnSendAllToCollections", False)
        SetVisibiltyInListActions("btnSendAllToCollections2", False)
        SetVisibiltyInListActions("btnPostTransactionsInList", False)
        SetVisibiltyInListActions("btnPostTransactionsInList2", False)
        SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
        SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
        SetVisibiltyInListActions("btnOpenTransaction", False)
        SetVisibiltyInListActions("btnOpenTransaction2", False)
        SetVisibiltyInListActions("btnReapplyToCase", False)
        SetVisibiltyInListActions("btnReapplyToCase2", False)
        SetVisibiltyInListActions("ImportPaymentAmount", False)
        SetVisibiltyInListActions("btnImportOfficerSchedule", False)
        SetVisibiltyInListActions("btnAddStatuteFees", False)
        SetVisibiltyInListActions("btnCompleteVORRequests", False)
        SetVisibiltyInListActions("btnCompleteVORRequests2", False)
        SetVisibiltyInListActions("btnAcceptRegistration", False)
        SetVisibiltyInListActions("btnAcceptRegistration2", False)
        SetVisibiltyInListActions("btnRejectRegistration", False)
        SetVisibiltyInListActions("btnRejectRegistration2", False)
    End Sub
#End Region
End Class
