''' <summary>
''' Builds a new special event in a dialog. Each constructor creates a cEvent, optionally pre-filled
''' with type, times and court room, and SetupDisplay hosts a ucAddSpecialEvent bound to that same
''' object, so the user's edits land on it. OK checks its fields in order and closes only when all
''' pass. Cancel disposes it, so EventObject returns Nothing.
''' </summary>
Public Class frmAddSpecialEvent

#Region " Class Members "
   ''' <summary>
   ''' The event being edited, shared by reference with the hosted control; after an OK result the
   ''' caller takes it through EventObject.
   ''' </summary>
   Protected _EventObject As FENRIZA.Court.Business.cEvent = Nothing

#End Region

#Region " Constructors "

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Blank event: the type stays 0 and the times keep their default, so OK refuses it until the
      ' control fills them.
      _EventObject = New FENRIZA.Court.Business.cEvent(Nothing, Nothing)
      Me.SetupDisplay()

   End Sub

   Public Sub New(ByVal pEventTypeId As Integer, ByVal startDateTime As DateTime, _
      ByVal endDateTime As DateTime, ByVal pCourtRoomCode As String)

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      _EventObject = New FENRIZA.Court.Business.cEvent(Nothing, Nothing)
      Me._EventObject.EventTypeID = pEventTypeId
      Me._EventObject.StartDateTime = startDateTime
      Me._EventObject.EndDateTime = endDateTime
      Me._EventObject.CourtRoomCode = pCourtRoomCode

      Me.SetupDisplay()

   End Sub

#End Region

#Region " Properties "

   Public ReadOnly Property EventObject() As FENRIZA.Court.Business.cEvent
      Get
         Return _EventObject
      End Get
   End Property

   Public ReadOnly Property SpecialEventsControl() As FENRIZA.Court.Windows.ucAddSpecialEvent
      Get

         ' Returns the first ucAddSpecialEvent found in pnlTop, or Nothing if none has been added.
         For Each aControl As Control In Me.pnlTop.Controls
            If TypeOf aControl Is FENRIZA.Court.Windows.ucAddSpecialEvent Then
               Return CType(aControl, FENRIZA.Court.Windows.ucAddSpecialEvent)
            End If
         Next
         Return Nothing

      End Get
   End Property

#End Region

#Region " Private Methods "

   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

      ' An EventTypeID of 0 counts as no type chosen.
      If EventObject.EventTypeID = 0 Then
         MessageBox.Show("You must choose an event type first.", "Event Type Missing", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If

      If CourtGlobal.Globals.Settings.RequireSpecialEventCourtRoom Then
         ' A missing room or a LookupID of 0 or less fails, but only when the global setting
         ' demands a room.
         If EventObject.CourtRoom Is Nothing OrElse EventObject.CourtRoom.LookupID <= 0 Then
            MessageBox.Show("You must choose a court room.", "Event Court Room Invalid", _
               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
         End If
      End If

      ' In VB, comparing a DateTime to Nothing tests for the default value, meaning a time never
      ' set.
      If EventObject.StartDateTime = Nothing OrElse EventObject.EndDateTime = Nothing Then
         MessageBox.Show("You must choose an event start and end time first.", "Event Time Missing", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If

      ' Equal start and end times pass; only a start strictly after the end is rejected.
      If EventObject.StartDateTime > EventObject.EndDateTime Then
         MessageBox.Show("Your event start time is later than the end time.", "Event Time Invalid", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If

      Me.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()

   End Sub

   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

      If _EventObject IsNot Nothing Then
         _EventObject.Dispose()
      End If

      ' Cleared after disposal so a caller that ignores the Cancel result gets Nothing rather than
      ' a disposed event.
      _EventObject = Nothing

      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Close()

   End Sub

   Private Sub frmAddSpecialEvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

   End Sub

   Private Sub SetupDisplay()

      Dim eventControl As ucAddSpecialEvent = New FENRIZA.Court.Windows.ucAddSpecialEvent(Me._EventObject)
      eventControl.Visible = True
      eventControl.Dock = DockStyle.Fill
      pnlTop.Controls.Add(eventControl)

   End Sub

#End Region

End Class
