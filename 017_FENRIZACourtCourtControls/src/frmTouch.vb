''' <summary>
''' Borderless pop-up that hosts any UserControl above Done and Cancel buttons.
''' </summary>
Public Class frmTouch
#Region "Declares"
    Private Const CS_DROPSHADOW As Integer = &H20000
#End Region

#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The hosted control fills mainPanel, so its size follows the form.
    ''' </summary>
    Public Sub New(control As UserControl, hideCancel As Boolean)
        Me.New()

        control.Dock = DockStyle.Fill
        Me.mainPanel.Controls.Add(control)

        ' With Cancel hidden, Done is the only exit and the result is always OK.
        If hideCancel = True Then
            Me.cmdCancel.Visible = False
        End If
    End Sub
#End Region

#Region "Properties"
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        <Security.Permissions.SecurityPermissionAttribute(Security.Permissions.SecurityAction.LinkDemand, UnmanagedCode:=True)> Get
            ' The shadow style is read only when the handle is created, so changing this later has
            ' no effect on a live window.
            Dim cp As CreateParams = MyBase.CreateParams
            If DropShadowSupported Then
                cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            End If '  DropShadowSupported
            Return cp
        End Get
    End Property
    Public Shared ReadOnly Property DropShadowSupported() As Boolean
        Get
            Return IsWindowsXPOrAbove
        End Get
    End Property
    Public Shared ReadOnly Property IsWindowsXPOrAbove() As Boolean
        Get
            Dim os As OperatingSystem = Environment.OSVersion

            Return (os.Platform = PlatformID.Win32NT AndAlso Not os.Version.CompareTo(New Version(5, 1, 0, 0)) < 0)
        End Get
    End Property


#End Region

#Region "events"
    Private Sub cmdDone_Click(sender As Object, e As EventArgs) Handles cmdDone.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Methods"
#End Region
    ''' <summary>
    ''' Runs once, on first display, and scrolls the hosted control back to the top-left. The first
    ''' child of mainPanel is the hosted UserControl; after the parameterless constructor there is
    ''' none, and nothing is scrolled.
    ''' </summary>
    Private Sub frmTouch_Activated(sender As Object, e As EventArgs) Handles Me.Shown
        If Me.mainPanel.Controls.Count > 0 Then
            DirectCast(Me.mainPanel.Controls(0), UserControl).AutoScrollPosition = New Point(0, 0)
        End If
    End Sub

End Class
