namespace Drarivan.NotateXpressSdk
{
	/// <summary>
  /// Enumeration of possible annotation tools.  These values can be read or 
  /// set through the CurrentTool property.
	/// </summary>
	public enum AnnotationTool
	{
    /// <summary>No tool.  This is not selectable.</summary>
		NoTool           = 0,
    /// <summary>Pointer tool. The cursor interacts with the object at the current location but no annotation is created.</summary>
    PointerTool      = 4096,
    /// <summary>Text tool. The cursor interacts with the object at the current location allowing the creation of a Text Annotation or the modification of an existing Annotation.</summary>
		TextTool         = 4097,
    /// <summary>Rectangle tool. The cursor interacts with the object at the current location allowing the creation of a Rectangle Annotation or the modification of an existing Annotation.</summary>
		RectangleTool    = 4098,
    /// <summary>Ellipse tool. The cursor interacts with the object at the current location allowing the creation of an Ellipse Annotation or the modification of an existing Annotation.</summary>
		EllipseTool      = 4099,
    /// <summary>Polygon tool. The cursor interacts with the object at the current location allowing the creation of a Polygon Annotation or the modification of an existing Annotation.</summary>
		PolygonTool      = 4100,
    /// <summary>Polyline tool. The cursor interacts with the object at the current location allowing the creation of a Polyline Annotation or the modification of an existing Annotation.</summary>
		PolyLineTool     = 4101,
    /// <summary>Line tool. The cursor interacts with the object at the current location allowing the creation of a Line Annotation or the modification of an existing Annotation.</summary>
		LineTool         = 4102,
    /// <summary>Freehand tool. The cursor interacts with the object at the current location allowing the creation of a Freehand Annotation or the modification of an existing Annotation.</summary>
		FreehandTool     = 4103,
    /// <summary>Stamp tool. The cursor interacts with the object at the current location allowing the creation of a Stamp Annotation or the modification of an existing Annotation.</summary>
		StampTool        = 4104,
    /// <summary>Image tool. The cursor interacts with the object at the current location allowing the creation of an Image Annotation or the modification of an existing Annotation.</summary>
		ImageTool        = 4105,
    /// <summary>Button tool. The cursor interacts with the object at the current location allowing the creation of a Button Annotation or the modification of an existing Annotation.</summary>
		ButtonTool       = 4106,
    /// <summary>Ruler tool. The cursor interacts with the object at the current location allowing the creation of a Ruler Annotation or the modification of an existing Annotation.</summary>
		RulerTool        = 4107,
    /// <summary>Block highlight tool. The cursor interacts with the object at the current location allowing the creation of a Block Highlight Annotation or the modification of an existing Annotation.</summary>
		BlockHighlightTool = 4108,
    /// <summary>Note tool. The cursor interacts with the object at the current location allowing the creation of a Note Annotation or the modification of an existing Annotation.</summary>
		NoteTool         = 4109
	}
}
