namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of possible cursor selection states.
	/// </summary>
  public enum CursorSelection
	{
    /// <summary>Creating Annotation. The control is going to create a new Annotation.</summary>
		Creating			= 0,
    /// <summary>Selecting Annotation. The control is going to select an Annotation.</summary>
    Selecting			= 1,
    /// <summary>Moving Annotation. The control is going to move an Annotation.</summary>
    Moving				= 2
	}
}
