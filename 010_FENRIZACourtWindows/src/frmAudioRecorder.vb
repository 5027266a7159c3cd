' Records, plays back, lists and deletes audio recordings for one case event by driving an
' external recorder and player application through COM objects. The constructor fills the header
' labels and loads the event's recordings into the grid, and each row carries its cDocument in
' UserData. Record starts a new recording file. Stop ends it, passes the file to the event to
' save, and appends the returned document to the grid. Playback opens a temporary copy of the
' stored file, and the _pause and _pauseId fields let Play switch between pausing and resuming one
' recording.
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo

Public Class frmAudioRecorder

    Private _caseEvent As cCaseEvent
    ''' <summary>
    ''' Shared by every instance of the form, so the player executable is launched at most once per
    ''' process. The flag is set even when neither install path exists.
    ''' </summary>
    Private Shared PlayerOpened As Boolean = False
    ''' <summary>
    ''' Set when Play stops a running playback. Together with _pauseId it makes the next Play resume
    ''' instead of reopening, but only for the same DocumentID.
    ''' </summary>
    Private _pause As Boolean = False
    Private _pauseId As Integer = 0
    ''' <summary>
    ''' Full path of the temporary copy opened in the player, or Nothing once DeleteTempPath has
    ''' removed it.
    ''' </summary>
    Private _tempPlayPath As String

    Public Sub New(caseEvent As cCaseEvent)
        _caseEvent = caseEvent
        InitializeComponent()
        ' These run after InitializeComponent because they write to the labels and grid it
        ' creates.
        LoadHeader()
        LoadRecordings()
    End Sub

    Private Sub Record()

        Dim dcRecorder As DCRecorderLib.DCRecorderCore = StartRecorder()

        Try
            _pause = False
            ' Removes any leftover playback copy before a new recording starts.
            DeleteTempPath()
            dcRecorder.CreateRecFile(Nothing)
            dcRecorder.StartRecord()
            lblAction.Text = "Recording"
        Catch ex As Exception
            ' The recorder's ErrorInfo is put in front of the original exception text so the
            ' caller sees both.
            Throw New Exception("Digital Court Recorder Error - " & dcRecorder.ErrorInfo & Environment.NewLine & ex.ToString)
        End Try

    End Sub

    Private Sub PlayRecording()

        Dim dcPlayer As DCPlayerLib.DCPlayerCore = StartPlayer()
        Dim sel As Row = GetSelectedItem()
        If sel IsNot Nothing Then
            Dim document As cDocument = sel.UserData
            Try
                ' Play works as a toggle. If document 42 is playing, Play stops it and stores 42
                ' in _pauseId. Play again with row 42 selected resumes with StartPlay(False),
                ' while any other row opens a new copy with StartPlay(True).
                If dcPlayer.Playing Then
                    dcPlayer.StopPlay()
                    _pause = True
                    _pauseId = document.DocumentID
                    lblAction.Text = "Paused"
                Else
                    If _pause AndAlso _pauseId = document.DocumentID Then
                        dcPlayer.StartPlay(False)
                        _pause = False
                        lblAction.Text = "Playing"
                    Else
                        _pause = False
                        DeleteTempPath()
                        ' A GUID file name in the temp folder gives each copy a distinct path, and
                        ' the player reads this copy rather than the file on the share.
                        _tempPlayPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".dcr")
                        System.IO.File.Copy(Path.Combine(document.DocumentShare, document.DocumentPath), _tempPlayPath, True)
                        dcPlayer.OpenFile(_tempPlayPath)
                        dcPlayer.StartPlay(True)
                        lblAction.Text = "Playing"
                    End If
                End If
            Catch ex As Exception
                Throw New Exception("Digital Court Recorder Error - " & dcPlayer.ErrorInfo & Environment.NewLine & ex.ToString)
            End Try
        End If

    End Sub

    Private Sub DeleteTempPath()
        ' Acts only when a path is stored and the file exists. Delete failures are ignored so the
        ' calling record, play or stop step still goes on.
        If Not String.IsNullOrEmpty(_tempPlayPath) AndAlso File.Exists(_tempPlayPath) Then
            Try
                File.Delete(_tempPlayPath)
            Catch
            End Try
            _tempPlayPath = Nothing
        End If
    End Sub

    Private Function StartRecorder() As DCRecorderLib.DCRecorderCore

        ' If not running open the app. Note we only see one at a time.
        If Process.GetProcessesByName("dcourtre").Length = 0 Then
            ' The recorder is launched only when no process named dcourtre is running, and the
            ' (x86) folder is tried first. If neither path exists, a message is shown and the COM
            ' object is still requested.
            If File.Exists("C:\Program Files (x86)\BISDigital\DigitalCourtRecorder\dcourtre.exe") Then
                Shell("C:\Program Files (x86)\BISDigital\DigitalCourtRecorder\dcourtre.exe", AppWinStyle.MinimizedFocus)
            ElseIf File.Exists("C:\Program Files\BISDigital\DigitalCourtRecorder\dcourtre.exe") Then
                Shell("C:\Program Files\BISDigital\DigitalCourtRecorder\dcourtre.exe", AppWinStyle.MinimizedFocus)
            Else
                MessageBox.Show("Digital Recorder is not installed correctly.", "Digital Recorder Error")
            End If
        End If

        ' CreateObject binds late by ProgID and returns a new object on each call.
        Return CreateObject("DCRecorderLib.DCRecorderCore")
    End Function

    Private Function StartPlayer() As DCPlayerLib.DCPlayerCore

        ' Unlike the recorder, the player launch depends on the shared flag and not on a process
        ' check.
        If Not PlayerOpened Then
            PlayerOpened = True

            ' If not running open the app. Note we only see one at a time.
            If File.Exists("C:\Program Files (x86)\BISDigital\DigitalCourtPlayer\dcourtpe.exe") Then
                Shell("C:\Program Files (x86)\BISDigital\DigitalCourtPlayer\dcourtpe.exe", AppWinStyle.MinimizedFocus)
            ElseIf File.Exists("C:\Program Files\BISDigital\DigitalCourtPlayer\dcourtpe.exe") Then
                Shell("C:\Program Files\BISDigital\DigitalCourtPlayer\dcourtpe.exe", AppWinStyle.MinimizedFocus)
            Else
                MessageBox.Show("Digital Player is not installed correctly.", "Digital Player Error")
            End If
        End If

        Return CreateObject("DCPlayerLib.DCPlayerCore")
    End Function

    Private Sub StopRecordOrPlay()
        _pause = False
        Dim dcRecord As DCRecorderLib.DCRecorderCore = StartRecorder()
        Dim dcPlayer As DCPlayerLib.DCPlayerCore = StartPlayer()
        Dim isRecording As Boolean = False

        Dim recName As String = Nothing
        Try
            ' Recording is checked first, so playback is left alone while a recording is running.
            ' The label checks let a paused player, which no longer reports Playing, still have
            ' its file closed.
            If dcRecord.Recording Then
                isRecording = True
                ' The file name is read before StopRecord so the finished file can be saved
                ' afterwards.
                recName = dcRecord.NameRecFile
                dcRecord.StopRecord()
            ElseIf dcPlayer.Playing OrElse lblAction.Text = "Playing" OrElse lblAction.Text = "Paused" Then
                dcPlayer.StopPlay()
                dcPlayer.CloseFile(False)
            End If
            lblAction.Text = String.Empty
        Catch ex As Exception
            Throw New Exception("Digital Court Recorder Error - " & dcRecord.ErrorInfo & Environment.NewLine & ex.ToString)
        End Try

        ' Saving happens outside the Try, and only when a recording was stopped and its named file
        ' exists. The document is added to the grid before the recording file is closed.
        If isRecording AndAlso Not String.IsNullOrEmpty(recName) AndAlso File.Exists(recName) Then
            Dim doc As cDocument = _caseEvent.SaveRecording(recName)
            AddRecording(doc)
            dcRecord.CloseRecFile(False)
        End If
        DeleteTempPath()

    End Sub

    Private Sub LoadRecordings()
        ' Setting Count to 1 leaves only the header row, so a reload does not duplicate rows.
        fg.Rows.Count = 1
        Dim recordings As cDocuments = _caseEvent.GetRecordings

        For Each r As cDocument In recordings
            AddRecording(r)
        Next

    End Sub

    Private Sub AddRecording(r As cDocument)
        Dim newRow As Row = fg.Rows.Add()
        Dim recPath As String = Path.Combine(r.DocumentShare, r.DocumentPath)
        ' Columns are 0 file name, 1 creator display name or empty when unknown, 2 creation date,
        ' 3 document ID and 4 full path. UserData keeps the document for Play and Delete.
        newRow(0) = Path.GetFileName(recPath)
        Dim user As cParty = Globals.PartyUsers.GetByPartyID(r.CreateByUserID)
        newRow(1) = If(user IsNot Nothing, user.DisplayName, String.Empty)
        newRow(2) = r.CreateDate
        newRow(3) = r.DocumentID
        newRow(4) = recPath
        newRow.UserData = r
    End Sub

    Private Sub LoadHeader()
        lblCaseInfo.Text = _caseEvent.ParentCase.CaseNumber & " - " & _caseEvent.ParentCase.CaseStyle
        lblEventInfo.Text = _caseEvent.Judge.DisplayName & " - " & _caseEvent.EventTypeDescription & " on " & _caseEvent.CaseStartDateTime.ToShortDateString & " (" & _caseEvent.CaseStartDateTime.ToString("hh:mm tt") & ")"
        ' The reason code is looked up in the AppearanceReason group, and the label stays empty
        ' when there is no match.
        Dim rsn As cLookup = Globals.Lookups.GetByCodeLookupGroup(_caseEvent.AppearanceReason, "AppearanceReason")
        lblReason.Text = If(rsn IsNot Nothing, rsn.Description, String.Empty)

        ' Update the Form Title Bar
        Me.Text = _caseEvent.ParentCase.CaseNumber & " - " & lblEventInfo.Text
    End Sub

    Private Function GetSelectedItem() As Row
        ' Returns the non-fixed row whose index equals the selection's top row. With a multi-row
        ' selection only the top row counts, and Nothing is returned when the selection is on a
        ' fixed row.
        For Each r As Row In fg.Rows
            If r.Index >= fg.Rows.Fixed Then
                ' See if the selected row
                If r.Index = fg.Selection.TopRow Then
                    Return r
                End If
            End If
        Next
        Return Nothing
    End Function

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        'If the event is selected from the grid
        Dim selectedRow As Row = GetSelectedItem()
        If selectedRow IsNot Nothing Then

            ' Delete the selected item
            Dim doc As cDocument = selectedRow.UserData
            ' Nothing changes unless the user answers Yes. The document is then deleted through
            ' the event before its grid row is removed.
            If MessageBox.Show("Are you sure you want to delete this Recording?", "Delete Recording", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then

                'Delete the Recording
                _caseEvent.DeleteRecording(doc)

                'Remove from the Grid
                fg.RemoveItem(selectedRow.Index)

            End If
        Else
            'No event exist in the grid
            MessageBox.Show("Please select a Recording before attempting to Delete.", "No Recording Selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    Private Sub btnRecord_Click(sender As Object, e As EventArgs) Handles btnRecord.Click
        Record()
    End Sub

    Private Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
        PlayRecording()
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        StopRecordOrPlay()
    End Sub
End Class
