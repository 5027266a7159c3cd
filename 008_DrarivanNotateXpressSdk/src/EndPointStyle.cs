namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of possible endpoint styles that can be set using the
  /// StartPointStyle and EndPointStyle properties (where applicable, i.e.
  /// the Annotation type that is currently selected must support endpoints).
	/// </summary>
  public enum EndPointStyle
	{
    /// <summary>Plain flat endpoint with no modifications.</summary>
		Plain			            = 0,
    /// <summary>Arrow endpoint.</summary>
		Arrow				          = 1,
    /// <summary>Closed Arrow.</summary>
		ClosedArrow			      = 2,
    /// <summary>Reverse Arrow.</summary>
		ReverseArrow		      = 3,
    /// <summary>Reverse closed Arrow.</summary>
		ReverseClosedArrow	  = 4,
    /// <summary>Butt.</summary>
		Butt				          = 5,
    /// <summary>Square.</summary>
		Square				        = 6,
    /// <summary>Diamond.</summary>
		Diamond				        = 7,
    /// <summary>Circle.</summary>
		Circle				        = 8,
    /// <summary>Slash.</summary>
		Slash                 = 9
	}
}
