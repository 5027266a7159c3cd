namespace Drarivan.NotateXpressSdk
{
	/// <summary>Menu that a menu event or menu call is about.</summary>
	public enum MenuType
	{
		Context = 0
	}

	/// <summary>Line style of an annotation's pen, as GDI numbers them.</summary>
	public enum PenStyle
	{
		Solid = 0
	}

	/// <summary>How the gaps of a styled pen are filled, as GDI's background modes number them.</summary>
	public enum PenFillStyle
	{
		Opaque = 2
	}

	/// <summary>Kind of a text annotation when kept as a Wang annotation.</summary>
	public enum WangType
	{
		WangNotTyped = 0,
		TypedText = 1
	}

	/// <summary>Horizontal alignment of annotation text.</summary>
	public enum TextJustification
	{
		Left = 0
	}

	/// <summary>Rotation of annotation text.</summary>
	public enum TextOrientation
	{
		Degree0 = 0
	}

	/// <summary>Unit of a ruler's measurement.</summary>
	public enum MeasurementUnit
	{
		Inches = 0
	}

	/// <summary>The attribute of an annotation that an item-changed event names, by the worker's number.</summary>
	public enum NotateTrait
	{
	}

	/// <summary>How annotation coordinates map between the image and XML, by the worker's number.</summary>
	public enum Mapping
	{
	}
}
