' Flashes a control's background yellow on a worker thread, then puts the original color back and
' reports completion through an event that carries the worker's GUID. The constructor wires DoWork
' to StartWork and RunWorkerCompleted to Finished, so a caller only builds it with the target
' control and calls RunWorkerAsync. Every read or write of the control goes through Invoke,
' because StartWork runs off the UI thread.
Imports FENRIZA.Court.Business
Public Class ChangeBackColorBackgroundWorker
  Inherits System.ComponentModel.BackgroundWorker
  Implements IPTGBackGroundWorker

  Private mycontrol As Windows.Forms.Control = Nothing

  Public Sub New(ByVal thiscontrol As Windows.Forms.Control)
    MyBase.New()
    AddHandler Me.DoWork, AddressOf StartWork
    AddHandler Me.RunWorkerCompleted, AddressOf Finished
    mycontrol = thiscontrol
  End Sub

  Private Sub StartWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
    ' The current color is read on the UI thread before anything changes, so the restore below
    ' returns the control to exactly this value.
    Dim colorSave As Color = CType(mycontrol.Invoke(New Func(Of Color)(Function() mycontrol.BackColor)), Color)
    Try
      mycontrol.Invoke(New Windows.Forms.MethodInvoker(Sub() mycontrol.BackColor = Color.Yellow))
    Catch
    End Try
    Dim timer As New Stopwatch
    timer.Start()
    ' Sleeping in one-second steps against a two-second check keeps the color yellow for about two
    ' seconds: roughly 1000 ms pass after the first sleep and roughly 2000 after the second, and
    ' then the loop ends.
    Do While timer.ElapsedMilliseconds < 2000
      System.Threading.Thread.Sleep(1000)
    Loop
    timer.Stop()
    Try
      mycontrol.Invoke(New Windows.Forms.MethodInvoker(Sub() mycontrol.BackColor = colorSave))
    Catch
    End Try

    mycontrol.Invoke(New Windows.Forms.MethodInvoker(Sub() mycontrol.Refresh()))

  End Sub

  Private Sub Finished(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
    ' Runs after DoWork returns; the GUID lets a listener tell which worker finished.
    RaiseEvent WorkIsCompleted(GUID, EventArgs.Empty)
  End Sub

  Public Shadows Sub Dispose() Implements IPTGBackGroundWorker.Dispose
    GUID = Nothing
    mycontrol = Nothing
    RemoveHandler Me.DoWork, AddressOf StartWork
    MyBase.Dispose()
  End Sub

  Private _globals As cGlobal = Nothing
  Private _guid As Guid = Nothing

  Public Event WorkIsCompleted(ByVal objGuid As Guid, ByVal e As EventArgs) Implements IPTGBackGroundWorker.WorkIsCompleted

  Public Property Globals As cGlobal Implements IPTGBackGroundWorker.Globals
    Get
      Return _globals
    End Get
    Set(value As cGlobal)
      _globals = value
    End Set
  End Property

  Public Property GUID As Guid Implements IPTGBackGroundWorker.GUID
    Get
      Return _guid
    End Get
    Set(value As Guid)
      _guid = value
    End Set
  End Property
End Class
