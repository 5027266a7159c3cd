namespace Drarivan.Common
{
  /// <summary>
  /// This class contains constants used by the various image
  /// controls to identify which workers to load.
  /// </summary>
  class WorkerName
  {
    /// <summary>
    /// Filename of 32-bit worker to be loaded
    /// </summary>
    public const string workerDLL = "Drarivan.NotateXpress10.Common.10.0.24.0.ssm";

    /// <summary>
    /// Filename of 64-bit worker to be loaded
    /// </summary>
    public const string worker64DLL = "Drarivan.NotateXpress10.Common64.10.0.24.0.ssm";
  }
}
