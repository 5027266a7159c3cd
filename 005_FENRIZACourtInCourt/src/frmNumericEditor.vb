' Modal dialog that hosts a touch number pad and closes with OK once the pad reports a finished
' term. The pad is created on first access to NumberPad and docked into pnlTop. Both constructors
' call SetupNumberPad after InitializeComponent, so the panel exists first and the pad is built
' before EnteredValue reads it.
Imports FENRIZA.Court.CourtControls

Public Class frmNumericEditor

  Private WithEvents _numberPad As CourtControls.Touch.ucNumberPad
  Private _title As String = ""

  Private ReadOnly Property NumberPad() As CourtControls.Touch.ucNumberPad
    Get
      ' Because creation is lazy, the pad is added to pnlTop only once, however often the property
      ' is read.
      If _numberPad Is Nothing Then
        _numberPad = New CourtControls.Touch.ucNumberPad()
        _numberPad.DisplayMode = Touch.ucNumberPad.NumberPadDisplayMode.TermDialog
        _numberPad.Dock = DockStyle.Fill
        _numberPad.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlTop.Controls.Add(_numberPad)
      End If
      Return _numberPad
    End Get
  End Property

  Public ReadOnly Property EnteredValue() As Decimal
    Get
      Return _numberPad.CourtCosts
    End Get
  End Property

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    SetupNumberPad()
  End Sub

  Public Sub New(ByVal title As String)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _title = title
    SetupNumberPad()
  End Sub

  Private Sub SetupNumberPad()
    NumberPad.Title = _title
  End Sub

  Private Sub RemoveHandlers()
  End Sub

  Private Sub DisposeMyStuff()

    If Me.pnlTop IsNot Nothing Then
      If Not Me.pnlTop.Disposing AndAlso Not Me.pnlTop.IsDisposed Then
        If Me.pnlTop.Controls IsNot Nothing AndAlso _
                Me.pnlTop.Controls.Count > 0 Then
          ' Each child of pnlTop is taken out of the panel and disposed; nothing is done when the
          ' panel is missing or already being disposed.
          For Each ctl As Control In Me.pnlTop.Controls
            pnlTop.Controls.Remove(ctl)
            ctl.Dispose()
          Next
        End If
      End If
    End If

  End Sub

  Private Sub NumberPad_TermChanged() Handles _numberPad.TermChanged
    ' Setting DialogResult before Close makes ShowDialog return OK to the caller.
    DialogResult = Windows.Forms.DialogResult.OK

    Me.Close()
  End Sub
End Class
