' Creates a new case task for a docket entry and edits it in a ucCaseTask control that fills the
' form. Pressing OK saves the task only if it has no ID yet, and the caller reads the task back
' through CaseTask.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business

Public Class frmAddCaseTask


    Private _CaseTask As cCaseTask

    Public Sub New(ByRef pCaseDocket As cCaseDocket)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._CaseTask = pCaseDocket.ParentCaseDockets.ParentCase.CaseTasks.CreateNew
        ' Links the task to the docket row it came from, by table name and docket ID.
        Me._CaseTask.SourceTableName = "tblCaseDocket"
        Me._CaseTask.SourceTableID = pCaseDocket.CaseDocketID
        Me.SetupDisplay()
    End Sub

    Public Property CaseTask() As cCaseTask
        Get
            Return Me._CaseTask
        End Get
        Set(ByVal value As cCaseTask)
            Me._CaseTask = value
        End Set
    End Property

    Private Sub SetupDisplay()
        Dim uc As New ucCaseTask(Me._CaseTask)
        uc.Dock = DockStyle.Fill
        Me.Controls.Add(uc)
        uc.BringToFront()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' If the task already has an ID above zero, OK neither saves it again nor sets
        ' DialogResult, so the dialog stays open.
        If Me._CaseTask.CaseTaskID <= 0 Then
            Me._CaseTask.Save()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
