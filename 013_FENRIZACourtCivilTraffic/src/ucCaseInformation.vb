' Shows a one-case summary (number, charge, party, amount outstanding and the first case event),
' starting in the blank "Case Not Created" state that ClearInformation also restores.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCaseInformation

#Region "Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ClearInformation()

    End Sub

#End Region

#Region "Methods"

    Public Sub ClearInformation()
        Me.lblCaseNumber.Text = "Case Not Created"
        Me.lblCharge.Text = ""
        Me.lblPartyName.Text = ""
        Me.lblAmountOutstanding.Text = ""
        Me.lblCaseEvent.Text = ""
        Me.pnlCaseEvent.Visible = False
    End Sub

    Public Sub DisplayInformation(ByVal caseNumber As String, _
                                  ByVal partyname As String, _
                                  ByVal charge As String, _
                                  ByVal amountOutstanding As Decimal, _
                                  ByVal caseEvents As cCaseEvents)

        Me.lblCaseNumber.Text = caseNumber
        Me.lblCharge.Text = charge
        Me.lblPartyName.Text = partyname
        ' A custom format with one section, so 1234.5 displays as "$1,234.50".
        Me.lblAmountOutstanding.Text = amountOutstanding.ToString("$#,##0.00")

        ' Only the first event in the collection is shown. When the collection is null or empty,
        ' the panel is hidden so an event from an earlier call does not stay visible.
        If caseEvents IsNot Nothing AndAlso caseEvents.Count > 0 Then
            Dim caseEvent As cCaseEvent
            caseEvent = caseEvents.Items(0)
            lblCaseEvent.Text = caseEvent.ToString
            pnlCaseEvent.Visible = True
        Else
            pnlCaseEvent.Visible = False
        End If

    End Sub

#End Region

End Class
