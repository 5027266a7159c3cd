' Shows a dialog that merges a list of source cases into one target case. On load it opens each
' source case by ID and lists it, skipping any that fail to open or are the target itself. On OK
' it calls ConsolidateTo for each listed case in list order. During the run, the global
' auto-docketing setting follows the checkbox and is restored afterwards. Progress events from the
' target, or from the case being merged, drive the progress bar and the step icons in lvTransfer.
' A failure on one case is logged and the loop moves on.
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.SharedRemoting

Public Class frmConsolidateMultipleCase
    Private _loading As Boolean
    ''' <summary>
    ''' WithEvents lets the progress handler also receive notifications raised by the target case.
    ''' </summary>
    Private WithEvents _targetCase As cCase
    Public ReadOnly Property TargetCase As cCase
        Get
            Return _targetCase
        End Get
    End Property

    ''' <summary>
    ''' Case IDs offered as sources; the target's own case is filtered out when the list is built.
    ''' </summary>
    Private _fromCases As List(Of Int32)


    Public Sub New(ByVal pcCase As cCase, fromCases As List(Of Int32))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _targetCase = pcCase
        _fromCases = fromCases
    End Sub

    Private Sub _case_PercentDoneNotification(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.PercentDoneNotificationEventArgs) Handles _targetCase.PercentDoneNotification
        If lvTransfer.Items.Count = 0 Then Return
        If e.Name <> "Case Transfer" Then Return
        pb.Maximum = e.ProgressMax
        pb.Value = e.Progress
        ' The tag is a stage index: tag n marks step n-1 done (image 2) and step n running (image
        ' 1), so tag 2 finishes item 1 and starts item 2, and tag 4 only finishes item 3. This
        ' assumes lvTransfer has at least four items.
        Select Case FENRIZALib.Conversion.CIntFromObj(e.Tag)
            Case 0 'START
                lvTransfer.Items(0).ImageIndex = 1
            Case 1
                lvTransfer.Items(0).ImageIndex = 2
                lvTransfer.Items(1).ImageIndex = 1
            Case 2
                lvTransfer.Items(1).ImageIndex = 2
                lvTransfer.Items(2).ImageIndex = 1
            Case 3
                lvTransfer.Items(2).ImageIndex = 2
                lvTransfer.Items(3).ImageIndex = 1
            Case 4
                lvTransfer.Items(3).ImageIndex = 2
        End Select
        ' Pumps pending messages so the bar and icons repaint while the merge runs synchronously
        ' from the button click.
        Application.DoEvents()
    End Sub

    Private Sub LoadOpenCases()
        _loading = True


        lv.BeginUpdate()
        lv.FullRowSelect = True
        lv.Items.Clear()
        'Create the List of selectable cases...
        For Each caseID As Int32 In _fromCases
            Dim c As cCase = CourtGlobal.Globals.OpenGlobalCase(caseID)
            ' The comparison is by object identity, so it relies on OpenGlobalCase returning the
            ' same instance held as the target.
            If c Is Nothing OrElse c Is _targetCase Then
                Continue For
            End If
            ' The first column is left blank; the Tag carries the case object that
            ' ConsolidateCases reads back.
            Dim lvi As New ListViewItem(" ")
            lvi.Tag = c
            lvi.SubItems.Add(c.CaseNumber)
            lvi.SubItems.Add(c.CaseStyle)
            lvi.SubItems.Add(c.CaseOpenDate.ToShortDateString)

            lv.Items.Add(lvi)
        Next
        lv.EndUpdate()

        lblTargetCaseNumber.Text = _targetCase.CaseNumber
        lblTargetCaseStyle.Text = _targetCase.CaseStyle
        _loading = False
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ConsolidateCases()
        ' OK is returned even if some cases failed, because those errors are logged rather than
        ' rethrown.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub ConsolidateCases()
        ugbProgress.Visible = True
        pb.Value = 0

        btnOk.Enabled = False
        btnCancel.Enabled = False
        Application.UseWaitCursor = True

        ' The current global value is saved so the Finally block can restore it.
        Dim enableAutoDocketing As Boolean = CourtGlobal.Globals.EnableAutoDocketing
        Try

            CourtGlobal.Globals.EnableAutoDocketing = Not chkDisableAutoDockets.Checked
            For i As Int32 = 0 To lv.Items.Count - 1
                Dim c As cCase = DirectCast(lv.Items(i).Tag, cCase)
                ' The handler is attached only while this case is merged and detached in Finally,
                ' even when ConsolidateTo throws.
                AddHandler c.PercentDoneNotification, AddressOf _case_PercentDoneNotification
                lblCaseNumberValue.Text = c.CaseNumber
                Try
                    c.ConsolidateTo(_targetCase)
                Catch ex As System.Exception
                    CourtGlobal.LogMessage("Error Consolidating Cases From " & c.CaseNumber & "(" & c.CaseID.ToString() & ")", ex, System.Diagnostics.TraceEventType.Error, False)
                Finally
                    RemoveHandler c.PercentDoneNotification, AddressOf _case_PercentDoneNotification
                End Try
            Next
        Catch ex As System.Exception
            CourtGlobal.LogMessage("Error Consolidating Cases", ex, System.Diagnostics.TraceEventType.Error, False)
        Finally
            CourtGlobal.Globals.EnableAutoDocketing = enableAutoDocketing
            btnOk.Enabled = False
            btnCancel.Enabled = False
            Application.UseWaitCursor = False
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub frmConsolidateMultipleCase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadOpenCases()
        Application.UseWaitCursor = False
    End Sub
End Class
