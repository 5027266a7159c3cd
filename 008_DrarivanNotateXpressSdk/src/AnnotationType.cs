using System;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of possible annotation types.  These values can be read or 
  /// set through the AnnotationType property.
	/// </summary>
	public enum AnnotationType
	{
    /// <summary>Imaging for Windows Annotation type. This value is not settable.</summary>
		ImagingForWindows     = 0,
    /// <summary>NotateXpress Annotation type.</summary>
		NotateXpress          = 1,
    /// <summary>TMS Sequoia Annotation type. This value is not settable.</summary>
    TMSSequoia            = 2,
    /// <summary>NotateXpress XML Annotation type.</summary>
    NotateXpressXml       = 3,
    /// <summary>XFDF Annotation Type.</summary>
    Xfdf                  = 4
	}
}
