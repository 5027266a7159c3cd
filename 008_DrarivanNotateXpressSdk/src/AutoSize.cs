namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of possible AutoSize values.  These values can be read or 
  /// set through the AutoSize property.
	/// </summary>
	public enum AutoSize
	{
    /// <summary>AutoSize property is set to none.</summary>
		None      = 0,
    /// <summary>AutoSize to contents.  Change the size of the control to fit its contents.</summary>
    ToContents = 1
	}
}
