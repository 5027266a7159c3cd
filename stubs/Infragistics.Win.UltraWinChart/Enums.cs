// Stand-in for the vendor assembly Infragistics.Win.UltraWinChart: enumerations that the project's files name.
namespace Infragistics.UltraChart.Shared.Styles
{
    public enum AxisLabelLayoutBehaviors { Auto }
    public enum AxisTickStyle { Smart }
    public enum ChartType { BarChart, ColumnChart, LineChart, PieChart }
    public enum ColorModels { CustomLinear }
    public enum ColorScaling { RowWise }
    public enum LegendLocation { Right }
    public enum LineDrawStyle { Default, Dot }
    public enum PaintElementType { None }
    public enum TextOrientation { Horizontal, VerticalLeftFacing }
}
