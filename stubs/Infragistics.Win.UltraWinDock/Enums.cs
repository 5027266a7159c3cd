// Stand-in for the vendor assembly Infragistics.Win.UltraWinDock: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinDock
{
    public enum CaptionGrabHandleStyle { ClientArea }
    public enum CaptionStyle { Office2007 }
    public enum ChildPaneStyle { Default, TabGroup }
    public enum DockAreaLayoutStyle { Fixed }
    public enum DockedLocation { DockedLeft, DockedRight, DockedTop, Floating }
    public enum DockedState { Floating }
    public enum WindowStyle { Office2003, Office2010Window, SquareEdge }
}
