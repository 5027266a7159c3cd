namespace Drarivan.NotateXpressSdk
{
  /// <summary>
  /// Enumeration of possible annotation modes.  These values can be read or 
  /// set through the AnnotationMode property.
  /// </summary>
  public enum AnnotationMode
  {
    /// <summary>Edit mode.</summary>
    Edit = 0,
    /// <summary>Interactive mode.</summary>
    Interactive = 1
  }
}
