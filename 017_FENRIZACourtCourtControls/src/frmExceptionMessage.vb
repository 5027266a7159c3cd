' Shows a titled message dialog whose picture and window icon depend on the message type, and OK
' closes it with DialogResult.OK. The constructor that takes message text chains to the exception
' constructor with no exception and then sets the label itself. The chosen bitmap is redrawn at a
' fixed spot on every Paint.
Imports FENRIZA.Court.Business

Public Class frmExceptionMessage

    ''' <summary>
    ''' This default stays in place when msgType matches none of the three cases.
    ''' </summary>
    Private _bgImage As Bitmap = My.Resources._Error
    Public Sub New(ByVal title As String, ByVal message As String, ByVal msgtype As CourtException.MessageType)
        Me.New(title, msgtype, Nothing)

        ' This runs after the chained constructor, so this text replaces anything set there.
        lblMessage.Text = message
    End Sub

    Public Sub New(ByVal title As String, ByVal msgType As CourtException.MessageType, ByVal ex As CourtException)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = title
        'Add any initialization after the InitializeComponent() call.
        If (ex IsNot Nothing) Then lblMessage.Text = ex.Message

        Select Case msgType
            Case CourtException.MessageType.Exception
                _bgImage = My.Resources._Error
                Me.Icon = My.Resources.Symbol_Error
            Case CourtException.MessageType.Information
                _bgImage = My.Resources.Information
                Me.Icon = My.Resources.Symbol_Information
            Case CourtException.MessageType.Denied

                _bgImage = My.Resources.Restricted
                Me.Icon = My.Resources.Symbol_Restricted

        End Select

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmExceptionMessage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The bitmap is scaled into a 123 by 123 square at (255, 24) in client coordinates.
        Dim rectangle As New Rectangle(255, 24, 123, 123)

        Dim gr As Graphics = e.Graphics
        gr.DrawImage(_bgImage, rectangle)
    End Sub
End Class
