' A modal dialog for choosing a sentence template, filtered by court type, statute and active
' judge. On load it fills three combo boxes from the global lookup collections, each headed by an
' "<< ALL >>" entry whose ID adds no filter. It then preselects the court type and statute passed
' to the constructor and runs a search. Search builds a SQL query from the chosen filters, loads
' the matching templates into the grid and stores each template in its row's UserData. Moving
' between rows sets the selection, which the caller reads through GetSelectedTemplate after an OK
' result.
Option Strict Off
Option Explicit On

Public Class frmSentenceTemplateChooser
    ''' <summary>
    ''' Holds the template from the current grid row. Search resets it to Nothing, so OK is only
    ''' possible after a data row has been entered since the last search.
    ''' </summary>
    Private _selectedTemplate As Court.Business.cSentenceTemplate = Nothing
    Private _courtTypeID As Integer = 0
    Private _statuteID As Integer = 0
    ''' <summary>
    ''' Stays True while Search rebuilds the grid, so fg_RowColChange ignores the row changes that
    ''' the rebuild itself causes.
    ''' </summary>
    Private _loading As Boolean = False

    ''' <summary>
    ''' An ID of zero or less skips the preselection in SetupDisplay, leaving that combo box on its
    ''' first entry, the "&lt;&lt; ALL &gt;&gt;" one.
    ''' </summary>
    Public Sub New(ByVal courtTypeID As Integer, ByVal statuteID As Integer)
        InitializeComponent()
        _courtTypeID = courtTypeID
        _statuteID = statuteID
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectItem()
    End Sub

    Private Sub frmSentenceTemplateChooser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupDisplay()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        SelectItem()
    End Sub

    Private Sub fg_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.RowColChange
        ' Row 0 is the header, since Search keeps only it when clearing, so only data rows set the
        ' selection. The cast relies on Search having put a cSentenceTemplate in each data row's
        ' UserData.
        If Not _loading AndAlso fg.Row > 0 Then
            _selectedTemplate = DirectCast(fg.Rows.Item(fg.Row).UserData, Court.Business.cSentenceTemplate)
            Me.Text = "Sentence Template Chooser - " & _selectedTemplate.TemplateName
        End If
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ' Index 0 is the "<< ALL >>" entry in the court type and statute lists. The judge list
        ' gets no entry when it is empty, hence the count check before touching it.
        cboCourtType.SelectedIndex = 0
        cboStatute.SelectedIndex = 0
        If cboJudge.Items.Count > 0 Then cboJudge.SelectedIndex = 0
        Search()
    End Sub

#Region " Public Properties "
    Public ReadOnly Property GetSelectedTemplate() As Court.Business.cSentenceTemplate
        Get
            Return _selectedTemplate
        End Get
    End Property
#End Region

#Region " Private Methods "
    Private Sub SelectItem()
        ' Without this check, OK could close the dialog while GetSelectedTemplate returns Nothing.
        If _selectedTemplate Is Nothing Then
            MessageBox.Show("Please selecte a template to apply.", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub SetupDisplay()
        Dim j As Court.Business.cCourtTypes = CourtGlobal.Globals.CourtTypes
        Dim c As List(Of Court.Business.cCourtType) = (From t As Court.Business.cCourtType In j Order By t.CourtTypeDescription Select t).ToList()
        Dim s As Court.Business.cStatutes = CourtGlobal.Globals.Statutes
        Dim st As List(Of Court.Business.cStatute) = (From t As Court.Business.cStatute In s Order By t.StatuteShortDescription Select t).ToList()
        Dim judges As Court.Business.cPartyJudges = CourtGlobal.Globals.PartyJudges_Active
        Dim p As List(Of Court.Business.cParty) = (From t As Court.Business.cParty In judges Order By t.DisplayName Select t).ToList()

        ' The "<< ALL >>" entries use ID -1 so that Search's "> 0" tests add no where clause for
        ' them. They are inserted after sorting so they stay first.
        Dim ct As New Court.Business.cCourtType(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        ct.CourtTypeDescription = "<< ALL >>"
        ct.CourtTypeID = -1
        c.Insert(0, ct)

        Dim ts As New Court.Business.cStatute(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        ts.StatuteShortDescription = "<< ALL >>"
        ts.StatuteID = -1
        st.Insert(0, ts)

        ' If the judge list already starts with an all-judges entry, it is replaced in this local list
        ' by a new "<< ALL >>" entry rather than given a second one. An empty list gets no ALL entry.
        If p.Count > 0 AndAlso p(0).DisplayName.StartsWith("<--- ALL JUDGES --->") Then
            Dim pa0 As New Court.Business.cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            Dim pn0 As New Court.Business.cPartyName(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            pn0.LastOrBusinessName = "<< ALL >>"
            pa0.PartyNames.Add(pn0)
            p(0) = pa0
        ElseIf p.Count > 0 Then
            Dim pa As New Court.Business.cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            Dim pn As New Court.Business.cPartyName(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            pn.LastOrBusinessName = "<< ALL >>"
            pa.PartyNames.Add(pn)
            p.Insert(0, pa)
        End If

        ' Binding a non-empty list selects its first item, so each filter starts at "<< ALL >>"
        ' unless the lines below override it.
        cboCourtType.DataSource = c
        cboCourtType.DisplayMember = "CourtTypeDescription"
        cboCourtType.ValueMember = "CourtTypeID"

        cboStatute.DataSource = st
        cboStatute.DisplayMember = "StatuteShortDescription"
        cboStatute.ValueMember = "StatuteID"

        cboJudge.DataSource = p
        cboJudge.DisplayMember = "DisplayName"
        cboJudge.ValueMember = "PartyID"

        ' This selects an entry only if GetByID returns an item that is present in the bound,
        ' sorted list.
        If _courtTypeID > 0 Then cboCourtType.SelectedItem = CourtGlobal.Globals.CourtTypes.GetByID(_courtTypeID)

        If _statuteID > 0 Then cboStatute.SelectedItem = CourtGlobal.Globals.Statutes.GetByID(_statuteID)

        Search()
    End Sub

    Private Sub Search()
        _selectedTemplate = Nothing
        Me.Text = "Sentence Template Chooser"
        _loading = True
        fg.Redraw = False
        ' Setting the count to 1 drops every data row and keeps the header row.
        fg.Rows.Count = 1
        Dim sql As String = String.Empty
        sql = "select * from tblSentenceTemplate "
        Dim ct As Court.Business.cCourtType = CType(cboCourtType.SelectedItem, Court.Business.cCourtType)
        Dim s As Court.Business.cStatute = CType(cboStatute.SelectedItem, Court.Business.cStatute)
        Dim p As Court.Business.cParty = CType(cboJudge.SelectedItem, Court.Business.cParty)

        ' The where check decides whether a clause comes first. For example, court type 3, statute
        ' 12 and judge ALL give "select * from tblSentenceTemplate  where courttypeid = 3 and
        ' statuteid = 12".
        If (ct IsNot Nothing) AndAlso (ct.CourtTypeID > 0) Then
            sql &= " where courttypeid = " & ct.CourtTypeID
        End If

        If (s IsNot Nothing) AndAlso (s.StatuteID > 0) Then
            If sql.IndexOf("where") > -1 Then
                sql &= " and statuteid = " & s.StatuteID
            Else
                sql &= " where statuteid = " & s.StatuteID
            End If
        End If

        If (p IsNot Nothing) AndAlso (p.PartyID > 0) Then
            If sql.IndexOf("where") > -1 Then
                sql &= " and judgeid = " & p.PartyID
            Else
                sql &= " where judgeid = " & p.PartyID
            End If
        End If

        Dim templates As New Court.Business.cSentenceTemplates(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        templates.Load(sql)
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        For Each t As Court.Business.cSentenceTemplate In templates
            r = fg.Rows.Add()
            ' Columns 1 to 4 hold the template name, court type, statute and judge. A column stays
            ' blank when the template has no ID for it.
            r(1) = t.TemplateName
            If t.CourtTypeID > 0 Then
                ct = Nothing
                ct = CourtGlobal.Globals.CourtTypes.GetByID(t.CourtTypeID)
                r(2) = ct.CourtTypeDescription
            End If

            If t.StatuteID > 0 Then
                s = Nothing
                s = CourtGlobal.Globals.Statutes.GetByID(t.StatuteID)
                r(3) = s.StatuteShortDescription
            End If

            ' Judges are looked up among active judges only, so a template whose judge is not
            ' found leaves column 4 blank instead of failing.
            If t.JudgeID > 0 Then
                p = Nothing
                p = CourtGlobal.Globals.PartyJudges_Active.GetByID(t.JudgeID)
                If p IsNot Nothing Then r(4) = p.DisplayName
            End If

            r.UserData = t
        Next

        ' Redraw was turned off before the fill, so the grid repaints once here, after sizing,
        ' rather than once per added row.
        fg.AutoSizeRows()
        fg.AutoSizeCols()
        fg.Redraw = True
        _loading = False
        ' Moving the column away and back after _loading is cleared raises RowColChange for the
        ' grid's current row. That sets _selectedTemplate and the window title without a click
        ' from the user.
        If fg.Rows.Count > 1 Then
            fg.Col = 2
            fg.Col = 1
        End If
    End Sub
#End Region

End Class
