<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSupport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSupport))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabDocketParsing = New System.Windows.Forms.TabPage()
        Me.tabStats = New System.Windows.Forms.TabPage()
        Me.txtStats = New System.Windows.Forms.TextBox()
        Me.tabOpenCases = New System.Windows.Forms.TabPage()
        Me.fgOpenCases = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tabOpenParties = New System.Windows.Forms.TabPage()
        Me.fgOpenParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tabLog = New System.Windows.Forms.TabPage()
        Me.txtLogDetail = New System.Windows.Forms.TextBox()
        Me.sptLogDetail = New System.Windows.Forms.Splitter()
        Me.fgLogItems = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tabActivity = New System.Windows.Forms.TabPage()
        Me.fgActivity = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tabOtherItems = New System.Windows.Forms.TabPage()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.lblErrReport = New System.Windows.Forms.Label()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.txtErrorReportNo = New System.Windows.Forms.TextBox()
        Me.pnlIFXSearch = New System.Windows.Forms.Panel()
        Me.lblSearchText = New System.Windows.Forms.Label()
        Me.chkMSSQL = New System.Windows.Forms.CheckBox()
        Me.btnButton1 = New System.Windows.Forms.Button()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.txtCommandResults = New System.Windows.Forms.TextBox()
        Me.txtOvationLikeSearch = New System.Windows.Forms.TextBox()
        Me.lblIFXQuery = New System.Windows.Forms.Label()
        Me.radName = New System.Windows.Forms.RadioButton()
        Me.txtIFXConnString = New System.Windows.Forms.TextBox()
        Me.radCase = New System.Windows.Forms.RadioButton()
        Me.lblIFXConn = New System.Windows.Forms.Label()
        Me.radCitation = New System.Windows.Forms.RadioButton()
        Me.txtQuery = New System.Windows.Forms.TextBox()
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.btnTurnOffdebugMode = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabStats.SuspendLayout()
        Me.tabOpenCases.SuspendLayout()
        CType(Me.fgOpenCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOpenParties.SuspendLayout()
        CType(Me.fgOpenParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLog.SuspendLayout()
        CType(Me.fgLogItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabActivity.SuspendLayout()
        CType(Me.fgActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOtherItems.SuspendLayout()
        Me.pnlIFXSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabDocketParsing)
        Me.TabControl1.Controls.Add(Me.tabStats)
        Me.TabControl1.Controls.Add(Me.tabOpenCases)
        Me.TabControl1.Controls.Add(Me.tabOpenParties)
        Me.TabControl1.Controls.Add(Me.tabLog)
        Me.TabControl1.Controls.Add(Me.tabActivity)
        Me.TabControl1.Controls.Add(Me.tabOtherItems)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(691, 388)
        Me.TabControl1.TabIndex = 0
        '
        'tabDocketParsing
        '
        Me.tabDocketParsing.Location = New System.Drawing.Point(4, 22)
        Me.tabDocketParsing.Name = "tabDocketParsing"
        Me.tabDocketParsing.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDocketParsing.Size = New System.Drawing.Size(683, 362)
        Me.tabDocketParsing.TabIndex = 2
        Me.tabDocketParsing.Text = "Docket Parsing"
        Me.tabDocketParsing.UseVisualStyleBackColor = True
        '
        'tabStats
        '
        Me.tabStats.Controls.Add(Me.txtStats)
        Me.tabStats.Location = New System.Drawing.Point(4, 22)
        Me.tabStats.Name = "tabStats"
        Me.tabStats.Size = New System.Drawing.Size(683, 362)
        Me.tabStats.TabIndex = 3
        Me.tabStats.Text = "App Statistics"
        Me.tabStats.UseVisualStyleBackColor = True
        '
        'txtStats
        '
        Me.txtStats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStats.Location = New System.Drawing.Point(0, 0)
        Me.txtStats.Multiline = True
        Me.txtStats.Name = "txtStats"
        Me.txtStats.ReadOnly = True
        Me.txtStats.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStats.Size = New System.Drawing.Size(683, 362)
        Me.txtStats.TabIndex = 0
        '
        'tabOpenCases
        '
        Me.tabOpenCases.Controls.Add(Me.fgOpenCases)
        Me.tabOpenCases.Location = New System.Drawing.Point(4, 22)
        Me.tabOpenCases.Name = "tabOpenCases"
        Me.tabOpenCases.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOpenCases.Size = New System.Drawing.Size(683, 362)
        Me.tabOpenCases.TabIndex = 4
        Me.tabOpenCases.Text = "Open Cases"
        Me.tabOpenCases.UseVisualStyleBackColor = True
        '
        'fgOpenCases
        '
        Me.fgOpenCases.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgOpenCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgOpenCases.Location = New System.Drawing.Point(3, 3)
        Me.fgOpenCases.Name = "fgOpenCases"
        Me.fgOpenCases.Rows.DefaultSize = 17
        Me.fgOpenCases.Size = New System.Drawing.Size(677, 356)
        Me.fgOpenCases.TabIndex = 0
        '
        'tabOpenParties
        '
        Me.tabOpenParties.Controls.Add(Me.fgOpenParties)
        Me.tabOpenParties.Location = New System.Drawing.Point(4, 22)
        Me.tabOpenParties.Name = "tabOpenParties"
        Me.tabOpenParties.Size = New System.Drawing.Size(683, 362)
        Me.tabOpenParties.TabIndex = 6
        Me.tabOpenParties.Text = "Open Parties"
        Me.tabOpenParties.UseVisualStyleBackColor = True
        '
        'fgOpenParties
        '
        Me.fgOpenParties.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgOpenParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgOpenParties.Location = New System.Drawing.Point(0, 0)
        Me.fgOpenParties.Name = "fgOpenParties"
        Me.fgOpenParties.Rows.DefaultSize = 17
        Me.fgOpenParties.Size = New System.Drawing.Size(683, 362)
        Me.fgOpenParties.TabIndex = 1
        '
        'tabLog
        '
        Me.tabLog.Controls.Add(Me.txtLogDetail)
        Me.tabLog.Controls.Add(Me.sptLogDetail)
        Me.tabLog.Controls.Add(Me.fgLogItems)
        Me.tabLog.Location = New System.Drawing.Point(4, 22)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tabLog.Size = New System.Drawing.Size(683, 362)
        Me.tabLog.TabIndex = 5
        Me.tabLog.Text = "Running Log"
        Me.tabLog.UseVisualStyleBackColor = True
        '
        'txtLogDetail
        '
        Me.txtLogDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLogDetail.Location = New System.Drawing.Point(0, 203)
        Me.txtLogDetail.Multiline = True
        Me.txtLogDetail.Name = "txtLogDetail"
        Me.txtLogDetail.ReadOnly = True
        Me.txtLogDetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLogDetail.Size = New System.Drawing.Size(683, 159)
        Me.txtLogDetail.TabIndex = 2
        '
        'sptLogDetail
        '
        Me.sptLogDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.sptLogDetail.Location = New System.Drawing.Point(0, 200)
        Me.sptLogDetail.Name = "sptLogDetail"
        Me.sptLogDetail.Size = New System.Drawing.Size(683, 3)
        Me.sptLogDetail.TabIndex = 1
        Me.sptLogDetail.TabStop = False
        '
        'fgLogItems
        '
        Me.fgLogItems.ColumnInfo = "9,0,0,0,0,85,Columns:"
        Me.fgLogItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgLogItems.Location = New System.Drawing.Point(0, 0)
        Me.fgLogItems.Name = "fgLogItems"
        Me.fgLogItems.Rows.DefaultSize = 17
        Me.fgLogItems.Size = New System.Drawing.Size(683, 200)
        Me.fgLogItems.TabIndex = 0
        '
        'tabActivity
        '
        Me.tabActivity.Controls.Add(Me.fgActivity)
        Me.tabActivity.Location = New System.Drawing.Point(4, 22)
        Me.tabActivity.Name = "tabActivity"
        Me.tabActivity.Padding = New System.Windows.Forms.Padding(3)
        Me.tabActivity.Size = New System.Drawing.Size(683, 362)
        Me.tabActivity.TabIndex = 7
        Me.tabActivity.Text = "Activity Monitor"
        Me.tabActivity.UseVisualStyleBackColor = True
        '
        'fgActivity
        '
        Me.fgActivity.ColumnInfo = "10,1,0,0,0,85,Columns:0{Width:31;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgActivity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgActivity.Location = New System.Drawing.Point(3, 3)
        Me.fgActivity.Name = "fgActivity"
        Me.fgActivity.Rows.DefaultSize = 17
        Me.fgActivity.Size = New System.Drawing.Size(677, 356)
        Me.fgActivity.TabIndex = 2
        '
        'tabOtherItems
        '
        Me.tabOtherItems.Controls.Add(Me.btnTurnOffdebugMode)
        Me.tabOtherItems.Controls.Add(Me.btnConvert)
        Me.tabOtherItems.Controls.Add(Me.lblErrReport)
        Me.tabOtherItems.Controls.Add(Me.lblResult)
        Me.tabOtherItems.Controls.Add(Me.txtErrorReportNo)
        Me.tabOtherItems.Controls.Add(Me.pnlIFXSearch)
        Me.tabOtherItems.Controls.Add(Me.txtQuery)
        Me.tabOtherItems.Location = New System.Drawing.Point(4, 22)
        Me.tabOtherItems.Name = "tabOtherItems"
        Me.tabOtherItems.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOtherItems.Size = New System.Drawing.Size(683, 362)
        Me.tabOtherItems.TabIndex = 8
        Me.tabOtherItems.Text = "ErrorReport"
        Me.tabOtherItems.UseVisualStyleBackColor = True
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(277, 96)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(78, 24)
        Me.btnConvert.TabIndex = 21
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'lblErrReport
        '
        Me.lblErrReport.AutoSize = True
        Me.lblErrReport.Location = New System.Drawing.Point(60, 83)
        Me.lblErrReport.Name = "lblErrReport"
        Me.lblErrReport.Size = New System.Drawing.Size(62, 13)
        Me.lblErrReport.TabIndex = 20
        Me.lblErrReport.Text = "Err Report#"
        '
        'lblResult
        '
        Me.lblResult.AutoSize = True
        Me.lblResult.Location = New System.Drawing.Point(8, 136)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(37, 13)
        Me.lblResult.TabIndex = 19
        Me.lblResult.Text = "Result"
        '
        'txtErrorReportNo
        '
        Me.txtErrorReportNo.Location = New System.Drawing.Point(63, 99)
        Me.txtErrorReportNo.Name = "txtErrorReportNo"
        Me.txtErrorReportNo.Size = New System.Drawing.Size(208, 20)
        Me.txtErrorReportNo.TabIndex = 18
        '
        'pnlIFXSearch
        '
        Me.pnlIFXSearch.Controls.Add(Me.lblSearchText)
        Me.pnlIFXSearch.Controls.Add(Me.chkMSSQL)
        Me.pnlIFXSearch.Controls.Add(Me.btnButton1)
        Me.pnlIFXSearch.Controls.Add(Me.btnRun)
        Me.pnlIFXSearch.Controls.Add(Me.txtCommandResults)
        Me.pnlIFXSearch.Controls.Add(Me.txtOvationLikeSearch)
        Me.pnlIFXSearch.Controls.Add(Me.lblIFXQuery)
        Me.pnlIFXSearch.Controls.Add(Me.radName)
        Me.pnlIFXSearch.Controls.Add(Me.txtIFXConnString)
        Me.pnlIFXSearch.Controls.Add(Me.radCase)
        Me.pnlIFXSearch.Controls.Add(Me.lblIFXConn)
        Me.pnlIFXSearch.Controls.Add(Me.radCitation)
        Me.pnlIFXSearch.Location = New System.Drawing.Point(500, 46)
        Me.pnlIFXSearch.Name = "pnlIFXSearch"
        Me.pnlIFXSearch.Size = New System.Drawing.Size(180, 54)
        Me.pnlIFXSearch.TabIndex = 17
        Me.pnlIFXSearch.Visible = False
        '
        'lblSearchText
        '
        Me.lblSearchText.AutoSize = True
        Me.lblSearchText.Location = New System.Drawing.Point(3, 12)
        Me.lblSearchText.Name = "lblSearchText"
        Me.lblSearchText.Size = New System.Drawing.Size(68, 13)
        Me.lblSearchText.TabIndex = 6
        Me.lblSearchText.Text = "Search Text:"
        '
        'chkMSSQL
        '
        Me.chkMSSQL.AutoSize = True
        Me.chkMSSQL.Location = New System.Drawing.Point(261, 64)
        Me.chkMSSQL.Name = "chkMSSQL"
        Me.chkMSSQL.Size = New System.Drawing.Size(61, 17)
        Me.chkMSSQL.TabIndex = 16
        Me.chkMSSQL.Text = "MSSQL"
        Me.chkMSSQL.UseVisualStyleBackColor = True
        '
        'btnButton1
        '
        Me.btnButton1.Location = New System.Drawing.Point(-4, 60)
        Me.btnButton1.Name = "btnButton1"
        Me.btnButton1.Size = New System.Drawing.Size(194, 23)
        Me.btnButton1.TabIndex = 4
        Me.btnButton1.Text = "Test"
        Me.btnButton1.UseVisualStyleBackColor = True
        '
        'btnRun
        '
        Me.btnRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRun.Location = New System.Drawing.Point(666, 128)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(75, 23)
        Me.btnRun.TabIndex = 15
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'txtCommandResults
        '
        Me.txtCommandResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCommandResults.Location = New System.Drawing.Point(-4, 157)
        Me.txtCommandResults.Multiline = True
        Me.txtCommandResults.Name = "txtCommandResults"
        Me.txtCommandResults.ReadOnly = True
        Me.txtCommandResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCommandResults.Size = New System.Drawing.Size(733, 182)
        Me.txtCommandResults.TabIndex = 5
        '
        'txtOvationLikeSearch
        '
        Me.txtOvationLikeSearch.Location = New System.Drawing.Point(77, 9)
        Me.txtOvationLikeSearch.Name = "txtOvationLikeSearch"
        Me.txtOvationLikeSearch.Size = New System.Drawing.Size(372, 20)
        Me.txtOvationLikeSearch.TabIndex = 7
        '
        'lblIFXQuery
        '
        Me.lblIFXQuery.AutoSize = True
        Me.lblIFXQuery.Location = New System.Drawing.Point(-13, 114)
        Me.lblIFXQuery.Name = "lblIFXQuery"
        Me.lblIFXQuery.Size = New System.Drawing.Size(57, 13)
        Me.lblIFXQuery.TabIndex = 13
        Me.lblIFXQuery.Text = "IFX Query:"
        '
        'radName
        '
        Me.radName.AutoSize = True
        Me.radName.Checked = True
        Me.radName.Location = New System.Drawing.Point(6, 37)
        Me.radName.Name = "radName"
        Me.radName.Size = New System.Drawing.Size(53, 17)
        Me.radName.TabIndex = 8
        Me.radName.TabStop = True
        Me.radName.Text = "Name"
        Me.radName.UseVisualStyleBackColor = True
        '
        'txtIFXConnString
        '
        Me.txtIFXConnString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIFXConnString.Location = New System.Drawing.Point(65, 83)
        Me.txtIFXConnString.Name = "txtIFXConnString"
        Me.txtIFXConnString.Size = New System.Drawing.Size(676, 20)
        Me.txtIFXConnString.TabIndex = 12
        Me.txtIFXConnString.Text = "Host=127.0.0.1;Service=SERVICENUM;Server=SERVER;Database=DATABASE;User Id=USER;Pa" & _
            "ssword=PASSWORD;"
        '
        'radCase
        '
        Me.radCase.AutoSize = True
        Me.radCase.Location = New System.Drawing.Point(65, 37)
        Me.radCase.Name = "radCase"
        Me.radCase.Size = New System.Drawing.Size(59, 17)
        Me.radCase.TabIndex = 9
        Me.radCase.Text = "Case #"
        Me.radCase.UseVisualStyleBackColor = True
        '
        'lblIFXConn
        '
        Me.lblIFXConn.AutoSize = True
        Me.lblIFXConn.Location = New System.Drawing.Point(-13, 86)
        Me.lblIFXConn.Name = "lblIFXConn"
        Me.lblIFXConn.Size = New System.Drawing.Size(84, 13)
        Me.lblIFXConn.TabIndex = 11
        Me.lblIFXConn.Text = "IFX Conn String:"
        '
        'radCitation
        '
        Me.radCitation.AutoSize = True
        Me.radCitation.Location = New System.Drawing.Point(130, 37)
        Me.radCitation.Name = "radCitation"
        Me.radCitation.Size = New System.Drawing.Size(60, 17)
        Me.radCitation.TabIndex = 10
        Me.radCitation.Text = "Citation"
        Me.radCitation.UseVisualStyleBackColor = True
        '
        'txtQuery
        '
        Me.txtQuery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuery.Location = New System.Drawing.Point(63, 129)
        Me.txtQuery.Multiline = True
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.Size = New System.Drawing.Size(612, 209)
        Me.txtQuery.TabIndex = 14
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Enabled = True
        Me.tmrRefresh.Interval = 2500
        '
        'btnTurnOffdebugMode
        '
        Me.btnTurnOffdebugMode.Location = New System.Drawing.Point(20, 6)
        Me.btnTurnOffdebugMode.Name = "btnButton2"
        Me.btnTurnOffdebugMode.Size = New System.Drawing.Size(144, 24)
        Me.btnTurnOffdebugMode.TabIndex = 22
        Me.btnTurnOffdebugMode.Text = "Turn off &Debug Mode"
        Me.btnTurnOffdebugMode.UseVisualStyleBackColor = True
        '
        'frmSupport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 388)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSupport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Court Case System - Support/Debug Utilities"
        Me.TabControl1.ResumeLayout(False)
        Me.tabStats.ResumeLayout(False)
        Me.tabStats.PerformLayout()
        Me.tabOpenCases.ResumeLayout(False)
        CType(Me.fgOpenCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOpenParties.ResumeLayout(False)
        CType(Me.fgOpenParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLog.ResumeLayout(False)
        Me.tabLog.PerformLayout()
        CType(Me.fgLogItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabActivity.ResumeLayout(False)
        CType(Me.fgActivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOtherItems.ResumeLayout(False)
        Me.tabOtherItems.PerformLayout()
        Me.pnlIFXSearch.ResumeLayout(False)
        Me.pnlIFXSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabDocketParsing As System.Windows.Forms.TabPage
    Friend WithEvents tabStats As System.Windows.Forms.TabPage
    Friend WithEvents txtStats As System.Windows.Forms.TextBox
    Friend WithEvents tabOpenCases As System.Windows.Forms.TabPage
    Friend WithEvents fgOpenCases As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents tabLog As System.Windows.Forms.TabPage
    Friend WithEvents fgLogItems As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtLogDetail As System.Windows.Forms.TextBox
    Friend WithEvents sptLogDetail As System.Windows.Forms.Splitter
    Friend WithEvents tabOpenParties As System.Windows.Forms.TabPage
    Friend WithEvents fgOpenParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tabActivity As System.Windows.Forms.TabPage
    Friend WithEvents fgActivity As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tabOtherItems As System.Windows.Forms.TabPage
    Friend WithEvents btnButton1 As System.Windows.Forms.Button
    Friend WithEvents txtCommandResults As System.Windows.Forms.TextBox
    Friend WithEvents radCase As System.Windows.Forms.RadioButton
    Friend WithEvents radName As System.Windows.Forms.RadioButton
    Friend WithEvents txtOvationLikeSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchText As System.Windows.Forms.Label
    Friend WithEvents radCitation As System.Windows.Forms.RadioButton
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents txtQuery As System.Windows.Forms.TextBox
    Friend WithEvents lblIFXQuery As System.Windows.Forms.Label
    Friend WithEvents txtIFXConnString As System.Windows.Forms.TextBox
    Friend WithEvents lblIFXConn As System.Windows.Forms.Label
    Friend WithEvents chkMSSQL As System.Windows.Forms.CheckBox
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents lblErrReport As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents txtErrorReportNo As System.Windows.Forms.TextBox
    Friend WithEvents pnlIFXSearch As System.Windows.Forms.Panel
    Friend WithEvents btnTurnOffdebugMode As System.Windows.Forms.Button
End Class
