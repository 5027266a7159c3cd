''' <summary>
''' Shows two stacked labels: the first has a bolder font and the second a smaller one, and the
''' control's text, font and colour properties are copied onto them. When the mouse enters the
''' control or either label, the background is swapped to a highlight colour, and when it leaves,
''' OriginalBackColor is restored. A click on any of the three is forwarded to the
''' ToolStripControlHost, if one has been assigned. The owner should set OriginalBackColor to the
''' control's normal colour, because leaving always writes that value back.
''' </summary>
Public Class DoubleLabel

    Public Sub New()
        'This control has two labels on it for hosting in a tool bar 
        'The first label is bolder and the second smaller to separate out
        'two line text more easily.

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub


    ''' <summary>
    ''' The text is cached here and also copied into the label, so the getter returns whatever was
    ''' last assigned, even if the label's text was later changed directly.
    ''' </summary>
    Private _firstLineText As String = String.Empty
    Private _secondLineText As String = String.Empty
    ''' <summary>
    ''' Assigned by the owner after it wraps this control. While it is Nothing, clicks do nothing.
    ''' </summary>
    Private _host As ToolStripControlHost = Nothing
    ''' <summary>
    ''' This is the colour restored on mouse leave, and it is not taken from the current BackColor.
    ''' It defaults to AliceBlue, so a control with a different normal colour must set this value,
    ''' or it turns AliceBlue after the first hover.
    ''' </summary>
    Private _originalBackColor As Color = Color.AliceBlue

    Public Property FirstLineText() As String
        Get
            Return _firstLineText
        End Get
        Set(ByVal value As String)
            _firstLineText = value
            Me.FirstLine.Text = value
        End Set
    End Property

    Public Property SecondLineText() As String
        Get
            Return _secondLineText
        End Get
        Set(ByVal value As String)
            _secondLineText = value
            Me.SecondLine.Text = value
        End Set
    End Property

    Public Property ToolStripHost() As ToolStripControlHost
        Get
            Return _host
        End Get
        Set(ByVal value As ToolStripControlHost)
            _host = value
        End Set
    End Property

    Public Overrides Property Font() As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As Font)
            'Needed for on form initialization
            Me.FirstLine.Font = New Font(value.FontFamily, value.Size + 1, FontStyle.Bold)
            ' The first label gets a new font that is one point larger and bold (8.25 pt Regular
            ' becomes 9.25 pt Bold). The second label uses the given font unchanged.
            Me.SecondLine.Font = value
            MyBase.Font = value
        End Set
    End Property

    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' Both labels are recoloured explicitly, so the highlight shows across the whole
            ' control and not just around the edges of the labels.
            Me.FirstLine.BackColor = value
            Me.SecondLine.BackColor = value
            MyBase.BackColor = value
        End Set
    End Property

    Public Overrides Property ForeColor() As System.Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.FirstLine.ForeColor = value
            Me.SecondLine.ForeColor = value
            MyBase.ForeColor = value
        End Set
    End Property

    Public Property OriginalBackColor() As Color
        Get
            Return _originalBackColor
        End Get
        Set(ByVal value As Color)
            _originalBackColor = value
        End Set
    End Property

    Private Sub ClickHost()
        If _host IsNot Nothing Then
            _host.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Clears the host reference so that a disposed control no longer holds on to its tool strip
    ''' wrapper.
    ''' </summary>
    Private Sub DoubleLabel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        'In case of memory leak
        _host = Nothing
    End Sub

    ''' <summary>
    ''' The labels sit on top of the control, so their enter, leave and click events are routed to
    ''' the same handlers as the control's own events.
    ''' </summary>
    Private Sub FirstLine_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, FirstLine.MouseEnter, SecondLine.MouseEnter
        Me.HighLight()
    End Sub

    Private Sub DoubleLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, FirstLine.MouseClick, SecondLine.MouseClick
        Me.ClickHost()
    End Sub

    Private Sub DoubleLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, FirstLine.MouseLeave, SecondLine.MouseLeave
        Me.ResetHighLight()
    End Sub

    Private Sub HighLight()
        ' The highlight always differs from the normal colour. A Wheat control highlights as
        ' AliceBlue, and any other control highlights as Wheat.
        If OriginalBackColor = Color.Wheat Then
            Me.BackColor = Color.AliceBlue
        Else
            Me.BackColor = Color.Wheat
        End If
    End Sub

    Private Sub ResetHighLight()
        Me.BackColor = OriginalBackColor
        ' Invalidate followed by Update repaints the control immediately, so the highlight does
        ' not linger until the next paint cycle.
        Me.Invalidate()
        Me.Update()
    End Sub

End Class
