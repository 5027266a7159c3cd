' Edits the additional fields of a case, or of one party in that case, through a single
' ucCaseAdditionalFields control hosted in pnlQA. Both constructors store the objects they are
' given and then call SetupDisplay. OK saves whichever of the case and party are not Nothing and
' then closes the dialog with DialogResult.OK.
Imports FENRIZA.Court.Business

Public Class frmAdditionalFields
    Dim _Case As cCase = Nothing
    Dim _caseparty As cCaseParty = Nothing

    Public Sub New(ByRef CaseObject As cCase)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Case = CaseObject
        SetupDisplay()
    End Sub

    Public Sub New(ByRef CaseObject As cCase, ByRef CaseParty As cCaseParty)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Case = CaseObject
        _caseparty = CaseParty
        SetupDisplay()
    End Sub

    Private Sub SetupDisplay()
        Dim uc As ucCaseAdditionalFields = Nothing
        ' A Nothing party means case-level editing. Otherwise the title changes and the party is
        ' passed to the control as well as the case.
        If _caseparty Is Nothing Then
            ' A new control is built only when the panel is empty. A later call reuses the first
            ' child of pnlQA instead of adding a second editor.
            If (pnlQA.Controls.Count = 0) Then
                uc = New ucCaseAdditionalFields(_Case)
                uc.Dock = DockStyle.Fill
                pnlQA.Controls.Add(uc)
                pnlQA.BringToFront()
            Else
                uc = pnlQA.Controls.Item(0)
            End If
        Else
            Me.Text = "Case Party Additional Attributes"
            If (pnlQA.Controls.Count = 0) Then
                uc = New ucCaseAdditionalFields(_Case, _caseparty)
                uc.Dock = DockStyle.Fill
                pnlQA.Controls.Add(uc)
                pnlQA.BringToFront()
            Else
                uc = pnlQA.Controls.Item(0)
            End If
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The case is saved before the party. Each save is skipped when its object is Nothing.
        If _Case IsNot Nothing Then
            _Case.Save()
        End If
        If _caseparty IsNot Nothing Then
            _caseparty.Save()
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
