// Stand-in for Infragistics.Win: namespace placeholder.
namespace Infragistics.Win { internal static class Placeholder { } }
namespace Infragistics.Win.UltraWinTabs { internal static class Placeholder { } }
