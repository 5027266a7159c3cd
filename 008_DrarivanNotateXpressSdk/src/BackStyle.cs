namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of background types.
	/// </summary>
  public enum BackStyle
	{
    /// <summary>Transparent background. The Image(s) behind the control is(are) visible.</summary>
		Transparent			  = 3001,
    /// <summary>Opaque background. The Image(s) behind the control is(are) hidden.</summary>
		Opaque				    = 3002,
    /// <summary>Translucent background. The background of the control is translucently overlayed on the Image(s) and can be partially seen through.</summary>
    Translucent         = 3003
	}
}
