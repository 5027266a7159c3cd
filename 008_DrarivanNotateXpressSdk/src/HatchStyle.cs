namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of possible hatch styles that can be set using the
  /// HatchStyle property.
	/// </summary>
  public enum HatchStyle
	{
    /// <summary>No hatch.</summary>
		None            = 5999,
    /// <summary>Horizontal hatch.</summary>
    Horizontal			= 6000,
    /// <summary>Vertical hatch.</summary>
		Vertical			  = 6001,
    /// <summary>Forward Diagonal hatch.</summary>
		ForwardDiagonal	= 6002,
    /// <summary>Backward Diagonal hatch.</summary>
		BackwardDiagonal= 6003,
    /// <summary>Cross hatch.</summary>
		Cross			      = 6004,
    /// <summary>Diagonal Cross hatch.</summary>
		DiagonalCross		= 6005
	}
}
