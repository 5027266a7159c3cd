' Extends TextBox to raise a cancellable PasteRequested event before each paste. When NumericOnly
' is set, it also filters pasted text and keystrokes using AllowNegative and AllowFloatingPoint.
' WndProc intercepts the paste message and lets handlers cancel it. It then checks the clipboard
' text and either lets the base paste run, beeps, or replaces the whole Text with a corrected
' value. The KeyPress handler applies the same settings to typed characters.
Imports System.ComponentModel
<Description("Just a textbox that provides a paste event to allow override of paste operations"), ToolboxBitmap(GetType(FENRIZATextboxWithPasteEvent), "FENRIZATextbox.bmp")> _
Public Class FENRIZATextboxWithPasteEvent
    Inherits System.Windows.Forms.TextBox

    Protected _NumericOnly As Boolean = False
    Protected _AllowFloatingPoint As Boolean = True
    Protected _AllowNegative As Boolean = True

    Protected Const WM_PASTE As Integer = &H302 ' From WinUser.h H302

    Public Sub New()
    End Sub

    <DefaultValue(False), _
    Category("FENRIZA"), _
    Description("If True only allows numeric input")> _
    Public Property NumericOnly() As Boolean
        Get
            Return _NumericOnly
        End Get
        Set(ByVal value As Boolean)
            _NumericOnly = value
        End Set
    End Property

    <DefaultValue(True), _
   Category("FENRIZA"), _
   Description("If True allows floating point (numbers with decimals)")> _
    Public Property AllowFloatingPoint() As Boolean
        Get
            Return _AllowFloatingPoint
        End Get
        Set(ByVal value As Boolean)
            _AllowFloatingPoint = value
        End Set
    End Property
    <DefaultValue(True), _
    Category("FENRIZA"), _
    Description("If True allows negative numbers ")> _
    Public Property AllowNegative() As Boolean
        Get
            Return _AllowNegative
        End Get
        Set(ByVal value As Boolean)
            _AllowNegative = value
        End Set
    End Property
    <Description("Paste about to occur, allows cancelling or custom paste handling")> _
   Event PasteRequested As CancelEventHandler


    ''' <summary>
    ''' Only the paste message is intercepted; all other messages go straight to the base TextBox.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim base_SetUpFromWndProc As Boolean = True

        Select Case (m.Msg)
            Case FENRIZATextboxWithPasteEvent.WM_PASTE
                Dim ceaPaste As New System.ComponentModel.CancelEventArgs()
                ' Handlers run first and may cancel. A cancelled paste skips the numeric checks
                ' below, and they can only set Cancel, never clear it.
                RaiseEvent PasteRequested(Me, ceaPaste)
                If NumericOnly AndAlso Not ceaPaste.Cancel Then
                    'could throw a non-numeric error for them or auto fix this
                    Dim TextFromClipBoard As String
                    TextFromClipBoard = System.Windows.Forms.Clipboard.GetText()
                    ' Non-numeric clipboard text is refused with a beep, and the text is left
                    ' unchanged.
                    If IsNumeric(TextFromClipBoard) = False Then
                        ceaPaste.Cancel = True
                        Beep()
                    Else
                        Dim IsError As Boolean = False
                        Dim s As Decimal = FENRIZALib.Conversion.CDecFromObj(TextFromClipBoard)
                        ' With negatives disallowed, the value is made positive, so "-5" becomes
                        ' "5" and is marked as corrected.
                        If Not AllowNegative AndAlso s < 0 Then
                            s = System.Math.Abs(s)
                            TextFromClipBoard = s.ToString
                            IsError = True
                        End If
                        ' With decimals disallowed, the CIntFromObj text replaces the value, and
                        ' any difference from the current text counts as a correction.
                        If AllowFloatingPoint = False Then
                            Dim IntText As String = FENRIZALib.Conversion.CIntFromObj(s).ToString()
                            If IntText <> TextFromClipBoard Then IsError = True
                            TextFromClipBoard = IntText
                        End If
                        ' A corrected value replaces the entire Text instead of being inserted at
                        ' the caret, and the base paste is cancelled.
                        If IsError = True Then
                            Me.Text = TextFromClipBoard
                            ceaPaste.Cancel = True
                        End If

                    End If
                End If
                ' The base paste runs only when neither a handler nor the checks cancelled it.
                base_SetUpFromWndProc = Not ceaPaste.Cancel
        End Select
        If base_SetUpFromWndProc Then
            Call MyBase.WndProc(m)
        End If

    End Sub

    Private Sub FENRIZATextboxWithPasteEvent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If NumericOnly Then
            ' Codes 48 to 57 are the digits 0 to 9; "-" and "." pass only when their setting
            ' allows them, and any other character is suppressed.
            If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
                e.Handled = False
            ElseIf e.KeyChar = "-" AndAlso AllowNegative Then
                e.Handled = False
            ElseIf e.KeyChar = "." AndAlso AllowFloatingPoint Then
                e.Handled = False
            Else
                e.Handled = True
            End If
            ' Backspace is let through after the checks above, so deleting still works in numeric
            ' mode.
            Select Case e.KeyChar
                Case vbBack
                    e.Handled = False
            End Select
        End If
    End Sub
End Class
