namespace Drarivan.NotateXpressSdk
{
  /// <summary>
  /// Enumeration of debug error levels that can be configured through the control.
  /// These values can be read or set through the DebugErrorLevelInfo property.
  /// </summary>
  public enum DebugErrorLevelInfo
  {
    /// <summary>Control is in production environment. Errors are "swallowed" by the control.</summary>
    Production          = 0,
    /// <summary>Control is in development environment.  Errors are thrown to the UI layer of the system.  An Exception object is also thrown, allowing system development to create and view full stack traces.</summary>
    Development         = 1,
    /// <summary>Control is in detailed error state.  In addition to the Development setting, Error events are also thrown for certain errors that occur, and can be caught within the system by the application developer.</summary>
    Detailed            = 2
  }
}
