' Shows a progress window that runs one of two supplied delegates, a Word-document generator or a
' primary-party merge, either on a BackgroundWorker or directly on the calling thread.
' StartProgress, Increment and ChangeMessage update the bar and label, using Invoke when called
' off the UI thread, and the merge delegate receives them as callbacks. The constructor decides
' which delegate the window holds, and so which Start method does anything. Background runs finish
' in RunWorkerCompleted, while the synchronous merge finishes inline. A shared counter tracks
' merge windows still in progress, and user attempts to close are cancelled until the work ends.
Imports FENRIZA.Court.Business

Public Class frmProgress

  Private _delProcedure As delCreateWordDocs = Nothing
  Private _delMerge As delMergePrimaryParties = Nothing

  ''' <summary>
  ''' Blocks user closing until set; it is set when a merge finishes, and briefly by ForceClose.
  ''' </summary>
  Private _allowclose As Boolean = False


  Sub New(ByVal AddressToStart As delCreateWordDocs)
    InitializeComponent()
    _delProcedure = AddressToStart
  End Sub

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  Sub New(ByVal AddressToStart As delMergePrimaryParties)
    InitializeComponent()
    _delMerge = AddressToStart
    ' Each merge window adds one to the shared count, which is taken back when its merge ends, in
    ' StartPrimaryPartyMerge or in RunWorkerCompleted.
    MergingCount += 1
  End Sub

  Private WithEvents _backgroundWorker As System.ComponentModel.BackgroundWorker = Nothing
  Private _filename As String = String.Empty

  Private fromParty As cParty = Nothing
  Private toParty As cParty = Nothing
  Private loggedInID As Integer = 0
  Private historyID As Integer = 0
  Private connection As String = String.Empty
  Private mergefailureText As String = String.Empty

  Public ReadOnly Property AllowClose() As Boolean
    Get
      Return _allowclose
    End Get
  End Property

  ''' <summary>
  ''' Shared by all instances, so it counts unfinished merges across every open progress window.
  ''' </summary>
  Private Shared _mergecount As Integer = 0
  Public Shared Property MergingCount() As Integer
    Get
      Return _mergecount
    End Get
    Set(ByVal value As Integer)
      _mergecount = value
      Dim b As Integer = _mergecount
    End Set
  End Property

  Public Sub StartProgress(ByVal pMessage As String, ByVal pMaxValue As Integer, Optional ByVal pMinValue As Integer = 0)
    ' A maximum below the minimum is ignored entirely and the window is not shown. For example,
    ' StartProgress("Loading", 10) gives a range of 0 to 10 with the bar at 0.
    If pMaxValue >= pMinValue Then
      If Me.InvokeRequired Then
        Me.Invoke(Sub()
                    Me.lblMessage.Text = pMessage
                    Me.pbProgress.Minimum = pMinValue
                    Me.pbProgress.Maximum = pMaxValue
                    Me.pbProgress.Value = pMinValue
                    Me.pbProgress.Refresh()
                    Me.lblMessage.Refresh()
                    Me.Show()
                    Me.Focus()
                  End Sub)
      Else
        Me.lblMessage.Text = pMessage
        Me.pbProgress.Minimum = pMinValue
        Me.pbProgress.Maximum = pMaxValue
        Me.pbProgress.Value = pMinValue
        Me.pbProgress.Refresh()
        Me.lblMessage.Refresh()
        Me.Show()
        Me.Focus()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Reached from the worker thread through the delegate, hence the Invoke. ProgressBar.Increment
  ''' stops at Maximum, so three calls of 4 on a 0 to 10 range end at 10.
  ''' </summary>
  Public Sub Increment(ByVal pAmount As Integer)
    If Me.InvokeRequired Then
      Me.Invoke(Sub()
                  Me.pbProgress.Increment(pAmount)
                  Me.pbProgress.Refresh()
                End Sub)
    Else
      Me.pbProgress.Increment(pAmount)
      Me.pbProgress.Refresh()
    End If
  End Sub

  Public Sub ChangeMessage(ByVal pMessage As String)
    If Me.InvokeRequired Then
      Me.Invoke(Sub()
                  Me.lblMessage.Text = pMessage
                  Me.lblMessage.Refresh()
                  Me.Refresh()
                  ' DoEvents runs only for windows without a Word-document delegate, such as the
                  ' synchronous merge, where the busy UI thread would otherwise not repaint the
                  ' label.
                  If _delProcedure Is Nothing Then
                    System.Windows.Forms.Application.DoEvents()
                  End If
                End Sub)
    Else
      Me.lblMessage.Text = pMessage
      Me.lblMessage.Refresh()
      Me.Refresh()
      If _delProcedure Is Nothing Then
        System.Windows.Forms.Application.DoEvents()
      End If
    End If
  End Sub

  Public Sub StartCreateWordDocs(ByVal pfilename As String)
    _filename = pfilename
    If Not _delProcedure Is Nothing Then
      _backgroundWorker = New System.ComponentModel.BackgroundWorker()

      AddHandler _backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork_Appeal

      _backgroundWorker.RunWorkerAsync()
    End If
  End Sub

  Public Sub StartPrimaryPartyMergeAsync(ByVal fromPartyID As Integer, ByVal ToPartyID As Integer)
    If Not _delMerge Is Nothing Then
      _backgroundWorker = New System.ComponentModel.BackgroundWorker()

      AddHandler _backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork_Merge

      ' The parties, user IDs and connection string are read here on the calling thread and only
      ' handed to the delegate when the worker runs it.
      fromParty = New cParty(Globals.Database, Globals)
      fromParty.Load(fromPartyID)

      toParty = New cParty(Globals.Database, Globals)
      toParty.Load(ToPartyID)

      loggedInID = Globals.Database.CurrentUser.PartyID
      historyID = Globals.Database.CurrentUser.LoginHistoryID
      connection = Globals.Database.GetConnectionStringFull()

      _backgroundWorker.RunWorkerAsync()
    Else
      mergefailureText = "Merge delegate is nothing !"
    End If
  End Sub

  Public Sub StartPrimaryPartyMerge(ByVal fromPartyID As Integer, ByVal ToPartyID As Integer)
    If Not _delMerge Is Nothing Then
      _backgroundWorker = New System.ComponentModel.BackgroundWorker()

      AddHandler _backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork_Merge

      fromParty = New cParty(Globals.Database, Globals)
      fromParty.Load(fromPartyID)

      toParty = New cParty(Globals.Database, Globals)
      toParty.Load(ToPartyID)

      loggedInID = Globals.Database.CurrentUser.PartyID
      historyID = Globals.Database.CurrentUser.LoginHistoryID
      connection = Globals.Database.GetConnectionStringFull()

      ' This runs on the calling thread, so the callbacks take their non-Invoke branches. No
      ' RunWorkerCompleted fires on this path, so this method lifts the close block and lowers the
      ' merge count itself.
      mergefailureText = _delMerge(fromParty, toParty, AddressOf StartProgress, AddressOf Increment, AddressOf ChangeMessage, loggedInID, historyID, connection)
      _allowclose = True
      MergingCount -= 1
    End If
    Me.Show()
    Me.BringToFront()
    ' A non-empty return from the merge delegate is treated as a failure message.
    If mergefailureText.Length > 0 Then
      MessageBox.Show(mergefailureText, "Problems with Merge", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  Private Sub frmProgress_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
    If fromParty IsNot Nothing Then
      fromParty.Dispose()
      fromParty = Nothing
    End If
    If toParty IsNot Nothing Then
      toParty.Dispose()
      toParty = Nothing
    End If

    ' Both DoWork handlers are removed because either one may be attached; removing a handler that
    ' is not attached has no effect.
    If _backgroundWorker IsNot Nothing Then
      RemoveHandler _backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork_Appeal
      RemoveHandler _backgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork_Merge
      _backgroundWorker.Dispose()
      _backgroundWorker = Nothing
    End If

    _delProcedure = Nothing
    _delMerge = Nothing
  End Sub

  Private Sub FormProgress_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Only user-initiated closes are cancelled; closes with other reasons, such as Windows
    ' shutdown, still go through.
    If e.CloseReason = CloseReason.UserClosing And _allowclose = False Then
      e.Cancel = True
    End If
  End Sub

  Public Sub ForceClose()
    ' Close raises FormClosing, so the flag is lifted just for this call and then restored, which
    ' keeps later user closes blocked.
    _allowclose = True
    Me.Close()
    _allowclose = False
  End Sub

  Private Sub BackgroundWorker_DoWork_Appeal(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
    _delProcedure(_filename)
  End Sub
  Private Sub BackgroundWorker_DoWork_Merge(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
    mergefailureText = _delMerge(fromParty, toParty, AddressOf StartProgress, AddressOf Increment, AddressOf ChangeMessage, loggedInID, historyID, connection)
  End Sub

  Private Sub _backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _backgroundWorker.RunWorkerCompleted

    Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
    RemoveHandler worker.DoWork, AddressOf BackgroundWorker_DoWork_Appeal
    RemoveHandler worker.DoWork, AddressOf BackgroundWorker_DoWork_Merge


    ' An exception thrown by the delegate becomes the failure text, so the merge dialog reports
    ' it.
    If e.Error IsNot Nothing Then
      mergefailureText = e.Error.Message
    End If
    ' Only a merge window reaches the code below. A Word-document run reports any error and then
    ' closes, bypassing the user-close block.
    If _delMerge Is Nothing Then
      If e.Error IsNot Nothing Then
        MessageBox.Show(e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      ForceClose()
      Exit Sub
    End If
    ' Balances the increment made in the merge constructor.
    MergingCount -= 1
    Dim c As Integer = MergingCount
    _allowclose = True
    Me.Show()
    Me.BringToFront()
    ' On failure the window stays open, now closable, behind the message; on success it closes
    ' itself.
    If mergefailureText.Length > 0 Then
      MessageBox.Show(mergefailureText, "Problems with Merge", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Else
      MessageBox.Show("Merge is complete!", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Me.Close()
    End If

  End Sub

  ''' <summary>
  ''' Attaches a merge delegate after construction without changing MergingCount.
  ''' </summary>
  Public Sub SetMergeDelegate(ByVal pdel As delMergePrimaryParties)
    _delMerge = pdel
  End Sub

End Class
