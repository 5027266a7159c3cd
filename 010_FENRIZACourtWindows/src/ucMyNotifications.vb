' Places a notifications grid and a message viewer in the two panels of a split container, so
' picking a notification in the grid shows it in the viewer.
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Shared
Imports FENRIZA.CPI.Windows.Core
Imports FENRIZA.CPI.Windows.Classes
Imports FENRIZA.Court.Business

Public Class ucMyNotifications

  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    AddControls()

  End Sub

  ''' <summary>
  ''' Field initializers run before the constructor body, so both controls already exist when
  ''' AddControls docks them.
  ''' </summary>
  Private WithEvents _ucNotificationsGrid As New ucNotificationsGrid
  Private _ucNotificationMessage As New ucNotificationMessage

#Region " Add Controls "

  Private Sub AddControls()
    _ucNotificationsGrid.Dock = DockStyle.Fill
    _ucNotificationMessage.Dock = DockStyle.Fill

    sc.Panel1.Controls.Add(_ucNotificationsGrid)
    sc.Panel2.Controls.Add(_ucNotificationMessage)
  End Sub

#End Region

#Region " Show Message "

  ''' <summary>
  ''' The grid raises ShowMessage with the notification itself as the sender.
  ''' </summary>
  Private Sub ShowMessage(ByVal sender As cPartyNotification, ByVal e As System.EventArgs) Handles _ucNotificationsGrid.ShowMessage
    _ucNotificationMessage.Message = sender
  End Sub

#End Region

End Class
