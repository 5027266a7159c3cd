''' <summary>
''' A dialog that offers a stack of buttons, one per requested button type, and reports which action
''' and replace mode the user chose. The caller passes the button types and document source to the
''' constructor; at Load each type becomes a cModeButton, whose constructor derives its caption and
''' modes from that type and source. A click copies the button's two modes into SelectedActionMode
''' and SelectedReplaceMode and closes the form with OK, or with Cancel when both modes are None.
''' The caller reads the two properties after the dialog returns.
''' </summary>
Public Class frmSelectMode2
    ''' <summary>
    ''' Read only at Load; it must be filled before the form is shown.
    ''' </summary>
    Private _ListOfButtons As List(Of eButtonType) = Nothing
    Private _ActionMode As ucImage.eActionMode = ucImage.eActionMode.None
    Private _ReplaceMode As ucImage.eReplaceMode = ucImage.eReplaceMode.None
    Private _DocSource As ucImage.eDocSource = ucImage.eDocSource.None
    Public Sub New(ByVal pListOfButtons As List(Of eButtonType), ByVal pDocSource As ucImage.eDocSource)
        Me.InitializeComponent()
        Me._ListOfButtons = pListOfButtons
        Me._DocSource = pDocSource
    End Sub
    Public Property FormText() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
    Public Property SelectedActionMode() As ucImage.eActionMode
        Get
            Return _ActionMode
        End Get
        Set(ByVal Value As ucImage.eActionMode)
            _ActionMode = Value
        End Set
    End Property
    Public Property SelectedReplaceMode() As ucImage.eReplaceMode
        Get
            Return _ReplaceMode
        End Get
        Set(ByVal Value As ucImage.eReplaceMode)
            _ReplaceMode = Value
        End Set
    End Property
    Private Sub frmSelectMode2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lButton As cModeButton = Nothing
            Dim llButtonCount As Integer = 0

            For Each lButtonType As eButtonType In Me._ListOfButtons
                llButtonCount += 1
                ' The designer height fits one button, so each extra button adds its 40 pixels,
                ' e.g. three buttons add 80.
                If llButtonCount > 1 Then
                    Me.Height = Me.Height + 40
                End If
                lButton = New cModeButton(lButtonType, Me._DocSource)
                lButton.Name = lButtonType.ToString
                lButton.Height = 40
                lButton.Dock = DockStyle.Top
                lButton.BackColor = System.Drawing.Color.AliceBlue
                Me.pnlButtons.Controls.Add(lButton)
                ' Removing first keeps a single subscription, so one click runs ButtonClick once.
                RemoveHandler lButton.Click, AddressOf Me.ButtonClick
                AddHandler lButton.Click, AddressOf Me.ButtonClick
                ' Docked controls nearest the front of the z-order are placed last, so bringing
                ' each new button forward stacks the buttons top to bottom in list order.
                lButton.BringToFront()
            Next
            ' Under Mono an auto-sized form keeps its filled panel at the first height, hiding all
            ' but the first button; the form is already as tall as its buttons.
            Me.AutoSize = False
            ' After BringToFront, index 0 is the last button added, which is the bottom one; an
            ' empty list makes this throw, and the error is shown instead.
            Me.pnlButtons.Controls(0).Focus()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Senders other than cModeButton are ignored. Setting DialogResult closes the modal form, so
    ''' the first valid click ends the dialog.
    ''' </summary>
    Public Sub ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is cModeButton Then
            Dim lButton As cModeButton = CType(sender, cModeButton)
            Me.SelectedActionMode = lButton.ActionMode
            Me.SelectedReplaceMode = lButton.ReplaceMode
            If lButton.ReplaceMode = ucImage.eReplaceMode.None AndAlso lButton.ActionMode = ucImage.eActionMode.None Then
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub
End Class

''' <summary>
''' A button whose caption, ActionMode and ReplaceMode are all fixed by its button type and the
''' document source.
''' </summary>
Public Class cModeButton
    Inherits Button
    Private _ButtonType As eButtonType
    Private _ActionMode As ucImage.eActionMode = ucImage.eActionMode.None
    Private _ReplaceMode As ucImage.eReplaceMode = ucImage.eReplaceMode.None
    Private _DocSource As ucImage.eDocSource = ucImage.eDocSource.None
    ''' <summary>
    ''' The source must be stored before SetButtonText runs, because several captions depend on it.
    ''' </summary>
    Public Sub New(ByVal peButtonType As eButtonType, ByVal pDocSource As ucImage.eDocSource)
        Me._ButtonType = peButtonType
        Me._DocSource = pDocSource
        Me.SetButtonText()
    End Sub
    Public Property ButtonType() As eButtonType
        Get
            Return Me._ButtonType
        End Get
        Set(ByVal Value As eButtonType)
            Me._ButtonType = Value
        End Set
    End Property
    Public Property ActionMode() As ucImage.eActionMode
        Get
            Return _ActionMode
        End Get
        Set(ByVal Value As ucImage.eActionMode)
            _ActionMode = Value

        End Set
    End Property
    Public Property ReplaceMode() As ucImage.eReplaceMode
        Get
            Return _ReplaceMode
        End Get
        Set(ByVal Value As ucImage.eReplaceMode)
            _ReplaceMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Types not listed here keep an empty caption and None modes, so clicking them cancels the
    ''' dialog.
    ''' </summary>
    Private Sub SetButtonText()
        Select Case Me.ButtonType
            Case eButtonType.ActionModeNewDocument
                Me.Text = "New Document"
                Me.ActionMode = ucImage.eActionMode.NewDocument
            Case eButtonType.ActionModeAppend
                If Me._DocSource = ucImage.eDocSource.Existing Then
                    Me.Text = "Append To Existing Document"
                Else
                    Me.Text = "Append"
                End If
                Me.ActionMode = ucImage.eActionMode.Append
            Case eButtonType.ReplaceAll
                ' A source equal to the enum's zero value gets the Rescan wording, Existing gets
                ' wording that names the existing document, and any other source gets plain
                ' wording.
                If Me._DocSource = CType(0, ucImage.eDocSource) Then
                    Me.Text = "Rescan Entire Document"
                ElseIf Me._DocSource = ucImage.eDocSource.Existing Then
                    Me.Text = "Replace Entire Existing Document"
                Else
                    Me.Text = "Replace Entire Document"
                End If
                Me.ReplaceMode = ucImage.eReplaceMode.ReplaceAll
                Me.ActionMode = ucImage.eActionMode.Replace
            Case eButtonType.ReplacePage
                If Me._DocSource = CType(0, ucImage.eDocSource) Then
                    Me.Text = "Rescan Current Page"
                ElseIf Me._DocSource = ucImage.eDocSource.Existing Then
                    Me.Text = "Replace Page in Existing Document"
                Else
                    Me.Text = "Replace Current Page"
                End If
                Me.ReplaceMode = ucImage.eReplaceMode.ReplacePage
                Me.ActionMode = ucImage.eActionMode.Replace
            Case eButtonType.InsertPageBefore
                Me.Text = "Insert Page(s) Before Current Page"
                Me.ReplaceMode = ucImage.eReplaceMode.None
                Me.ActionMode = ucImage.eActionMode.InsertBefore
            ' Both modes stay None, which ButtonClick turns into DialogResult.Cancel.
            Case eButtonType.Cancel
                Me.Text = "Cancel"
        End Select
    End Sub
End Class
