' Lets the user search for a scanned-citation batch and pick one from a grid. The constructor
' calls SetupDisplay, which sets up the filter controls and grid columns from global settings. The
' search button then runs BindData, which queries batches by agency, date range, officer and
' swearing status. Double-clicking a data row stores that row's batch and closes the form with OK,
' and the caller then reads the Batch property. BindData and the name lookups rely on the combo
' box data sources and column visibility that SetupDisplay sets.
Imports C1.Win.C1FlexGrid
Imports CitationScanTransmitter.Core
Imports CitationScanTransmitterInternal.Business
Imports CSTGlobal


Public Class frmOpenBatch

#Region "Variables/Consts/Enums"
    ''' <summary>
    ''' Set only by a double-click on a data row, so it stays Nothing if the form closes any other
    ''' way.
    ''' </summary>
    Private _batch As cBatch = Nothing
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        SetupDisplay()
    End Sub

#End Region

#Region "Properties"
    Public ReadOnly Property Batch() As cBatch
        Get
            Return _batch
        End Get
    End Property
#End Region

#Region "Form Events"
    Private Sub SetupDisplay()
        ' Keeps only fixed row 0, the header, so the grid starts with no batches.
        cg.Rows.Count = 1

        ' A configured agency name or the hide flag replaces the agency combo box. With a name,
        ' the label shows it; with only the hide flag, the label and the agency column are hidden
        ' too.
        If Globals.Settings.CSTAgencyName.Length > 0 OrElse Globals.Settings.CSTHideAgency Then
            If Globals.Settings.CSTAgencyName.Length > 0 Then
                lblAgency.Text = "Agency: " & Globals.Settings.CSTAgencyName
            Else
                lblAgency.Visible = False
                cg.Cols("agency").Visible = False
            End If
            cboAgency.Visible = False
        Else
            cboAgency.DropDownWidth = 255
            Dim l As cPartys = bParty.GetAgents
            Dim p As New cParty
            ' The "<< ALL >>" entry has an empty code, so choosing it sends an empty agency
            ' filter.
            p.DisplayName = "<< ALL >>"
            p.PartyCode = ""

            l.Insert(0, p)

            ' The list is sorted by display name, so the sort, not the Insert position, decides
            ' where the entry appears.
            cboAgency.DataSource = (From t In l Order By t.DisplayName).ToArray
        End If
        If Globals.Settings.CSTSelectOfficer Then
            cboOfficer.DropDownWidth = 255
            Dim l As cPartys = bParty.GetOfficers
            Dim p As New cParty
            p.DisplayName = "<< ALL >>"
            p.PartyCode = ""

            l.Insert(0, p)

            cboOfficer.DataSource = (From t In l Order By t.DisplayName).ToArray

            grpSworn.Visible = True
        Else
            cg.Cols("officer").Visible = False
            cg.Cols("officersworn").Visible = False
            cg.Cols("magistratesworn").Visible = False
            cg.Cols("ecitation").Visible = False
            lblOfficer.Visible = False
            cboOfficer.Visible = False
            grpSworn.Visible = False
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        BindData()
    End Sub

    Private Sub BindData()
        Cursor = Cursors.WaitCursor
        Dim l As cBatches = Nothing
        Dim c As cParty = CType(cboAgency.SelectedItem, cParty)
        Dim s As String = String.Empty
        If c IsNot Nothing Then
            s = c.PartyCode
        End If

        ' A configured agency name overrides whatever the combo box holds.
        If Globals.Settings.CSTAgencyName.Length > 0 Then
            s = Globals.Settings.CSTAgencyName
        End If

        Dim i As Integer = 0
        If Globals.Settings.CSTSelectOfficer Then
            c = Nothing
            c = CType(cboOfficer.SelectedItem, cParty)
            If c IsNot Nothing Then
                i = c.PartyID
            End If
        End If

        ' Maps the checked radio button to a code: 1 if both need to swear, 2 if the magistrate
        ' needs to, 3 if both have sworn. It stays 0 when none is checked or officer selection is
        ' off.
        Dim t As Integer = 0
        If Globals.Settings.CSTSelectOfficer Then
            If rdoBothNeedToSwear.Checked Then
                t = 1
            ElseIf rdoMagNeedsToSwear.Checked Then
                t = 2
            ElseIf rdoBothHaveSworn.Checked Then
                t = 3
            End If
        End If

        l = bBatch.GetBatchesForAgency(s, dtFromDate.Value, dtToDate.Value, i, t)

        ' Clears earlier results before the message, so stale rows don't stay on screen.
        If l.Count = 0 Then
            cg.Rows.Count = 1
            Cursor = Cursors.Default
            MessageBox.Show("There were no batches found for the date range specified", "0 Batches Found.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        cg.Rows.Count = 1

        Dim r As Row

        For Each batch As cBatch In l
            r = cg.Rows.Add()
            ' The batch object rides on the row so the double-click handler can return it.
            r.UserData = batch
            r("batchid") = batch.BatchID
            ' Only columns left visible by SetupDisplay are filled.
            If cg.Cols("agency").Visible Then
                If Globals.Settings.CSTAgencyName.Trim <> String.Empty Then
                    r("agency") = Globals.Settings.CSTAgencyName
                Else
                    r("agency") = GetAgencyName(batch.Agency)
                End If
            End If
            If cg.Cols("officer").Visible Then
                r("officer") = GetOfficerName(batch.OfficerID)
            End If
            If cg.Cols("officersworn").Visible Then
                r("officersworn") = batch.OfficerSworn
            End If
            If cg.Cols("magistratesworn").Visible Then
                r("magistratesworn") = batch.MagistrateSworn
            End If
            If cg.Cols("ecitation").Visible Then
                r("ecitation") = batch.ECitationBatch
            End If
            r("sequence") = batch.Sequence
            r("createdate") = batch.CreateDate
            ' Date.MinValue means no scan-complete date, so the cell is left blank.
            If batch.ScanCompleteDate > Date.MinValue Then
                r("uploaddate") = batch.ScanCompleteDate
            Else
                r("uploaddate") = Nothing
            End If
            r("createdby") = batch.CreateBy.ToUpper
        Next
        Cursor = Cursors.Default
    End Sub

    Private Function GetAgencyName(ByVal code As String) As String
        ' Matches on party code and falls back to the raw code when no entry matches.
        Dim cp As cParty = (From t As cParty In CType(cboAgency.DataSource, cParty()) Where t.PartyCode = code).FirstOrDefault
        If cp IsNot Nothing Then
            Return cp.DisplayName
        Else
            Return code
        End If
    End Function

    Private Function GetOfficerName(ByVal officerid As Integer) As String
        ' The officerid <> 0 test means an ID of 0 never matches any entry, so it yields "".
        Dim cp As cParty = (From t As cParty In CType(cboOfficer.DataSource, cParty()) Where t.PartyID = officerid AndAlso officerid <> 0).FirstOrDefault
        If cp IsNot Nothing Then
            Return cp.DisplayName
        Else
            Return ""
        End If
    End Function

    Private Sub cg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cg.MouseDoubleClick
        ' A RowSel of 0 is the header row and below 0 means no selection, so neither returns a
        ' batch.
        If cg.RowSel > 0 Then
            Me._batch = CType(cg.Rows(cg.RowSel).UserData, cBatch)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

#End Region

End Class
