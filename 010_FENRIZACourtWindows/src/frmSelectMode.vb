''' <summary>
''' Modal dialog that shows a caller-supplied message and records whether the user chose append,
''' replace-all or cancel. The constructor stores the message, and the Load handler copies it into
''' the label. One shared click handler sets both mode fields and the DialogResult, which closes the
''' dialog. Callers then read ChangedActionMode and ChangedReplaceMode.
''' </summary>
Public Class frmSelectMode
    Private _Message As String = String.Empty
    ''' <summary>
    ''' Stays None, as does the replace mode, when Cancel is pressed or the dialog is closed without
    ''' a button, so callers reading it afterwards get None.
    ''' </summary>
    Private _ActionMode As ucImage.eActionMode = ucImage.eActionMode.None
    Private _ReplaceMode As ucImage.eReplaceMode = ucImage.eReplaceMode.None

    Public Sub New(ByVal psMessage As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Message = psMessage

    End Sub
    Public ReadOnly Property ChangedActionMode() As ucImage.eActionMode
        Get
            Return _ActionMode
        End Get
    End Property

    Public ReadOnly Property ChangedReplaceMode() As ucImage.eReplaceMode
        Get
            Return _ReplaceMode
        End Get
    End Property

    Private Sub HandleButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAppend.Click, btnReplace.Click, btnCancel.Click
        Try
            If TypeOf sender Is Button Then
                ' Dispatch is by control Name, so renaming a button in the designer silently stops
                ' its case from matching.
                Select Case CType(sender, Button).Name
                    Case "btnAppend"
                        _ActionMode = ucImage.eActionMode.Append
                        _ReplaceMode = ucImage.eReplaceMode.None
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Case "btnReplace"
                        _ActionMode = ucImage.eActionMode.Replace
                        _ReplaceMode = ucImage.eReplaceMode.ReplaceAll
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Case "btnCancel"
                        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                End Select
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub frmSelectMode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblMessage.Text = _Message
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
End Class
