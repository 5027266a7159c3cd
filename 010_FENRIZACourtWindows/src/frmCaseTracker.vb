' A form for tracking where case files are. The user types case numbers, optionally followed by a
' volume, into grid rows. Each number is resolved to a cCase opened through Globals, and the row
' shows its current location. The user then either checks every row in to this machine's default
' location or sends every row to the location picked in cboToLocation. The default is kept in the
' registry as a location description and resolved through MyLocation. Each row keeps its opened
' case in UserData, and removing the row, clearing the grid or re-entering its number closes that
' case through Globals.CloseGlobalCase.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports CourtGlobal

Public Class frmCaseTracker
    Dim _cases As New List(Of String)
    ''' <summary>
    ''' Starts at None so Button1_Click refuses to save until a radio button has set a mode.
    ''' </summary>
    Dim _mode As TrackMode = TrackMode.None
    ''' <summary>
    ''' Registry key under which DefaultLocation reads and writes the DefaultFileRoomLocation value.
    ''' </summary>
    Dim _key As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Pioneer Technology Group\Benchmark"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "deletecase"
                RemoveCase()
            Case "clearlist"
                ' Confirmation is asked because Clear closes every row's case and also wipes the
                ' destination and comments.
                If MessageBox.Show("Clear List", "Confirm Clear", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Clear()
                End If
            Case "setdefaultlocation"
                SetDefaultLocation()
        End Select
    End Sub
    ''' <summary>
    ''' Row 0 is treated as the header row, so it is never removed. The row's case is closed before
    ''' the row goes, and the cursor then moves to the last remaining row.
    ''' </summary>
    Private Sub RemoveCase()
        If FG.Row > 0 Then
            Dim o As cCase = TryCast(FG.Rows(FG.Row).UserData, cCase)
            If Not o Is Nothing Then
                Globals.CloseGlobalCase(o, False)
            End If
            FG.Rows.Remove(FG.Row)
            If FG.Rows.Count > 0 Then
                FG.Row = FG.Rows.Count - 1
            End If
        End If
    End Sub
    Private Sub SetDefaultLocation()
        ' The dialog starts from the current default. On OK the new value is written to the
        ' registry and every data row's location column is recomputed, because rows whose volume
        ' has no current location display the default.
        Using f As New frmDefaultLocation(Me.DefaultLocation)
            If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.DefaultLocation = f.DefaultLocation
                Dim o As cCase = Nothing
                Dim s As String = String.Empty
                For i As Integer = 0 To FG.Rows.Count - 1
                    ' Row 0 is the header and carries no case.
                    If i > 0 Then
                        o = FG.Rows(i).UserData
                        If Not o Is Nothing Then
                            s = FG.Rows(i).Item(fgkiCaseVolume)
                            If o.CurrentCaseFileLocationByVolume(s) Is Nothing Then
                                If Not MyLocation Is Nothing Then
                                    FG.Rows(i).Item(fgkiCaseLocation) = MyLocation.LocationDescription.Trim
                                Else
                                    FG.Rows(i).Item(fgkiCaseLocation) = "DEFAULT LOCATION NOT SET"
                                End If
                            Else
                                FG.Rows(i).Item(fgkiCaseLocation) = o.CurrentCaseFileLocationByVolume(s).LocationDescription.Trim
                            End If
                        End If
                    End If
                Next i
            End If
        End Using
    End Sub

    ''' <summary>
    ''' CheckOut and Transfer both go through TransferCases, and None does nothing here because
    ''' Button1_Click rejects it before calling Save.
    ''' </summary>
    Private Sub Save()
        Select Case _mode
            Case TrackMode.CheckIn
                CheckInCases()
            Case TrackMode.CheckOut
                TransferCases()
            Case TrackMode.Transfer
                TransferCases()
        End Select
    End Sub
    Private Sub Clear()
        ' Also runs from FormClosing, so the grid may already be torn down; the case-closing loop
        ' is skipped then.
        If Not Fg.IsDisposed AndAlso Not Fg.Disposing Then
            Dim o As cCase = Nothing
            For Each f As Row In Fg.Rows
                o = TryCast(f.UserData, cCase)
                If Not o Is Nothing Then
                    Globals.CloseGlobalCase(o, False)
                End If
            Next
        End If
        ' Keeping one row leaves only the header, and the added row becomes the blank entry row at
        ' index 1; column 1 is fgkiCaseNumber.
        Fg.Rows.Count = 1
        Fg.Rows.Add()
        Fg.Row = Fg.Rows.Count - 1
        Fg.Col = 1
        cboToLocation.SelectedIndex = -1
        _cases.Clear()
        txtComments.Text = ""
    End Sub
    ''' <summary>
    ''' Fills only the case-number column from _cases; no case is opened and UserData stays empty,
    ''' so these rows carry no cCase.
    ''' </summary>
    Private Sub LoadGrid()
        FG.Rows.Count = 0
        For i As Integer = 0 To _cases.Count - 1
            FG.Rows.Add.Item(fgkiCaseNumber) = Me._cases(i)
        Next
    End Sub
    ''' <summary>
    ''' Requires the row's UserData to hold a cCase. The location rule is the one fg_AfterEdit uses:
    ''' the case's current location for the row's volume, else the default location, else a warning
    ''' text.
    ''' </summary>
    Private Sub RefreshRow(ByVal i As Integer)
        Dim r As Row = Fg.Rows(i)
        Dim o As cCase = r.UserData
        Dim s As String = String.Empty
        s = r.Item(fgkiCaseVolume)
        r.Item(fgkiCaseNumber) = o.CaseNumber
        If o.CurrentCaseFileLocationByVolume(s) Is Nothing Then
            If Not MyLocation Is Nothing Then
                r.Item(fgkiCaseLocation) = MyLocation.LocationDescription.Trim
            Else
                r.Item(fgkiCaseLocation) = "DEFAULT LOCATION NOT SET"
            End If
        Else
            r.Item(fgkiCaseLocation) = o.CurrentCaseFileLocationByVolume(s).LocationDescription.Trim
        End If

    End Sub
    Private Sub frmCaseTracker_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form closes every case the rows still hold open.
        Clear()
    End Sub
    Private Sub frmCaseTracker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default location is settled before the drop-downs load, so MyLocation can resolve
        ' while rows are entered.
        CheckDefaultLocation()
        LoadLocationDropDowns()
    End Sub
    Private Sub CheckDefaultLocation()
        If Me.DefaultLocation.Length = 0 Then SetDefaultLocation()
    End Sub
    Private Sub LoadLocationDropDowns()
        ' TransferCases reads SelectedValue of this bound list as the destination location ID.
        Globals.CaseFileLocations.Sort("SortOrder,LocationDescription")
        cboToLocation.DataSource = Globals.CaseFileLocations
    End Sub
    Public Property DefaultLocation() As String
        Get
            ' The value is the location description, not an ID. A missing value yields the ""
            ' default, and a missing key yields Nothing, which is turned into an empty string.
            Dim o As Object = My.Computer.Registry.GetValue(_key, "DefaultFileRoomLocation", "")
            If Not o Is Nothing Then
                Return o.ToString
            Else
                Return String.Empty
            End If
        End Get
        Set(ByVal value As String)
            My.Computer.Registry.SetValue(_key, "DefaultFileRoomLocation", value, Microsoft.Win32.RegistryValueKind.String)
        End Set
    End Property
    Private ReadOnly Property MyLocation() As cCaseFileLocation
        Get
            ' Looked up on every access, so a changed default takes effect at once. It is Nothing
            ' when the stored description matches no location, for example when it is empty.
            Return Globals.CaseFileLocations.GetByLocationDescription(DefaultLocation)
        End Get
    End Property
    Private Sub radIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radIn.CheckedChanged
        If radIn.Checked Then
            ' Check-in always goes to MyLocation, so no destination is chosen.
            cboToLocation.Enabled = False
            _mode = TrackMode.CheckIn
        End If
    End Sub
    Private Sub radOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOut.CheckedChanged
        If radOut.Checked Then
            cboToLocation.Enabled = True
            _mode = TrackMode.CheckOut
        End If
    End Sub
    ''' <summary>
    ''' Each row's source location is found from the description shown in its location cell. Text
    ''' that matches no location, such as "DEFAULT LOCATION NOT SET", sends 0 as the from ID.
    ''' Button1_Click has already made sure MyLocation is not Nothing.
    ''' </summary>
    Private Sub CheckInCases()
        Application.UseWaitCursor = True
        Dim c As cCase = Nothing
        Dim cl As cCaseFileLocation = Nothing
        Dim s As String = String.Empty
        For Each r As Row In Fg.Rows
            c = CType(r.UserData, cCase)
            If Not c Is Nothing Then
                cl = Globals.CaseFileLocations.GetByLocationDescription(r.Item(fgkiCaseLocation).ToString)
                s = r.Item(fgkiCaseVolume)
                If Not cl Is Nothing Then
                    c.Tracker_TransferCase(cl.CaseFileLocationID, Me.MyLocation.CaseFileLocationID, txtComments.Text.Trim, s)
                Else
                    c.Tracker_TransferCase(0, Me.MyLocation.CaseFileLocationID, txtComments.Text.Trim, s)
                End If
                ' The row then shows the default description as its new location.
                r.Item(fgkiCaseLocation) = DefaultLocation
            End If
        Next
        Application.UseWaitCursor = False
    End Sub
    Private Sub TransferCases()
        Application.UseWaitCursor = True
        ' This one value serves as the ID passed to Tracker_TransferCase and as the argument to
        ' the collection's indexer, which yields the description written back to the row.
        Dim toLocationID As Integer = cboToLocation.SelectedValue
        Dim c As cCase = Nothing
        Dim fromLocation As cCaseFileLocation = Nothing
        Dim toLocation As cCaseFileLocation = Nothing
        Dim s As String = String.Empty
        For Each r As Row In Fg.Rows
            c = CType(r.UserData, cCase)
            If Not c Is Nothing Then
                fromLocation = Globals.CaseFileLocations.GetByLocationDescription(r.Item(fgkiCaseLocation).ToString)
                toLocation = Globals.CaseFileLocations(toLocationID)
                s = r.Item(fgkiCaseVolume)
                If Not fromLocation Is Nothing Then
                    c.Tracker_TransferCase(fromLocation.CaseFileLocationID, toLocationID, txtComments.Text.Trim, s)
                Else
                    c.Tracker_TransferCase(0, toLocationID, txtComments.Text.Trim, s)
                End If
                r.Item(fgkiCaseLocation) = toLocation.LocationDescription.Trim
            End If
        Next
        Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Grid column indices; column 0 holds the green or red status flag image.
    ''' </summary>
    Const fgkiCaseNumber As Integer = 1
    Const fgkiCaseVolume As Integer = 2
    Const fgkiCaseLocation As Integer = 3
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles FG.AfterEdit
        Dim r As Row = Fg.Rows(e.Row)
        Dim v As String = ""
        ' The volume is upper-cased first, so it may be replaced below by a volume typed after the
        ' case number.
        If Not r.Item(fgkiCaseVolume) Is Nothing Then v = CStr(r.Item(fgkiCaseVolume)).ToUpper
        r.Item(fgkiCaseVolume) = v
        If Not r.Item(fgkiCaseNumber) Is Nothing Then
            ' Example: "*abc 123 v01*" becomes "ABC 123 V01". Its last token "V01" has three
            ' characters, so it becomes the volume and the case number becomes "ABC 123". For "ABC
            ' 12" the token "12" is too short, so the whole text stays as the case number.
            Dim c As String = r.Item(fgkiCaseNumber).ToString.Replace("*", "").Trim.ToUpper
            If c.Length = 0 Then Exit Sub
            If c.IndexOf(" ") > -1 Then
                Dim s As String = c.Substring(c.LastIndexOf(" ") + 1)
                If s.Length >= 3 Then
                    v = s
                    r.Item(fgkiCaseVolume) = v
                    c = c.Substring(0, c.LastIndexOf(" "))
                End If
            End If
            r.Item(fgkiCaseNumber) = c
            ' A positive ID means the number was found. The row's previous case is closed first so
            ' that re-editing a row does not leave its old case open.
            Dim caseId As Integer = cCase.CaseIDByCaseNumber(c)
            Dim oldCase As cCase = TryCast(r.UserData, cCase)
            If Not oldCase Is Nothing Then
                Globals.CloseGlobalCase(oldCase, False)
                r.UserData = Nothing
            End If
            If caseId > 0 Then
                Dim thisCase As cCase = Globals.OpenGlobalCase(caseId)
                ' With no volume given, the case's lowest volume is used when its trail has any
                ' volume entries.
                If v = "" AndAlso thisCase.CaseFileTrailsContainsAtLeastOneEntryWithAVloume Then
                    v = thisCase.GetLowestVolumeNumberForCase
                    r.Item(fgkiCaseVolume) = v
                End If
                Fg.SetCellImage(r.Index, 0, My.Resources.Status_Flag_Green)
                If thisCase.CurrentCaseFileLocationByVolume(v) Is Nothing Then
                    If Not MyLocation Is Nothing Then
                        r.Item(fgkiCaseLocation) = MyLocation.LocationDescription.Trim
                    Else
                        r.Item(fgkiCaseLocation) = "DEFAULT LOCATION NOT SET"
                    End If

                Else
                    r.Item(fgkiCaseLocation) = thisCase.CurrentCaseFileLocationByVolume(v).LocationDescription.Trim
                End If
                r.UserData = thisCase
            Else
                Fg.SetCellImage(r.Index, 0, My.Resources.Status_Flag_Red)
                ' A red row has no UserData but keeps location text, which is how Button1_Click
                ' detects it.
                r.Item(fgkiCaseLocation) = "INVALID CASE NUMBER"
            End If
            ' Finishing an edit on the last row appends a fresh row and moves the cursor to its
            ' case-number cell, so entry can continue.
            If FG.Row = FG.Rows.Count - 1 Then
                FG.Rows.Add()
                FG.Row = FG.Rows.Count - 1
                FG.Col = fgkiCaseNumber
            End If
        End If

    End Sub
    Enum TrackMode
        None
        CheckIn
        CheckOut
        Transfer
    End Enum
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For i As Integer = 0 To Fg.Rows.Count - 1
            ' Blocks saving while any row has location text but no case, as red rows do. Blank
            ' rows pass because their location cell is empty.
            If i > 0 AndAlso (TryCast(Fg.Rows(i), Row)).UserData Is Nothing AndAlso Not Fg.Rows(i).Item(fgkiCaseLocation) Is Nothing AndAlso Fg.Rows(i).Item(fgkiCaseLocation).ToString.Trim.Length > 0 Then
                MessageBox.Show("There are invalid case numbers, please correct or remove.", "Invalid Case Numbers", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' Without a resolvable default location the dialog opens and this save is abandoned; the
        ' user must click again.
        If MyLocation Is Nothing Then
            SetDefaultLocation()
            Exit Sub
        End If
        ' Both CheckOut and Transfer need a destination from the drop-down.
        If _mode = TrackMode.CheckOut Or _mode = TrackMode.Transfer Then
            If cboToLocation.SelectedValue Is Nothing Then
                MessageBox.Show("Please select a location to Send To", "Location Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        If _mode = TrackMode.None Then
            MessageBox.Show("Please select Check In or Check Out", "Mode Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Save()
        Dim dest As String = String.Empty
        ' The destination for the message is read after Save, from the same source that Save used
        ' for each mode.
        Select Case _mode
            Case frmCaseTracker.TrackMode.CheckIn
                dest = MyLocation.LocationDescription
            Case frmCaseTracker.TrackMode.CheckOut, frmCaseTracker.TrackMode.Transfer
                dest = CType(cboToLocation.SelectedItem, cCaseFileLocation).LocationDescription
        End Select

        MessageBox.Show("All cases have been moved to " & dest, "Change Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Closes every case and resets the grid for the next batch.
        Clear()
    End Sub
End Class
