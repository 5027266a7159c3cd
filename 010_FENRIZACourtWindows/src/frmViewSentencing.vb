' Shows the sentences of one case charge in a read-only dialog. The constructor builds a
' ucCaseChargeSenteces from the charge and the optional court and case type ids, and docks it to
' fill pnlBase. Load brings the control to the front and marks the form read-only.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo

Public Class frmViewSentencing
   Inherits FENRIZAForm

   Public Sub New(pcasecharge As cCaseCharge,
                  Optional pcourttypeid As Int32 = 0,
                  Optional pcasetypeid As Int32 = 0)
      MyBase.New()

      ' This call is required by the Windows Form Designer.
      Me.InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Me._ccsentencingControl = New ucCaseChargeSenteces(pcasecharge, pcourttypeid, pcasetypeid, True)
      Me.SentecesControl.Dock = DockStyle.Fill
      Me.pnlBase.Controls.Add(Me.SentecesControl)
   End Sub

   ' ##### Properties (Public and Private) #####
   Private _ccsentencingControl As ucCaseChargeSenteces = Nothing
   Private ReadOnly Property SentecesControl() As ucCaseChargeSenteces
      Get
         Return Me._ccsentencingControl
      End Get
   End Property

   ' ##### Events #####
   Private Sub frmViewSentencing_Load(sender As Object, e As System.EventArgs) Handles Me.Load
      Me.SentecesControl.BringToFront()
      Me.ReadOnly = True
   End Sub

   Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
      ' The control is cleared first, and setting the result then closes the dialog.
      Me.SentecesControl.ClearControl()
      Me.DialogResult = DialogResult.OK
   End Sub
End Class
