' A touch dialog that offers three choice buttons and records which one the user picked. Clicking
' a button stores its Tag text as Action and sets the two flags from it: "REVOKED" sets
' clear-sentencing, while "REINSTATED" or "AMENDED" set docket-changes-only. The click also marks
' that button selected and deselects the others in the panel. OK closes with an OK result only
' when some panel button is selected, so the caller reads the properties after the dialog closes.
Option Explicit On
Option Strict On

Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZALib.Conversion

Public Class frmClearSentencing_Touch

#Region "Private Variables"

    Private _docketChangesOnly As Boolean = False
    Private _clearSentencing As Boolean = False
    ''' <summary>
    ''' Holds the Tag text of the last clicked choice button and stays empty until one is clicked.
    ''' </summary>
    Private _action As String = String.Empty

#End Region

#Region "Construction and Deconstruction"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Public Properties"

    Public ReadOnly Property DocketSentencingChangesOnly() As Boolean
        Get
            Return _docketChangesOnly

        End Get

    End Property

    Public ReadOnly Property ClearSentencing() As Boolean
        Get
            Return _clearSentencing

        End Get
    End Property

    Public ReadOnly Property Action() As String
        Get
            Return _action

        End Get
    End Property

#End Region

#Region "Control Events"

    ''' <summary>
    ''' One handler serves all three choice buttons, and the button's Tag decides the flags. For
    ''' example, a Tag of "AMENDED" gives docket-changes-only True and clear-sentencing False. A Tag
    ''' matching none of the cases still becomes Action but leaves both flags unchanged.
    ''' </summary>
    Private Sub btnRevoke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnRevoke.Click, btnReinstate.Click, btnAmend.Click

        Dim button As LookupButton = TryCast(sender, LookupButton)
        Dim ctl As LookupButton = Nothing


        If button IsNot Nothing Then
            _action = CStrFromObj(button.Tag)
            Select Case Action
                Case "REVOKED"
                    _clearSentencing = True
                    _docketChangesOnly = False
                Case "REINSTATED", "AMENDED"
                    _clearSentencing = False
                    _docketChangesOnly = True
            End Select
        End If

        'Find the other buttons on this form and make sure
        'that they are set to 'False'
        For Each ctrl As Control In pnlButtons.Controls
            ctl = TryCast(ctrl, LookupButton)

            ' Buttons are compared by Name, so only the clicked one stays selected, which gives
            ' single-choice behaviour like radio buttons.
            If ctl IsNot Nothing Then
                'don't set selected to 'False' if it is the control that
                'fired this click event!!!!
                If ctl.Name <> button.Name Then
                    ctl.Selected = False
                End If
            End If
        Next

        button.Selected = True

        'release memory
        button = Nothing
        ctl = Nothing

    End Sub

    ''' <summary>
    ''' A selection anywhere in the panel means OK; with none, the dialog closes as Cancel, just as
    ''' the Cancel button does.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim selected As Boolean = False
        Dim button As LookupButton = Nothing

        For Each ctrl As Control In pnlButtons.Controls
            button = TryCast(ctrl, LookupButton)
            If button IsNot Nothing Then
                If button.Selected Then selected = True
            End If
        Next

        If selected Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

End Class
