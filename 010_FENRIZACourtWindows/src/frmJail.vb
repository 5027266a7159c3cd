''' <summary>
''' Hosts a ucJailBookings control built for the given case, adding it to the form's controls on
''' load and docking it to fill the whole window.
''' </summary>
Public Class frmJail 
    Sub New(ByVal tcase As Court.Business.cCase)

        ' This call is required by the designer.
        InitializeComponent()
        uJailBookings = New ucJailBookings(tcase)
    End Sub

    Private WithEvents uJailBookings As ucJailBookings = Nothing

    Private Sub frmJail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(uJailBookings)
        uJailBookings.Visible = True
        uJailBookings.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
