' Shows a ucSpecialCheckoutRights control for the IStorage object passed to the constructor. When
' the control reports its OK button, the current rights are saved through EditRights and the
' dialog closes with OK. Any other button closes it with Cancel.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class frmSpecialRights

    Public Sub New(ByVal pIStorage As IStorage)
        InitializeComponent()
        Me.RightsControl.StorageObject = pIStorage
    End Sub
    Private WithEvents _rightsControl As ucSpecialCheckoutRights = Nothing
    ''' <summary>
    ''' Created on first access (the constructor) and docked to fill pnlBase. Always use this
    ''' property, because the field starts as Nothing.
    ''' </summary>
    Public ReadOnly Property RightsControl() As ucSpecialCheckoutRights
        Get
            If _rightsControl Is Nothing Then
                _rightsControl = New ucSpecialCheckoutRights
                _rightsControl.Dock = DockStyle.Fill
                Me.pnlBase.Controls.Add(_rightsControl)
                _rightsControl.BringToFront()
            End If
            Return _rightsControl
        End Get
    End Property

    ''' <summary>
    ''' Senders that are not Buttons are ignored. The cursor is restored in Finally even if
    ''' EditRights throws; in that case DialogResult is not set and the form stays open.
    ''' </summary>
    Private Sub _rightsControl_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rightsControl.ButtonClick
        If TypeOf sender Is Button Then
            If CType(sender, Button).Name = "btnOK" Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Me.RightsControl.StorageObject.EditRights(Me.RightsControl.CurrentRights, Nothing)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Sub
End Class
