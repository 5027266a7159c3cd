<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDashboard
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim PaintElement1 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GradientEffect1 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim PieChartAppearance1 As Infragistics.UltraChart.Resources.Appearance.PieChartAppearance = New Infragistics.UltraChart.Resources.Appearance.PieChartAppearance
        Dim ChartTextAppearance1 As Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance = New Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PaintElement2 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim ColumnChartAppearance3 As Infragistics.UltraChart.Resources.Appearance.ColumnChartAppearance = New Infragistics.UltraChart.Resources.Appearance.ColumnChartAppearance
        Dim ChartTextAppearance4 As Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance = New Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance
        Dim GradientEffect2 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.UltraPanel1 = New System.Windows.Forms.Panel
        Me.UltraPanel2 = New System.Windows.Forms.Panel
        Me.pnlPieChart = New System.Windows.Forms.Panel
        Me.uChartLower = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UltraSplitter3 = New System.Windows.Forms.Splitter
        Me.pnlGroupings = New System.Windows.Forms.Panel
        Me.ulvGroupings = New Infragistics.Win.UltraWinListView.UltraListView
        Me.UltraSplitter2 = New System.Windows.Forms.Splitter
        Me.uChartUpper = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UltraSplitter1 = New System.Windows.Forms.Splitter
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlLeftBottom = New System.Windows.Forms.Panel
        Me.ugDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.pnlTotals = New System.Windows.Forms.Panel
        Me.lblTotalTime = New System.Windows.Forms.Label
        Me.lblTotalCost = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlLeftTop = New System.Windows.Forms.Panel
        Me.ugDash = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.pnlBase.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        Me.pnlPieChart.SuspendLayout()
        CType(Me.uChartLower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroupings.SuspendLayout()
        CType(Me.ulvGroupings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uChartUpper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        Me.pnlLeftBottom.SuspendLayout()
        CType(Me.ugDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotals.SuspendLayout()
        Me.pnlLeftTop.SuspendLayout()
        CType(Me.ugDash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.UltraPanel1)
        Me.pnlBase.Controls.Add(Me.UltraSplitter1)
        Me.pnlBase.Controls.Add(Me.pnlLeft)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1240, 820)
        Me.pnlBase.TabIndex = 0
        '
        'UltraPanel1
        '
        Me.UltraPanel1.Controls.Add(Me.UltraPanel2)
        Me.UltraPanel1.Controls.Add(Me.UltraSplitter2)
        Me.UltraPanel1.Controls.Add(Me.uChartUpper)
        Me.UltraPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel1.Location = New System.Drawing.Point(405, 0)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(835, 820)
        Me.UltraPanel1.TabIndex = 4
        '
        'UltraPanel2
        '
        Me.UltraPanel2.Controls.Add(Me.pnlPieChart)
        Me.UltraPanel2.Controls.Add(Me.UltraSplitter3)
        Me.UltraPanel2.Controls.Add(Me.pnlGroupings)
        Me.UltraPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel2.Location = New System.Drawing.Point(0, 415)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(835, 405)
        Me.UltraPanel2.TabIndex = 3
        '
        'pnlPieChart
        '
        Me.pnlPieChart.Controls.Add(Me.uChartLower)
        Me.pnlPieChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPieChart.Location = New System.Drawing.Point(138, 0)
        Me.pnlPieChart.Name = "pnlPieChart"
        Me.pnlPieChart.Size = New System.Drawing.Size(697, 405)
        Me.pnlPieChart.TabIndex = 4
        '
        'uChartLower
        '
        Me.uChartLower.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.uChartLower.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PaintElement1.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.uChartLower.Axis.PE = PaintElement1
        Me.uChartLower.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.uChartLower.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.uChartLower.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.uChartLower.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.uChartLower.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.X.LineThickness = 1
        Me.uChartLower.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartLower.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.X.MajorGridLines.Visible = True
        Me.uChartLower.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartLower.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.X.MinorGridLines.Visible = False
        Me.uChartLower.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartLower.Axis.X.Visible = True
        Me.uChartLower.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.uChartLower.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.X2.Labels.ItemFormatString = ""
        Me.uChartLower.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.X2.Labels.Visible = False
        Me.uChartLower.Axis.X2.LineThickness = 1
        Me.uChartLower.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartLower.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.X2.MajorGridLines.Visible = True
        Me.uChartLower.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartLower.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.X2.MinorGridLines.Visible = False
        Me.uChartLower.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartLower.Axis.X2.Visible = False
        Me.uChartLower.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.uChartLower.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.uChartLower.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Y.LineThickness = 1
        Me.uChartLower.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartLower.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Y.MajorGridLines.Visible = True
        Me.uChartLower.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartLower.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Y.MinorGridLines.Visible = False
        Me.uChartLower.Axis.Y.TickmarkInterval = 10
        Me.uChartLower.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartLower.Axis.Y.Visible = True
        Me.uChartLower.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.uChartLower.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Y2.Labels.ItemFormatString = ""
        Me.uChartLower.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Y2.Labels.Visible = False
        Me.uChartLower.Axis.Y2.LineThickness = 1
        Me.uChartLower.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartLower.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Y2.MajorGridLines.Visible = True
        Me.uChartLower.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartLower.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Y2.MinorGridLines.Visible = False
        Me.uChartLower.Axis.Y2.TickmarkInterval = 10
        Me.uChartLower.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartLower.Axis.Y2.Visible = False
        Me.uChartLower.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.uChartLower.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Z.Labels.ItemFormatString = ""
        Me.uChartLower.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.uChartLower.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Z.Labels.Visible = False
        Me.uChartLower.Axis.Z.LineThickness = 1
        Me.uChartLower.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartLower.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Z.MajorGridLines.Visible = True
        Me.uChartLower.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartLower.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Z.MinorGridLines.Visible = False
        Me.uChartLower.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartLower.Axis.Z.Visible = False
        Me.uChartLower.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.uChartLower.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Z2.Labels.ItemFormatString = ""
        Me.uChartLower.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartLower.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.uChartLower.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartLower.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartLower.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartLower.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartLower.Axis.Z2.Labels.Visible = False
        Me.uChartLower.Axis.Z2.LineThickness = 1
        Me.uChartLower.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartLower.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Z2.MajorGridLines.Visible = True
        Me.uChartLower.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartLower.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartLower.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartLower.Axis.Z2.MinorGridLines.Visible = False
        Me.uChartLower.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartLower.Axis.Z2.Visible = False
        Me.uChartLower.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uChartLower.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.uChartLower.Border.Color = System.Drawing.Color.Transparent
        Me.uChartLower.ColorModel.AlphaLevel = CType(150, Byte)
        Me.uChartLower.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.uChartLower.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.uChartLower.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.uChartLower.ColorModel.Scaling = Infragistics.UltraChart.Shared.Styles.ColorScaling.RowWise
        Me.uChartLower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uChartLower.Effects.Effects.Add(GradientEffect1)
        Me.uChartLower.EmptyChartText = ""
        Me.uChartLower.Legend.BackgroundColor = System.Drawing.Color.Transparent
        Me.uChartLower.Legend.BorderColor = System.Drawing.Color.Transparent
        Me.uChartLower.Legend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uChartLower.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right
        Me.uChartLower.Legend.Visible = True
        Me.uChartLower.Location = New System.Drawing.Point(0, 0)
        Me.uChartLower.Name = "uChartLower"
        ChartTextAppearance1.ChartTextFont = New System.Drawing.Font("Arial", 7.0!)
        ChartTextAppearance1.Column = -2
        ChartTextAppearance1.ItemFormatString = "<DATA_VALUE:00.00>"
        ChartTextAppearance1.Row = -2
        ChartTextAppearance1.Visible = True
        PieChartAppearance1.ChartText.Add(ChartTextAppearance1)
        PieChartAppearance1.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        PieChartAppearance1.Labels.FormatString = "<ITEM_LABEL>"
        PieChartAppearance1.Labels.LeaderDrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Default
        Me.uChartLower.PieChart = PieChartAppearance1
        Me.uChartLower.Size = New System.Drawing.Size(697, 405)
        Me.uChartLower.TabIndex = 0
        Me.uChartLower.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.uChartLower.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        '
        'UltraSplitter3
        '
        Me.UltraSplitter3.Location = New System.Drawing.Point(133, 0)
        Me.UltraSplitter3.Name = "UltraSplitter3"
        Me.UltraSplitter3.Size = New System.Drawing.Size(5, 405)
        Me.UltraSplitter3.TabIndex = 3
        Me.UltraSplitter3.TabStop = False
        '
        'pnlGroupings
        '
        Me.pnlGroupings.Controls.Add(Me.ulvGroupings)
        Me.pnlGroupings.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGroupings.Location = New System.Drawing.Point(0, 0)
        Me.pnlGroupings.Name = "pnlGroupings"
        Me.pnlGroupings.Size = New System.Drawing.Size(133, 405)
        Me.pnlGroupings.TabIndex = 2
        '
        'ulvGroupings
        '
        Appearance7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ulvGroupings.Appearance = Appearance7
        Me.ulvGroupings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ulvGroupings.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ulvGroupings.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.BackColor = System.Drawing.Color.SlateGray
        Appearance16.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance16.TextHAlignAsString = "Center"
        Appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance16.TextVAlignAsString = "Middle"
        Me.ulvGroupings.ItemSettings.Appearance = Appearance16
        Me.ulvGroupings.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single
        Me.ulvGroupings.Location = New System.Drawing.Point(0, 0)
        Me.ulvGroupings.MainColumn.AllowMoving = Infragistics.Win.DefaultableBoolean.[False]
        Me.ulvGroupings.MainColumn.AllowSorting = Infragistics.Win.DefaultableBoolean.[False]
        Me.ulvGroupings.MainColumn.ShowSortIndicators = Infragistics.Win.DefaultableBoolean.[False]
        Me.ulvGroupings.Name = "ulvGroupings"
        Me.ulvGroupings.ShowGroups = False
        Me.ulvGroupings.Size = New System.Drawing.Size(133, 405)
        Me.ulvGroupings.TabIndex = 0
        Me.ulvGroupings.Text = "Groupings"
        Me.ulvGroupings.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Appearance24.BackColor = System.Drawing.Color.AliceBlue
        Me.ulvGroupings.ViewSettingsDetails.ColumnHeaderAppearance = Appearance24
        Me.ulvGroupings.ViewSettingsDetails.ColumnsShowSortIndicators = False
        Me.ulvGroupings.ViewSettingsDetails.FullRowSelect = True
        Me.ulvGroupings.ViewSettingsList.ImageSize = New System.Drawing.Size(0, 0)
        Me.ulvGroupings.ViewSettingsList.MultiColumn = False
        '
        'UltraSplitter2
        '
        Me.UltraSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraSplitter2.Location = New System.Drawing.Point(0, 410)
        Me.UltraSplitter2.Name = "UltraSplitter2"
        Me.UltraSplitter2.Size = New System.Drawing.Size(835, 5)
        Me.UltraSplitter2.TabIndex = 2
        Me.UltraSplitter2.TabStop = False
        '
        'uChartUpper
        '
        Me.uChartUpper.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        PaintElement2.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PaintElement2.Fill = System.Drawing.Color.AliceBlue
        Me.uChartUpper.Axis.PE = PaintElement2
        Me.uChartUpper.Axis.X.Labels.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uChartUpper.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.uChartUpper.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.uChartUpper.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uChartUpper.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.X.LineThickness = 1
        Me.uChartUpper.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartUpper.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.X.MajorGridLines.Visible = False
        Me.uChartUpper.Axis.X.Margin.Far.Value = 23.404255319148938R
        Me.uChartUpper.Axis.X.Margin.Near.Value = 2.1505376344086025R
        Me.uChartUpper.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartUpper.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.X.MinorGridLines.Visible = False
        Me.uChartUpper.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartUpper.Axis.X.Visible = True
        Me.uChartUpper.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.uChartUpper.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.uChartUpper.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.uChartUpper.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.uChartUpper.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.uChartUpper.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartUpper.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.uChartUpper.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Far
        Me.uChartUpper.Axis.X2.LineThickness = 1
        Me.uChartUpper.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartUpper.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.X2.MajorGridLines.Visible = True
        Me.uChartUpper.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartUpper.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.X2.MinorGridLines.Visible = False
        Me.uChartUpper.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartUpper.Axis.X2.Visible = False
        Me.uChartUpper.Axis.Y.Extent = 30
        Me.uChartUpper.Axis.Y.Labels.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.uChartUpper.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.uChartUpper.Axis.Y.Labels.ItemFormatString = ""
        Me.uChartUpper.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.uChartUpper.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.uChartUpper.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Y.LineThickness = 1
        Me.uChartUpper.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartUpper.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Y.MajorGridLines.Visible = False
        Me.uChartUpper.Axis.Y.Margin.Near.Value = 1.6666666666666667R
        Me.uChartUpper.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartUpper.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Y.MinorGridLines.Visible = True
        Me.uChartUpper.Axis.Y.TickmarkInterval = 50
        Me.uChartUpper.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartUpper.Axis.Y.Visible = True
        Me.uChartUpper.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.uChartUpper.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.uChartUpper.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.Y2.Labels.ItemFormatString = ""
        Me.uChartUpper.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.uChartUpper.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Y2.Labels.Visible = False
        Me.uChartUpper.Axis.Y2.LineThickness = 1
        Me.uChartUpper.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartUpper.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Y2.MajorGridLines.Visible = True
        Me.uChartUpper.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartUpper.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Y2.MinorGridLines.Visible = False
        Me.uChartUpper.Axis.Y2.TickmarkInterval = 50
        Me.uChartUpper.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartUpper.Axis.Y2.Visible = False
        Me.uChartUpper.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.uChartUpper.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.uChartUpper.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.uChartUpper.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartUpper.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.uChartUpper.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Z.Labels.Visible = False
        Me.uChartUpper.Axis.Z.LineThickness = 1
        Me.uChartUpper.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartUpper.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Z.MajorGridLines.Visible = True
        Me.uChartUpper.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartUpper.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Z.MinorGridLines.Visible = False
        Me.uChartUpper.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartUpper.Axis.Z.Visible = False
        Me.uChartUpper.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartUpper.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.uChartUpper.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.Z2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.uChartUpper.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.uChartUpper.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.uChartUpper.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.uChartUpper.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.uChartUpper.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.uChartUpper.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.uChartUpper.Axis.Z2.Labels.Visible = False
        Me.uChartUpper.Axis.Z2.LineThickness = 1
        Me.uChartUpper.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.uChartUpper.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Z2.MajorGridLines.Visible = True
        Me.uChartUpper.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.uChartUpper.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.uChartUpper.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.uChartUpper.Axis.Z2.MinorGridLines.Visible = False
        Me.uChartUpper.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.uChartUpper.Axis.Z2.Visible = False
        Me.uChartUpper.BackColor = System.Drawing.Color.LightSteelBlue
        Me.uChartUpper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.uChartUpper.Border.Color = System.Drawing.Color.Transparent
        Me.uChartUpper.Border.Thickness = 0
        Me.uChartUpper.ColorModel.AlphaLevel = CType(150, Byte)
        Me.uChartUpper.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.uChartUpper.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.uChartUpper.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        ChartTextAppearance4.ChartTextFont = New System.Drawing.Font("Arial", 7.0!)
        ChartTextAppearance4.Column = -2
        ChartTextAppearance4.ItemFormatString = "<DATA_VALUE:00.00>"
        ChartTextAppearance4.Row = -2
        ChartTextAppearance4.Visible = True
        ColumnChartAppearance3.ChartText.Add(ChartTextAppearance4)
        Me.uChartUpper.ColumnChart = ColumnChartAppearance3
        Me.uChartUpper.Data.ZeroAligned = True
        Me.uChartUpper.Dock = System.Windows.Forms.DockStyle.Top
        Me.uChartUpper.Effects.Effects.Add(GradientEffect2)
        Me.uChartUpper.EmptyChartText = ""
        Me.uChartUpper.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right
        Me.uChartUpper.Location = New System.Drawing.Point(0, 0)
        Me.uChartUpper.Name = "uChartUpper"
        Me.uChartUpper.Size = New System.Drawing.Size(835, 410)
        Me.uChartUpper.TabIndex = 0
        Me.uChartUpper.TitleBottom.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.uChartUpper.TitleBottom.Text = "Case Counts"
        Me.uChartUpper.TitleTop.Visible = False
        Me.uChartUpper.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.uChartUpper.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        '
        'UltraSplitter1
        '
        Me.UltraSplitter1.Location = New System.Drawing.Point(400, 0)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.Size = New System.Drawing.Size(5, 820)
        Me.UltraSplitter1.TabIndex = 3
        Me.UltraSplitter1.TabStop = False
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.pnlLeftBottom)
        Me.pnlLeft.Controls.Add(Me.Splitter1)
        Me.pnlLeft.Controls.Add(Me.pnlLeftTop)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(400, 820)
        Me.pnlLeft.TabIndex = 5
        '
        'pnlLeftBottom
        '
        Me.pnlLeftBottom.Controls.Add(Me.ugDetails)
        Me.pnlLeftBottom.Controls.Add(Me.pnlTotals)
        Me.pnlLeftBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeftBottom.Location = New System.Drawing.Point(0, 415)
        Me.pnlLeftBottom.Name = "pnlLeftBottom"
        Me.pnlLeftBottom.Size = New System.Drawing.Size(400, 405)
        Me.pnlLeftBottom.TabIndex = 6
        '
        'ugDetails
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance1.BackColor2 = System.Drawing.Color.SlateGray
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Me.ugDetails.DisplayLayout.Appearance = Appearance1
        Appearance29.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.ActiveCellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.SystemColors.Highlight
        Appearance30.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.ActiveRowAppearance = Appearance30
        Appearance31.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.ActiveRowCellAppearance = Appearance31
        Appearance32.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.HotTrackCellAppearance = Appearance32
        Appearance15.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.HotTrackRowAppearance = Appearance15
        Appearance12.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.HotTrackRowCellAppearance = Appearance12
        Appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance8.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.RowAlternateAppearance = Appearance8
        Appearance9.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.RowAppearance = Appearance9
        Appearance13.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.SelectedCellAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.SystemColors.Highlight
        Appearance14.ForeColor = System.Drawing.Color.Black
        UltraGridBand1.Override.SelectedRowAppearance = Appearance14
        Me.ugDetails.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugDetails.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.ugDetails.DisplayLayout.GroupByBox.Appearance = Appearance25
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugDetails.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance6
        Me.ugDetails.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugDetails.DisplayLayout.GroupByBox.Hidden = True
        Appearance10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance10.BackColor2 = System.Drawing.SystemColors.Control
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugDetails.DisplayLayout.GroupByBox.PromptAppearance = Appearance10
        Me.ugDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.ugDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugDetails.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[True]
        Appearance17.BackColor = System.Drawing.SystemColors.Highlight
        Appearance17.BorderColor = System.Drawing.Color.Transparent
        Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugDetails.DisplayLayout.Override.ActiveCellAppearance = Appearance17
        Appearance5.BackColor = System.Drawing.SystemColors.Highlight
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.ActiveRowAppearance = Appearance5
        Me.ugDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugDetails.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugDetails.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.ugDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugDetails.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugDetails.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Appearance11.BorderColor = System.Drawing.Color.Transparent
        Appearance11.ForeColor = System.Drawing.Color.Black
        Appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugDetails.DisplayLayout.Override.CellAppearance = Appearance11
        Appearance18.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.CellButtonAppearance = Appearance18
        Me.ugDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugDetails.DisplayLayout.Override.CellPadding = 0
        Appearance4.BackColor = System.Drawing.SystemColors.Control
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.ugDetails.DisplayLayout.Override.GroupByRowAppearance = Appearance4
        Appearance38.BackColor = System.Drawing.Color.SlateGray
        Appearance38.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance38.FontData.Name = "Tahoma"
        Appearance38.FontData.SizeInPoints = 9.0!
        Appearance38.TextHAlignAsString = "Left"
        Appearance38.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugDetails.DisplayLayout.Override.HeaderAppearance = Appearance38
        Me.ugDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugDetails.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance3.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.HotTrackCellAppearance = Appearance3
        Appearance33.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.HotTrackRowAppearance = Appearance33
        Appearance35.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Appearance35.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.RowAlternateAppearance = Appearance35
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.Color.Transparent
        Appearance37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugDetails.DisplayLayout.Override.RowAppearance = Appearance37
        Appearance36.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.RowPreviewAppearance = Appearance36
        Appearance19.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance19.BackColor2 = System.Drawing.Color.SlateGray
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance19
        Me.ugDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugDetails.DisplayLayout.Override.RowSelectorWidth = 20
        Me.ugDetails.DisplayLayout.Override.RowSpacingAfter = 1
        Me.ugDetails.DisplayLayout.Override.RowSpacingBefore = 3
        Appearance39.BorderColor = System.Drawing.Color.Transparent
        Appearance39.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.SelectedCellAppearance = Appearance39
        Appearance20.BackColor = System.Drawing.SystemColors.Highlight
        Appearance20.ForeColor = System.Drawing.Color.Black
        Me.ugDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance20
        Me.ugDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugDetails.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugDetails.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None
        Appearance45.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugDetails.DisplayLayout.Override.TemplateAddRowAppearance = Appearance45
        Me.ugDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.Gray
        Me.ugDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dashed
        Me.ugDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Appearance46.BackColor = System.Drawing.Color.Transparent
        Me.ugDetails.DisplayLayout.SplitterBarHorizontalAppearance = Appearance46
        Me.ugDetails.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugDetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugDetails.Location = New System.Drawing.Point(0, 0)
        Me.ugDetails.Name = "ugDetails"
        Me.ugDetails.Size = New System.Drawing.Size(400, 365)
        Me.ugDetails.TabIndex = 3
        Me.ugDetails.Text = "Case Lists"
        Me.ugDetails.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnCellChange
        '
        'pnlTotals
        '
        Me.pnlTotals.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTotals.Controls.Add(Me.lblTotalTime)
        Me.pnlTotals.Controls.Add(Me.lblTotalCost)
        Me.pnlTotals.Controls.Add(Me.Label2)
        Me.pnlTotals.Controls.Add(Me.Label1)
        Me.pnlTotals.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTotals.Location = New System.Drawing.Point(0, 365)
        Me.pnlTotals.Name = "pnlTotals"
        Me.pnlTotals.Size = New System.Drawing.Size(400, 40)
        Me.pnlTotals.TabIndex = 4
        '
        'lblTotalTime
        '
        Me.lblTotalTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalTime.AutoSize = True
        Me.lblTotalTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTime.Location = New System.Drawing.Point(304, 12)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(70, 16)
        Me.lblTotalTime.TabIndex = 3
        Me.lblTotalTime.Text = "TotalTime"
        '
        'lblTotalCost
        '
        Me.lblTotalCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalCost.AutoSize = True
        Me.lblTotalCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCost.Location = New System.Drawing.Point(90, 12)
        Me.lblTotalCost.Name = "lblTotalCost"
        Me.lblTotalCost.Size = New System.Drawing.Size(66, 16)
        Me.lblTotalCost.TabIndex = 2
        Me.lblTotalCost.Text = "TotalCost"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(175, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Time To Complete:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cost Total:"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 410)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(400, 5)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'pnlLeftTop
        '
        Me.pnlLeftTop.Controls.Add(Me.ugDash)
        Me.pnlLeftTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLeftTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeftTop.Name = "pnlLeftTop"
        Me.pnlLeftTop.Size = New System.Drawing.Size(400, 410)
        Me.pnlLeftTop.TabIndex = 4
        '
        'ugDash
        '
        Appearance2.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor2 = System.Drawing.Color.SlateGray
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Me.ugDash.DisplayLayout.Appearance = Appearance2
        Appearance52.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.ActiveCellAppearance = Appearance52
        Appearance47.BackColor = System.Drawing.SystemColors.Highlight
        Appearance47.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.ActiveRowAppearance = Appearance47
        Appearance66.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.ActiveRowCellAppearance = Appearance66
        Appearance53.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.HotTrackCellAppearance = Appearance53
        Appearance50.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.HotTrackRowAppearance = Appearance50
        Appearance56.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.HotTrackRowCellAppearance = Appearance56
        Appearance54.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance54.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.RowAlternateAppearance = Appearance54
        Appearance55.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.RowAppearance = Appearance55
        Appearance71.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.SelectedCellAppearance = Appearance71
        Appearance65.BackColor = System.Drawing.SystemColors.Highlight
        Appearance65.ForeColor = System.Drawing.Color.Black
        UltraGridBand2.Override.SelectedRowAppearance = Appearance65
        Me.ugDash.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.ugDash.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugDash.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance49.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance49.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance49.BorderColor = System.Drawing.SystemColors.Window
        Me.ugDash.DisplayLayout.GroupByBox.Appearance = Appearance49
        Appearance60.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugDash.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance60
        Me.ugDash.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugDash.DisplayLayout.GroupByBox.Hidden = True
        Appearance63.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance63.BackColor2 = System.Drawing.SystemColors.Control
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance63.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugDash.DisplayLayout.GroupByBox.PromptAppearance = Appearance63
        Me.ugDash.DisplayLayout.InterBandSpacing = 10
        Me.ugDash.DisplayLayout.MaxColScrollRegions = 1
        Me.ugDash.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugDash.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[True]
        Appearance68.BackColor = System.Drawing.SystemColors.Highlight
        Appearance68.BorderColor = System.Drawing.Color.Transparent
        Appearance68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugDash.DisplayLayout.Override.ActiveCellAppearance = Appearance68
        Appearance73.BackColor = System.Drawing.SystemColors.Highlight
        Appearance73.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.ActiveRowAppearance = Appearance73
        Me.ugDash.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugDash.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugDash.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugDash.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.ugDash.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugDash.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugDash.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Appearance58.BorderColor = System.Drawing.Color.Transparent
        Appearance58.ForeColor = System.Drawing.Color.Black
        Appearance58.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugDash.DisplayLayout.Override.CellAppearance = Appearance58
        Appearance44.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.CellButtonAppearance = Appearance44
        Me.ugDash.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugDash.DisplayLayout.Override.CellPadding = 0
        Appearance62.BackColor = System.Drawing.SystemColors.Control
        Appearance62.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance62.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance62.BorderColor = System.Drawing.SystemColors.Window
        Me.ugDash.DisplayLayout.Override.GroupByRowAppearance = Appearance62
        Appearance48.BackColor = System.Drawing.Color.SlateGray
        Appearance48.BackColor2 = System.Drawing.Color.LightSteelBlue
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance48.FontData.Name = "Tahoma"
        Appearance48.FontData.SizeInPoints = 9.0!
        Appearance48.TextHAlignAsString = "Left"
        Appearance48.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugDash.DisplayLayout.Override.HeaderAppearance = Appearance48
        Me.ugDash.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugDash.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance59.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.HotTrackCellAppearance = Appearance59
        Appearance72.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.HotTrackRowAppearance = Appearance72
        Appearance69.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Appearance69.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.RowAlternateAppearance = Appearance69
        Appearance110.BackColor = System.Drawing.SystemColors.Window
        Appearance110.BorderColor = System.Drawing.Color.Transparent
        Appearance110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugDash.DisplayLayout.Override.RowAppearance = Appearance110
        Appearance70.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.RowPreviewAppearance = Appearance70
        Appearance57.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance57.BackColor2 = System.Drawing.Color.SlateGray
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugDash.DisplayLayout.Override.RowSelectorAppearance = Appearance57
        Me.ugDash.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugDash.DisplayLayout.Override.RowSelectorWidth = 20
        Me.ugDash.DisplayLayout.Override.RowSpacingAfter = 1
        Me.ugDash.DisplayLayout.Override.RowSpacingBefore = 3
        Appearance77.BorderColor = System.Drawing.Color.Transparent
        Appearance77.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.SelectedCellAppearance = Appearance77
        Appearance74.BackColor = System.Drawing.SystemColors.Highlight
        Appearance74.ForeColor = System.Drawing.Color.Black
        Me.ugDash.DisplayLayout.Override.SelectedRowAppearance = Appearance74
        Me.ugDash.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugDash.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugDash.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugDash.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugDash.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None
        Appearance80.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugDash.DisplayLayout.Override.TemplateAddRowAppearance = Appearance80
        Me.ugDash.DisplayLayout.RowConnectorColor = System.Drawing.Color.Gray
        Me.ugDash.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dashed
        Me.ugDash.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugDash.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Appearance81.BackColor = System.Drawing.Color.Transparent
        Me.ugDash.DisplayLayout.SplitterBarHorizontalAppearance = Appearance81
        Me.ugDash.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugDash.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugDash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugDash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugDash.Location = New System.Drawing.Point(0, 0)
        Me.ugDash.Name = "ugDash"
        Me.ugDash.Size = New System.Drawing.Size(400, 410)
        Me.ugDash.TabIndex = 2
        Me.ugDash.Text = "Case Lists"
        Me.ugDash.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnCellChange
        '
        'ucDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucDashboard"
        Me.Size = New System.Drawing.Size(1240, 820)
        Me.pnlBase.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.UltraPanel2.ResumeLayout(False)
        Me.pnlPieChart.ResumeLayout(False)
        CType(Me.uChartLower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroupings.ResumeLayout(False)
        CType(Me.ulvGroupings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uChartUpper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeftBottom.ResumeLayout(False)
        CType(Me.ugDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotals.ResumeLayout(False)
        Me.pnlTotals.PerformLayout()
        Me.pnlLeftTop.ResumeLayout(False)
        CType(Me.ugDash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Private WithEvents uChartUpper As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents UltraPanel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraPanel2 As System.Windows.Forms.Panel
    Friend WithEvents UltraSplitter2 As System.Windows.Forms.Splitter
    Friend WithEvents UltraSplitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ugDash As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents pnlPieChart As System.Windows.Forms.Panel
    Friend WithEvents UltraSplitter3 As System.Windows.Forms.Splitter
    Friend WithEvents pnlGroupings As System.Windows.Forms.Panel
    Friend WithEvents ulvGroupings As Infragistics.Win.UltraWinListView.UltraListView
    Private WithEvents uChartLower As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlLeftBottom As System.Windows.Forms.Panel
    Friend WithEvents ugDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlLeftTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTotals As System.Windows.Forms.Panel
    Friend WithEvents lblTotalTime As System.Windows.Forms.Label
    Friend WithEvents lblTotalCost As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
