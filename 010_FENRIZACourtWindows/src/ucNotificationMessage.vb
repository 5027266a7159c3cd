' Shows one notification's sender, title, text, date and an optional case link. The panel stays
' hidden until a notification is first assigned through Message, which stores it, fills the labels
' and reveals the panel.
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Shared
Imports FENRIZA.CPI.Windows.Core
Imports FENRIZA.CPI.Windows.Classes
Imports FENRIZA.Court.Business

Public Class ucNotificationMessage

  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    pnlMain.Visible = False

  End Sub

#Region " Message "

  Public WriteOnly Property Message() As cPartyNotification
    Set(ByVal value As cPartyNotification)
      _message = value
      LoadMessage()
      pnlMain.Visible = True
    End Set
  End Property

  Private Sub LoadMessage()
    System.Windows.Forms.Application.UseWaitCursor = True

    ' The sender's party record is loaded only to get its display name and is disposed straight
    ' afterwards.
    Using u As New cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
      u.Load(_message.CreateByUserID)
      lblFromUser.Text = u.DisplayName
    End Using

    lblMessage.Text = _message.NotificationMessage
    lblMessageTitle.Text = _message.NotificationTitle
    lblSentDate.Text = _message.CreateDate.ToShortDateString

    ' Only a positive CaseID shows the case link. For example, a CaseID of 0 hides the label, so
    ' it cannot be clicked.
    If _message.CaseID > 0 Then
      lblCaseNumber.Text = cCase.CaseNumberFromCaseID(_message.CaseID)
      lblCaseNumber.Visible = True
    Else
      lblCaseNumber.Visible = False
    End If
    System.Windows.Forms.Application.UseWaitCursor = False
  End Sub

  Private _message As cPartyNotification

  ''' <summary>
  ''' Opens the case for the stored notification's CaseID, and the label is visible only when that
  ''' ID is positive.
  ''' </summary>
  Private Sub lblCaseNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaseNumber.Click
    CourtGlobal.HandleToMainForm.OpenSingleCase(_message.CaseID)
  End Sub

#End Region

End Class
