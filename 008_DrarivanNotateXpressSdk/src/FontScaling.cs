namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of font scaling values that can be set using the
  /// FontScaling property.
	/// </summary>
  public enum FontScaling
	{
    /// <summary>No scaling.</summary>
    Normal              = 0,
    /// <summary>Scale to the resolution in Y of the image.</summary>
    ResolutionY				  = 1
	}
}
