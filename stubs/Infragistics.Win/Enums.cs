// Stand-in for the vendor assembly Infragistics.Win: enumerations that the project's files name.
namespace Infragistics.Win
{
    /// <summary>
    /// Declares enumerations of the base library and its Misc, masked edit, spell checker, status
    /// bar and tab namespaces with only the members the program names, numbered from zero in
    /// declaration order; AnimationType alone is a flags type, starting at one.
    /// </summary>
    public enum Alpha { Opaque, Transparent, UseAlphaLevel }
    public enum ButtonDisplayStyle { Default, Always, OnCellActivate, OnMouseEnter }
    public enum DefaultableBoolean { Default, False, True }
    public enum DropDownListAlignment { Left }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum GradientAlignment { Element }
    public enum GradientStyle { Elliptical, ForwardDiagonal, GlassTop20, GlassTop37, GlassTop50, Horizontal, HorizontalBump, RadialGlass, VertLeftDark, Vertical, VerticalBump }
    public enum HAlign { Default, Center, Left, Right }
    public enum HeaderStyle { WindowsXPCommand, XPThemed }
    public enum ImageBackgroundStyle { Stretched }
    public enum SaveSettingsFormat { Xml }
    public enum TextTrimming { EllipsisCharacter }
    public enum ToolTipDisplayStyle { Office2007 }
    public enum ToolTipImage { Default, None, Error, Info, Warning }
    public enum UIElementBorderStyle { Default, None, CustomSolid, Dotted, Etched, InsetSoft, Raised, RaisedFirmlyAskew, Rounded1, Rounded1Etched, Rounded2, Rounded4, Rounded4Thick, Solid }
    public enum VAlign { Default, Bottom, Middle, Top }
    public enum ValueListDisplayStyle { DisplayTextAndPicture }
    public enum ValueListSortStyle { Ascending }
}
namespace Infragistics.Win.Misc.CommonControls
{
    [System.Flags] public enum AnimationType { StandardAnimations = 1 }
}
namespace Infragistics.Win.Misc
{
    public enum GroupBoxBorderStyle { DottedSoft, Etched, FlatWithTitle, HeaderLine, ManagedDefault, Office2003Ribbon, Office2007, RectangleRaised, RectangularSolid, RoundedAllBorders, RoundedRaised }
    public enum GroupBoxCaptionAlignment { Justified }
    public enum GroupBoxHeaderPosition { InBorder, TopCenter, TopInsideBorder, TopLeft, TopLeftCorner, TopOnBorder, TopOutsideBorder }
    public enum GroupBoxViewStyle { Office2003, Office2007, Standard, Visual2003, VisualStudio2005, XP, XPCommandArea }
}
namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum EditAsType { Currency }
    public enum MaskSelectAllBehavior { SelectEnteredCharacters }
    public enum MaskedEditTabNavigation { NextControl }
}
namespace Infragistics.Win.UltraWinSpellChecker
{
    public enum SpellCheckingMode { AutoPopup, AutoRealTime }
}
namespace Infragistics.Win.UltraWinStatusBar
{
    public enum PanelSizingMode { Automatic, Spring }
    public enum PanelStyle { Default, Text }
    public enum ViewStyle { FreeForm, Office2003, Office2007, Office2010, OutlookExpress, SingleBand, Standard, VisualStudio2005 }
}
namespace Infragistics.Win.UltraWinTabs
{
    public enum TabCloseButtonLocation { None, HeaderArea, Tab }
    public enum TabLayoutStyle { SingleRowOverlapped }
    public enum TabOrientation { LeftTop, TopLeft }
    public enum TabSizing { Fixed }
    public enum TextOrientation { Horizontal, VerticalLeftFacing }
}
