' Dialog that merges one or more source parties into a single target party, which is passed to the
' constructor. Source parties are picked through a search dialog and opened from the global party
' cache. They are listed in the fgFrom grid and held in SelectedParties until they are removed,
' cleared or the form is disposed. The OK button, or Shown when AutoStart is set, runs
' RunMergeInteractive, which asks for an override and a confirmation and then calls DoMerge.
' DoMerge either merges each party directly, with progress events from the target written to the
' results box, or hands each party to a progress form as a primary merge.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class frmMergeParty

    ''' <summary>
    ''' Column indices of fgFrom. RefreshPartyGrid fills every column except RowIndicator.
    ''' </summary>
    Public Enum FromPartyGridColumns
        RowIndicator
        PIN
        OverrideRequired
        DisplayName
    End Enum

    ''' <summary>
    ''' Declared WithEvents so that the target's PercentDoneNotification events drive the progress
    ''' bar and the results log.
    ''' </summary>
    Private WithEvents _PartyTo As cParty = Nothing
    ''' <summary>
    ''' Every party in this list was opened with OpenGlobalParty, and each is closed with
    ''' CloseGlobalParty when it leaves the list.
    ''' </summary>
    Private _SelectedParties As New List(Of cParty)
    ''' <summary>
    ''' When True, the merge starts as soon as the form is shown, so callers must fill
    ''' SelectedParties before showing the form.
    ''' </summary>
    Private _AutoStart As Boolean = False
    Private _MergeComplete As Boolean = False
    Private WithEvents ProgressForm As frmProgress = Nothing

    Public Sub New(ByVal pPartyTo As cParty)
        MyBase.New()

        ' Set before InitializeComponent, because Load calls UpdateDisplay, which reads PartyTo.
        _PartyTo = pPartyTo

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property MergeComplete() As Boolean
        Get
            Return _MergeComplete
        End Get
        Set(ByVal value As Boolean)
            _MergeComplete = value
        End Set
    End Property
    Public Property AutoStart() As Boolean
        Get
            Return _AutoStart
        End Get
        Set(ByVal value As Boolean)
            _AutoStart = value
        End Set
    End Property
    Public ReadOnly Property SelectedParties() As List(Of cParty)
        Get
            Return _SelectedParties
        End Get
    End Property
    Public Property PartyTo() As cParty
        Get
            Return _PartyTo
        End Get
        Set(ByVal value As cParty)
            _PartyTo = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        RunMergeInteractive()
    End Sub
    Private Sub frmMergeParty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The Cancel button is disabled only while LockControls(True) is in effect, which means a
        ' direct merge is still running. Closing at that point rolls back the database
        ' transaction, and any error from the rollback is ignored.
        If btnCancel.Enabled = False Then
            If MessageBox.Show("Merging is not Complete, are you sure you wish to cancel the party merge operation?", "Cancel Party Merge in Progress?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Return
            End If
            Try
                CourtGlobal.Database.RollbackTransNow()
            Catch
                'nothing doing...
            End Try
        End If
    End Sub
    Private Sub frmMergeParty_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If AutoStart Then
            ' An empty selection only shows a warning here, and the form stays open.
            If SelectedParties.Count = 0 Then
                MessageBox.Show("No Parties to Merge From Selected!", "No Parties Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            RunMergeInteractive()
        End If
    End Sub
    Private Sub frmMergeParty_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ClearParties()
    End Sub
    Private Sub frmMergeParty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        UpdateDisplay()
    End Sub
    Sub UpdateDisplay()
        ' Shows the target party as its ToString followed by "(PIN: 42)" for ID 42, with no space
        ' between the two.
        txtFrom.Text = PartyTo.ToString & "(PIN: " & PartyTo.ID.ToString & ")"
        prgProgressBar1.Value = 0
    End Sub
    Private Sub RunMergeInteractive()
        If SelectedParties.Count = 0 Then
            MessageBox.Show("No Parties to Merge From Selected!" & vbNewLine & "Please add at least one party to merge from, press the ""Add From Party"" button to do this.", "No Parties Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        'check for primary parties...
        Dim sb As New Text.StringBuilder

        ' Any party, target or source, whose PrimaryPartyType is not blank is added to the
        ' override list. The check is on a blank value, not on the code list in DoMerge, so a
        ' party with a code outside that list still needs the override but is merged through the
        ' direct path.
        If PartyTo.PrimaryPartyType.Trim <> "" Then
            sb.Append(PartyTo.ToString & " (To Party)")
        End If

        For Each loParty As cParty In SelectedParties
            If loParty.PrimaryPartyType.Trim <> "" Then
                If sb.Length > 0 Then sb.Append(vbNewLine)
                sb.Append(loParty.ToString)
            End If
        Next

        If sb.Length > 0 Then
            Using loForm As New frmOverride(PartyTo.ToBaseItem, "Merging Party With Primary Party Types is not Recommended. Override Required: " & vbNewLine & sb.ToString)
                ' If the override dialog is cancelled, nothing is merged.
                If loForm.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Return
            End Using

            sb = New Text.StringBuilder
            sb.AppendLine("It is recommended that only one party is merged at a time when merging primary parties.")
            MessageBox.Show(sb.ToString, "Primary Party Merging", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If MessageBox.Show("Are you sure you wish to merge these parties to " & _
                           PartyTo.PINWithName & "?", "Confirm Party Merge", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then Return

        Me.DoMerge()
        MergeComplete = True

        ' The active-address step runs only when the target has no primary type and the form is
        ' owned by frmMain. The edit form clears the active flag on the addresses and reloads
        ' them, so the user has to choose a new one.
        If PartyTo.PrimaryPartyType.Trim().Length = 0 Then
            If Me.Owner IsNot Nothing AndAlso TypeOf Me.Owner Is frmMain Then
                Using POTEditPartyForm As New frmEditParty(PartyTo, False, Nothing)
                    MessageBox.Show("Please choose an address to set as 'Active' for the merged party.", "Select Active Party Address", MessageBoxButtons.OK)

                    POTEditPartyForm.LoadPartyInformation()
                    POTEditPartyForm.DeactivatePartyAddresses()
                    POTEditPartyForm.LoadPartyAddressesClean()
                    POTEditPartyForm.utcParty.SelectedTab = POTEditPartyForm.utcParty.Tabs("ucPartyAddressGrid")

                    POTEditPartyForm.ShowDialog()
                End Using
            End If
        End If

    End Sub
    Public Sub AddResultLine(ByVal psLine As String)
        ' Event handlers can still call this during or after disposal. Writing to the textbox at
        ' that point is skipped.
        If Me.IsDisposed OrElse Me.Disposing Then Return
        MyBase.ExtraCaption = psLine
        txtMergeResults.SelectionStart = txtMergeResults.Text.Length
        ' Moving the caret to the end and then setting SelectedText appends the line without
        ' rewriting the text. The "hh" format gives a 12-hour time taken from the database clock,
        ' for example "03:15:42:".
        txtMergeResults.SelectedText = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.ToString("hh:mm:ss:") & psLine & Environment.NewLine
    End Sub
    Public Sub AddFromParty()
        Using lFrom As New frmSearchParty(True)
            ' Extended selection lets the user pick several parties at once. Each one goes through
            ' the same checks as a single add, with message boxes shown.
            lFrom.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            lFrom.ShowMerge = False
            If lFrom.ShowDialog = DialogResult.OK Then
                For Each liPartyID As Integer In lFrom.SelectedParties
                    AddFromParty(liPartyID, True)
                Next
            End If
        End Using
    End Sub
    Public Sub AddFromParty(ByVal piPartyID As Integer, ByVal pbShowUI As Boolean)
        Dim lParty As cParty = Nothing
        ' Each rejection is written to the results log even when pbShowUI is False, so an
        ' automated add still leaves a record.
        If piPartyID = PartyTo.ID Then
            Dim lsMessage As String = "Cannot Merge Party " & PartyTo.ToString & " to itself!"
            If pbShowUI Then
                MessageBox.Show(lsMessage, "Invalid Merge Selection", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            AddResultLine(lsMessage)
            Return
        End If
        If IsPartyIDInCollection(piPartyID) Then
            Dim lsMessage As String = "Party (PIN# " & piPartyID & ") Already In List!"
            If pbShowUI Then
                MessageBox.Show(lsMessage, "Invalid Merge Selection", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            AddResultLine(lsMessage)
            Return
        End If

        ' From this point the opened party belongs to the form. It goes into SelectedParties, or
        ' it is closed again if the user declines.
        lParty = CourtGlobal.Globals.OpenGlobalParty(piPartyID)

        ' A non-zero MergedToPartyID means the party has already been merged elsewhere. The user
        ' is asked every time, whether or not pbShowUI is set.
        If lParty.MergedToPartyID <> 0 Then
            If MessageBox.Show("The Party " & lParty.PINWithName & _
                               " has already been merged to PIN# " & lParty.MergedToPartyID.ToString & ".  Are you sure you want to merge it to another party?", "Confirm Merge", _
                               MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                CourtGlobal.Globals.CloseGlobalParty(lParty)
                Return
            End If
        End If

        SelectedParties.Add(lParty)
        Me.RefreshPartyGrid()

    End Sub
    Public Function IsPartyIDInCollection(ByVal piID As Integer) As Boolean
        For Each lPartyFrom As cParty In SelectedParties
            If lPartyFrom.ID = piID Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Sub RefreshPartyGrid()
        ' Row 0 is the header, so there is one row per party plus one. For example, three parties
        ' give four rows, with data in rows 1 to 3.
        fgFrom.Rows.Count = SelectedParties.Count + 1
        Dim liRowIdx As Integer = 1
        For Each lPartyFrom As cParty In SelectedParties
            fgFrom.Rows(liRowIdx)(FromPartyGridColumns.PIN) = lPartyFrom.ID.ToString
            fgFrom.Rows(liRowIdx)(FromPartyGridColumns.OverrideRequired) = (lPartyFrom.PrimaryPartyType.Trim <> "")
            fgFrom.Rows(liRowIdx)(FromPartyGridColumns.DisplayName) = lPartyFrom.ToString
            ' Each row's UserData holds its cParty so that GetSelectedParty can read the party
            ' back from the cursor row.
            fgFrom.Rows(liRowIdx).UserData = lPartyFrom
            liRowIdx += 1
        Next
    End Sub
    Public Function GetSelectedParty() As cParty
        Dim liRow As Integer = fgFrom.Row
        Dim lPartyFrom As cParty = Nothing
        ' Returns Nothing when the cursor is on a fixed header row.
        If liRow >= fgFrom.Rows.Fixed Then
            lPartyFrom = fgFrom.Rows(liRow).UserData
        End If
        Return lPartyFrom
    End Function
    Public Function RemoveParty(ByVal piPartyID As Integer) As Boolean
        ' The loop exits right after Remove, so the list is not enumerated again after it has
        ' changed.
        For Each lPartyFrom As cParty In SelectedParties
            If lPartyFrom.ID = piPartyID Then
                SelectedParties.Remove(lPartyFrom)
                CourtGlobal.Globals.CloseGlobalParty(lPartyFrom)
                Me.RefreshPartyGrid()
                Exit For
            End If
        Next
    End Function
    Public Sub RemoveSelectedParty()
        Dim lPartyFrom As cParty = GetSelectedParty()
        If lPartyFrom IsNot Nothing Then
            RemoveParty(lPartyFrom.ID)
        End If
    End Sub
    Public Sub ClearParties()
        For Each lPartyFrom As cParty In SelectedParties
            CourtGlobal.Globals.CloseGlobalParty(lPartyFrom)
        Next
        SelectedParties.Clear()
        ' This is also called from the Disposed handler, where the grid is skipped and only the
        ' parties are released.
        If Me.Disposing = False AndAlso Me.IsDisposed = False Then Me.RefreshPartyGrid()
    End Sub
    Public Sub DoMerge()
        Dim liPartyIDTo As Integer = PartyTo.ID
        Dim lbPrimaryMerge As Boolean = False
        Try
            ' The audit flag stays on for the whole merge, and Finally turns it off even if an
            ' exception escapes.
            CourtGlobal.Globals.SuppressObtsInAudit = True

            ' If any one source party has one of the listed codes, every source party in this run
            ' goes through the primary-merge path.
            For Each lPartyFromPrimaryCheck As cParty In SelectedParties
                Select Case lPartyFromPrimaryCheck.PrimaryPartyType
                    Case "JDG", "CLK", "CTYCLK", "ATT", _
                         "BD", "BI", "OFF", "LF", _
                         "AGCY", "SYS", "CTY", "SCH", _
                         "LH", "MAG"
                        lbPrimaryMerge = True
                        Exit For
                    Case Else
                        'Nothing on this test...
                End Select
            Next
            For Each lPartyFrom As cParty In SelectedParties
                If lbPrimaryMerge = True Then
                    Me.Hide()
                    ' A progress form is started only when MergePartyChildTables returns True.
                    ' Otherwise the party is skipped without any message.
                    If PartyTo.MergePartyChildTables(lPartyFrom) Then
                        Dim loProgressForm As New frmProgress(AddressOf cParty.MergePrimaryParty)
                        loProgressForm.Text = String.Format("Merge {0} to {1}", lPartyFrom.DisplayName, PartyTo.DisplayName)
                        loProgressForm.lblInfo.Text = "This process may take a few moments...feel free to minimize this form.  You will be notified upon completion."
                        loProgressForm.MaximizeBox = False
                        ' Shown first, so that the merge's progress reaches the window through Invoke.
                        loProgressForm.Show()
                        ' The source and target IDs go to the cParty.MergePrimaryParty delegate
                        ' given to the progress form's constructor.
                        loProgressForm.StartPrimaryPartyMergeAsync(lPartyFrom.ID, PartyTo.ID)
                        loProgressForm.BringToFront()
                        loProgressForm.Invalidate()
                        loProgressForm.Update()
                    End If
                Else
                    Try
                        Me.LockControls(True)
                        Me.AddResultLine("Starting Party Merge...")

                        Me.AddResultLine("Merging PIN# " & lPartyFrom.PINWithName & " to " & PartyTo.PINWithName)
                        PartyTo.MergePartyFrom(lPartyFrom)
                    Catch ex As Exception
                        Dim lsMsg As String = "Failure During Merging PartyTo:" & PartyTo.ToString & ": " & ex.Message
                        CourtGlobal.LogMessage(lsMsg, ex, Diagnostics.TraceEventType.Warning, False)
                        Me.AddResultLine(lsMsg)
                    End Try
                End If
                If lbPrimaryMerge = True Then
                    ' Waits one second before each primary party after the first, so the progress
                    ' forms are started one after another.
                    Threading.Thread.Sleep(1000)
                End If
            Next
        Finally
            If lbPrimaryMerge = False Then
                ' The "finished" line is written only for direct merges. For primary merges,
                ' progress is reported through the progress forms.
                Me.AddResultLine("Party Merge Finished...")
            End If
            LockControls(False)
            CourtGlobal.Globals.SuppressObtsInAudit = False
        End Try

    End Sub
    ''' <summary>
    ''' Cancel is disabled together with the other buttons, and FormClosing relies on this to tell
    ''' that a merge is in progress.
    ''' </summary>
    Public Sub LockControls(ByVal pbLock As Boolean)
        btnAddFrom.Enabled = Not pbLock
        btnCancel.Enabled = Not pbLock
        btnOK.Enabled = Not pbLock
        btnRemoveParty.Enabled = Not pbLock
    End Sub
    
#Region "PartyTo Events"
    Private Sub _PartyTo_PercentDoneNotification(ByVal sender As Object, ByVal e As PercentDoneNotificationEventArgs) Handles _PartyTo.PercentDoneNotification
        ' Maximum and Minimum are set before Value, so the new progress value is applied against
        ' the range given by this event.
        prgProgressBar1.Maximum = e.ProgressMax
        prgProgressBar1.Minimum = 0
        prgProgressBar1.Value = e.Progress
        AddResultLine(e.Message)
    End Sub
#End Region

#Region "Add/Remove Party To/From"
    Private Sub btnAddFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFrom.Click
        AddFromParty()
    End Sub
    Private Sub btnRemoveParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveParty.Click
        RemoveSelectedParty()
    End Sub
#End Region

End Class
