' Shows the liens of one case in a dialog, and saves the case when the user confirms. The
' constructor picks the globals and assigns CaseObject. That setter saves any case already held,
' then passes the new one to a ucCaseLien control. The control is created the first time it is
' read. OK copies each satisfied lien's date onto that lien's fees, saves the case and disposes of
' the control. Cancel disposes of the control without calling Save.
Imports FENRIZA.Court.Business

Public Class frmLienJudgement
    Private _caseliencontrol As FENRIZA.Court.Windows.ucCaseLien = Nothing
    Private _caseObject As FENRIZA.Court.Business.cCase = Nothing
    Private Shared Globals As FENRIZA.Court.Business.cGlobal = Nothing

    Public Sub New(ByVal pcase As FENRIZA.Court.Business.cCase, Optional ByVal icpGlobals As FENRIZA.Court.Business.cGlobal = Nothing, Optional ByVal icpButtonBackImage As Image = Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If icpGlobals IsNot Nothing Then
            ' Globals is Shared, so this assignment also changes the value every other instance of
            ' the form sees.
            Globals = icpGlobals

            ' The button images are applied only when globals are supplied; the fallback path
            ' keeps the designer images.
            If icpButtonBackImage IsNot Nothing Then
                btnOK.BackgroundImage = icpButtonBackImage
                btnCancel.BackgroundImage = icpButtonBackImage
            End If
        Else
            Globals = CourtGlobal.Globals
        End If

        CaseObject = pcase

    End Sub

#Region "Properties"

    Public Property CaseObject() As FENRIZA.Court.Business.cCase
        Get
            Return _caseObject
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCase)
            ' Before a case is replaced, the old one is saved. The constructor's first assignment
            ' skips this, because the field is still Nothing.
            If _caseObject IsNot Nothing Then
                _caseObject.Save()
            End If
            _caseObject = value
            ' SetupDisplay reads CaseLienControl, so the first assignment also builds, docks and
            ' adds the control.
            SetupDisplay()
        End Set
    End Property

    Public ReadOnly Property CaseLienControl() As FENRIZA.Court.Windows.ucCaseLien
        Get
            ' The control is built once, with the CaseObject and Globals current at that moment,
            ' so LienAdded is subscribed only once.
            If _caseliencontrol Is Nothing Then
                _caseliencontrol = New FENRIZA.Court.Windows.ucCaseLien(CaseObject, Globals)
                _caseliencontrol.Dock = DockStyle.Fill
                pnlBase.Controls.Add(_caseliencontrol)
                _caseliencontrol.BringToFront()
                ' Once a lien has been added, Cancel is hidden and the dialog can only be closed
                ' through OK.
                AddHandler _caseliencontrol.LienAdded, AddressOf HideCancelButton
            End If
            Return _caseliencontrol
        End Get
    End Property

#End Region

    Private Sub HideCancelButton(ByVal sender As Object, ByVal e As System.EventArgs)
        btnCancel.Visible = False
    End Sub

    Private Sub SetupDisplay()
        CaseLienControl.CaseObject = CaseObject
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CaseObject IsNot Nothing Then
            For Each lien As cCaseLien In CaseObject.CaseLiens
                ' Date.MinValue marks a lien that has not been satisfied; only satisfied liens
                ' push their date onto their fees.
                If lien.SatisfyDate <> Date.MinValue Then
                    For Each caselienfee As cCaseLienCaseFee In lien.CaseLienCaseFees
                        caselienfee.SatisfyDate = lien.SatisfyDate
                    Next
                End If
            Next
            CaseObject.Save()
        End If
        ' The field is cleared directly rather than through the setter, so the case is not saved a
        ' second time.
        _caseObject = Nothing
        _caseliencontrol.Dispose()
        _caseliencontrol = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' This handler never calls Save; it only drops the case and releases the control.
        _caseObject = Nothing
        _caseliencontrol.Dispose()
        _caseliencontrol = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


End Class
