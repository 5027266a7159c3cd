''' <summary>
''' Turns clicks on a grid of on-screen buttons into keyboard-like events for whatever control hosts
''' it. Character buttons share one handler that raises KeyPressed with the button's caption as the
''' character. Space, select-all, clear, the four arrows and Enter each have their own handler and
''' event. The class holds no state of its own, so events fire in the order the buttons are clicked.
''' </summary>
Public Class Keyboard

#Region "Public Events"
    ''' <summary>
    ''' Tells ArrowClick subscribers which arrow was pressed; Direction is set only through the
    ''' constructor.
    ''' </summary>
    Public Class DirectionEventArgs
        Inherits EventArgs
        Public ReadOnly Property Direction() As KeyDirection
        Public Sub New(ByVal dir As KeyDirection)
            ' Writes the hidden backing field of the ReadOnly auto-property, the only place its
            ' value can be set.
            _Direction = dir
        End Sub
    End Class
    ''' <summary>
    ''' Reuses the WinForms KeyPressEventArgs, so a subscriber can pass KeyChar to code written for
    ''' real key presses.
    ''' </summary>
    Public Event KeyPressed(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    Public Delegate Sub SelectAllEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SelectAll As SelectAllEventHandler
    Public Delegate Sub ClearAllEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ClearAll As ClearAllEventHandler
    Public Delegate Sub ArrowClickEventHandler(ByVal sender As Object, ByVal e As DirectionEventArgs)
    Public Event ArrowClick As ArrowClickEventHandler
    Public Delegate Sub EnterClickEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EnterClick As EnterClickEventHandler
#End Region

#Region "Private Variables"
    Public Enum KeyDirection
        Up
        Down
        Left
        Right
    End Enum
#End Region

    ''' <summary>
    ''' A new character button only sends input once its Click is added to this Handles list.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        btn1.Click, btn2.Click, btn3.Click, _
        GlassButton3.Click, _
        GlassButton4.Click, _
        GlassButton5.Click, _
        GlassButton6.Click, _
        GlassButton7.Click, _
        GlassButton8.Click, _
        GlassButton9.Click, _
        GlassButton10.Click, _
        GlassButton11.Click, _
        GlassButton13.Click, _
        GlassButton14.Click, _
        GlassButton15.Click, _
        GlassButton16.Click, _
        GlassButton17.Click, _
        GlassButton18.Click, _
        GlassButton19.Click, _
        GlassButton20.Click, _
        GlassButton21.Click, _
        GlassButton22.Click, _
        GlassButton24.Click, _
        GlassButton25.Click, _
        GlassButton26.Click, _
        GlassButton27.Click, _
        GlassButton28.Click, _
        GlassButton29.Click, _
        GlassButton30.Click, _
        GlassButton31.Click, _
        GlassButton32.Click, _
        GlassButton33.Click, _
        GlassButton34.Click, _
        GlassButton35.Click, _
        GlassButton36.Click, _
        GlassButton37.Click, _
        GlassButton38.Click, _
        GlassButton39.Click, _
        GlassButton40.Click, _
        GlassButton41.Click, _
        GlassButton42.Click, _
        GlassButton43.Click, _
        GlassButton44.Click, btnE.Click, _
        GlassButton47.Click, GlassButton48.Click
        ' The cast throws InvalidCastException if a listed control is not a Button or a subclass
        ' of it.
        Dim btn As Button = CType(sender, Button)
        ' Convert.ToChar(String) needs exactly one character: caption "A" sends 'A', while an
        ' empty or two-letter caption throws FormatException.
        Dim charToSend As Char = Convert.ToChar(btn.Text)

        RaiseEvent KeyPressed(Me, New KeyPressEventArgs(charToSend))
    End Sub

    Private Sub space_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpace.Click
        ' Sends a literal space whatever the space button's caption is.
        RaiseEvent KeyPressed(Me, New KeyPressEventArgs(Convert.ToChar(" ")))
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ' Forwards the original click EventArgs but puts the keyboard, not the button, in sender.
        RaiseEvent SelectAll(Me, e)
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        RaiseEvent ClearAll(Me, e)
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        RaiseEvent ArrowClick(Me, New DirectionEventArgs(KeyDirection.Up))
    End Sub

    ''' <summary>
    ''' The direction comes from the handler, not from the button's caption, so moving an arrow
    ''' means rewiring its Handles clause.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton52.Click
        RaiseEvent ArrowClick(Me, New DirectionEventArgs(KeyDirection.Down))
    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton51.Click
        RaiseEvent ArrowClick(Me, New DirectionEventArgs(KeyDirection.Right))
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton50.Click
        RaiseEvent ArrowClick(Me, New DirectionEventArgs(KeyDirection.Left))
    End Sub

    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Enter has its own event and sends no carriage-return character through KeyPressed.
        RaiseEvent EnterClick(Me, e)
    End Sub

End Class
