' Verifies a batch's citations and, when none already exist, creates the batch and uploads it, all
' driven from the form's Shown event on the UI thread. CheckCitations queries each citation number
' and raises CitationExists for each one. Only when every citation is new does StartProcess create
' the batch record, copy its ID, dates, sequence and e-citation flag back onto the held batch, and
' call UploadBatch. Progress messages go through the private DisplayMessage event, whose handler
' updates the label, advances the bar, pumps messages and pauses a second. All problem text
' collects in one shared error buffer, and any text in it makes the dialog close with Cancel
' rather than OK.
Imports CitationScanTransmitter.Core
Imports CitationScanTransmitterInternal.Business
Imports fenriza.cst.core

Public Class frmUploadBatch

    Private _batch As cBatch
    ''' <summary>
    ''' Shared by the citation check, the upload and the Shown handler; any text here turns the
    ''' closing result into Cancel.
    ''' </summary>
    Private ReadOnly _errors As New Text.StringBuilder

    ''' <summary>
    ''' Private so callers must supply a batch through the other constructor.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(batch As cBatch)
        Me.New()
        _batch = batch
    End Sub

    Public Property Batch() As cBatch
        Get
            Return _batch
        End Get
        Set
            _batch = Value
        End Set
    End Property

    Private Sub frmUploadBatch_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Windows.Forms.Application.UseWaitCursor = True

        Try
            StartProcess()
        Catch ex As Exception
            _errors.AppendLine(ex.Message)
            _errors.AppendLine(ex.StackTrace)
            ShowErrors()
        Finally
            ' Set visible in Finally so the user has a way to close the dialog after a failure as
            ' well as a success.
            btnOk.Visible = True
            Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Sub

    Private Sub StartProcess()
        With progress
            .Value = 0
            ' Each citation's verification message advances the bar by one, so the bar fills as
            ' the last citation is checked.
            .Maximum = _batch.Citations.Count
        End With

        If CheckCitations() Then
            'create the batch
            RaiseEvent DisplayMessage("Creating Batch", False)
            Dim newBatch = bBatch.CreateBatch(_batch.Agency, _batch.CreateBy, _batch.CountyBranchID, _
             _batch.OfficerID, _batch.ECitationBatch, Batch.IgnoreCheckDigit)
            'resync to get the batch id if all was created and copy the pieces over to the existing batch
            _batch.BatchID = newBatch.BatchID
            _batch.CreateDate = newBatch.CreateDate
            _batch.Sequence = newBatch.Sequence
            _batch.ECitationBatch = newBatch.ECitationBatch
            newBatch = Nothing

            With progress
                .Value = 0
                ' Three steps because UploadBatch raises up to three advancing messages; "Creating
                ' Batch" does not advance.
                .Maximum = 3
            End With

            UploadBatch()

            Windows.Forms.Application.UseWaitCursor = False
        Else
            Windows.Forms.Application.UseWaitCursor = False
            ShowErrors()
        End If
    End Sub

    Private Sub ShowErrors()
        MessageBox.Show(String.Concat("There were problems with the batch.", Environment.NewLine, _
                                      _errors.ToString), "Please Correct Batch Errors", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Function CheckCitations() As Boolean
        Dim ok As Boolean = True
        For Each citation As cCitation In _batch.Citations
            RaiseEvent DisplayMessage("Verifying Citation " & citation.CitationNumber, True)
            ' The reply is split on pipes, and its second field is parsed as a Boolean that says
            ' whether the number already exists.
            Dim exists = Convert.ToBoolean(bCitation.CheckCitation(citation.CitationNumber, _
             _batch.IgnoreCheckDigit).Split("|".ToCharArray)(1))
            ' And keeps ok False once any citation exists, while the loop goes on so every
            ' existing number is reported; with the second of three existing, ok runs True, False,
            ' False.
            ok = ok And (Not exists)

            RaiseEvent CitationExists(citation, exists)

            If exists Then _errors.AppendLine(citation.CitationNumber & " exists")
        Next
        Return ok
    End Function

    Private Sub UploadBatch()
        Try

            RaiseEvent DisplayMessage("Connecting / Uploading to Court", True)
            Dim summary = bBatch.UploadBatch(_batch)

            ' When the upload returns no summary, only two steps advance and ScanCompleteDate
            ' stays unchanged.
            If summary IsNot Nothing Then
                RaiseEvent DisplayMessage("Processing Batch Summary", True)
                Singleton.Instance.Summarys.Add(summary)
                _batch.ScanCompleteDate = summary.UploadDate
            End If

            RaiseEvent DisplayMessage("Upload Complete", True)

            RaiseEvent Complete(summary, _errors.ToString)
            ' Pauses so the final message stays visible, then closes as if OK were clicked; the
            ' buffer is empty on this path, so the result is OK.
            Threading.Thread.Sleep(2000)
            btnOk_Click(Me, EventArgs.Empty)

        Catch ex As Exception
            _errors.AppendLine(ex.Message)
            _errors.AppendLine(ex.StackTrace)
            ' The exception is reported here, and the recorded text makes the dialog close
            ' with Cancel.
            ShowErrors()
        End Try
    End Sub

    Private Sub DisplayMessage_Raised(msg As String, advance As Boolean) Handles Me.DisplayMessage
        lblMessage.Text = msg
        If advance Then
            progress.Value += 1
        End If
        Windows.Forms.Application.DoEvents()
        ' DoEvents repaints the label and bar before the one-second pause, since all of this work
        ' runs on the UI thread.
        Threading.Thread.Sleep(1000)
    End Sub

    Friend Event Complete(ByVal batchSummary As cBatchSummary, ByVal errors As String)
    Friend Event CitationExists(ByVal c As cCitation, ByVal exists As Boolean)

    Private Event DisplayMessage(ByVal msg As String, ByVal advance As Boolean)

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If _errors.Length > 0 Then
            DialogResult = DialogResult.Cancel
        Else
            DialogResult = DialogResult.OK
        End If
        Me.Close()
    End Sub
End Class
