namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of line scaling values that can be set using the
  /// LineScaling property.
	/// </summary>
  public enum LineScaling
	{
    /// <summary>No scaling.</summary>
		Normal              = 0,
    /// <summary>Scale to the resolution in Y of the image.</summary>
    ResolutionY				  = 1
	}
}
