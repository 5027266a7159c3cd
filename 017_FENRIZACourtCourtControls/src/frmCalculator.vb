''' <summary>
''' A pop-up form that gets a drop shadow on newer Windows and closes with an OK result when its
''' Done button is pressed.
''' </summary>
Public Class frmCalculator
#Region "Declares"
    Private Const CS_DROPSHADOW As Integer = &H20000
#End Region

#Region "Properties"
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        <Security.Permissions.SecurityPermissionAttribute(Security.Permissions.SecurityAction.LinkDemand, UnmanagedCode:=True)> Get
            Dim cp As CreateParams = MyBase.CreateParams
            If DropShadowSupported Then
                ' OR keeps the class styles the base form already set and adds only the shadow
                ' bit; CreateParams is read when the window handle is created.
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

            ' CompareTo returns a negative number only for an older version, so 6.1 gives True and
            ' 5.0 gives False.
            Return (os.Platform = PlatformID.Win32NT AndAlso Not os.Version.CompareTo(New Version(5, 1, 0, 0)) < 0)
        End Get
    End Property
#End Region

#Region "Methods"

#End Region


    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' When the form is shown with ShowDialog, assigning DialogResult ends the modal loop, so
        ' no Close call is needed.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
End Class
