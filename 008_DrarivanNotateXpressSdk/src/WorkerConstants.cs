/*
 * Holds the numbers shared with the native worker and turns the worker's result codes into
 * exceptions. Many enums and constant classes give the same attribute or tool number under
 * different names, so code written against any of them passes the same int to the worker.
 * ErrorHandler is the single path from a result code to an exception. Success and the two detached
 * warnings return quietly, 7002 and 7006 get their own exception types, and every other code
 * becomes a NotateXpressException that keeps the code in Number.
 */
using System;

namespace Drarivan.NotateXpressSdk
{
	// The numbers that the component and its worker share: result codes, tool types and
	// attributes. Tool and element types take AnnotationTool's numbers. An attribute has one
	// number under each of its names, the one that the tool classes write as a literal where they
	// do (1 pen color, 2 text color, 3 back color, 5 pen width, 8 highlight, 10 text, 16 back
	// style, 20 auto size, 28 text orientation, 37 locked, 38 hatch style, 39 hatch color, 41
	// justification; 128 sets an element's type and 129 reads it).

	internal enum NotateXpressResult
	{
		/// <summary>
		/// Zero is the only success value. Any other code reaching HandleNotateError either passes
		/// as one of the two warnings or throws.
		/// </summary>
		Success = 0,
		Error_ListNotInitialized = 7001,
		Error_ItemNotFound = 7002,
		Error_FileOneLayer = 7003,
		Error_NoWorkerAttached = 7004,
		/// <summary>
		/// There is no 7005 here; that code sits in AnnotErrorCodes instead.
		/// </summary>
		Error_InvalidLayer = 7006
	}

	internal enum AnnotErrorCodes
	{
		/// <summary>
		/// HandleNotateError has no case for 7005, so this code falls through to the generic
		/// NotateXpressException with Number 7005.
		/// </summary>
		AnnotErrNotDefined = 7005
	}

	/// <summary>Warnings that HandleNotateError lets pass: a detached element or toolbar.</summary>
	internal static class NotateError
	{
		/// <summary>
		/// This 7100 and NOTATE_IMGALREADYCLOSED (7101) are the only nonzero codes
		/// HandleNotateError returns from without throwing.
		/// </summary>
		internal const int NXPRESS_WARNING_NOT_CONNECTED = 7100;
	}

	internal enum AnnTypes
	{
		/// <summary>
		/// These values match TBaseToolTypeConstants member for member, from 4097 to 4109. A cast
		/// between the two enums therefore names the same kind; for example, FT_NOTE and
		/// nxeToolNote are both 4109.
		/// </summary>
		FT_TEXT = 4097,
		FT_RECTANGLE = 4098,
		FT_ELLIPSE = 4099,
		FT_POLYGON = 4100,
		FT_POLYLINE = 4101,
		FT_LINE = 4102,
		FT_FREEHAND = 4103,
		FT_ANNSTAMP = 4104,
		FT_IMAGE = 4105,
		FT_BUTTON = 4106,
		FT_RULER = 4107,
		FT_BLOCKHIGHLIGHT = 4108,
		FT_NOTE = 4109
	}

	internal enum TBaseToolTypeConstants
	{
		nxeToolText = 4097,
		nxeToolRectangle = 4098,
		nxeToolEllipse = 4099,
		nxeToolPolygon = 4100,
		nxeToolPolyLine = 4101,
		nxeToolLine = 4102,
		nxeToolFreehand = 4103,
		nxeToolStamp = 4104,
		nxeToolImage = 4105,
		nxeToolButton = 4106,
		nxeToolRuler = 4107,
		nxeToolBlockHighlight = 4108,
		nxeToolNote = 4109
	}

	internal enum ToolType
	{
		/// <summary>
		/// ToolType, ElementType, ToolId and Enums.NXToolType each repeat a few of the 4097 to 4109
		/// numbers. For example, (int)ToolType.RULER is 4107, the same as FT_RULER.
		/// </summary>
		Ellipse = 4099,
		Freehand = 4103,
		RULER = 4107
	}

	internal enum ElementType
	{
		LNK_ELE_POLYGON = 4100,
		LNK_ELE_POLYLINE = 4101
	}

	internal enum ToolId
	{
		btn = 4106
	}

	internal static class Enums
	{
		internal enum NXToolType
		{
			NX_TOOL_LINE = 4102
		}
	}

	internal enum NotateXpressConstants
	{
		NOTATE_IMG_PENCOLOR = 1,
		NOTATE_IMG_FILLCOLOR = 3,
		NOTATE_IMG_PENWIDTH = 5,
		NOTATE_IMG_DIB = 15,
		NOTATE_IMG_BKSTYLE = 16,
		NOTATE_IMG_TRANSPARENTCOLOR = 17,
		NOTATE_IMG_AUTOSIZE = 20,
		NOTATE_LAYER_VISIBLE = 21,
		NOTATE_LAYER_ACTIVE = 32,
		NOTATE_LAYER_NAME = 33,
		NOTATE_LAYER_DESCRIPTION = 34,
		NOTATE_IMG_HATCHSTYLE = 38,
		NOTATE_IMG_HATCHCOLOR = 39,
		/// <summary>
		/// This is the image tool type number (4105, as FT_IMAGE), not an attribute number like the
		/// members above it.
		/// </summary>
		NOTATE_BTN_IMAGE = 4105,
		/// <summary>A warning: the image tool is detached.</summary>
		NOTATE_IMGALREADYCLOSED = 7101
	}

	internal static class Defs
	{
		/// <summary>
		/// These are plain int constants, so they pass to the worker's int attribute parameters
		/// without the cast that an enum member needs.
		/// </summary>
		internal const int NAAT_PEN_COLOR = 1;
		internal const int NAAT_PEN_WIDTH = 5;
		internal const int NAAT_LINETYPE = 6;
		internal const int NAAT_FILLTYPE = 7;
		internal const int NAAT_POINTCOUNT = 9;
		internal const int NAAT_T_BEGINTYPE = 11;
		internal const int NAAT_T_ENDTYPE = 12;
		internal const int NAAT_VISIBLE = 21;
		internal const int NAAT_ACTIVE = 32;
		internal const int NAAT_NAME_STRING = 33;
		internal const int NAAT_DESCRIPTION_STRING = 34;
		internal const int NAAT_AUTHOR_STRING = 50;
		internal const int NAAT_COMMENTS_STRING = 51;
		internal const int NAAT_SUBJECT_STRING = 52;
		internal const int NAAT_TITLE_STRING = 53;
		internal const int NAAT_EDIT_TEXTISUNICODE = 54;
	}

	internal enum ElemAttr
	{
		PEN_COLOR = 1,
		TEXT_COLOR = 2,
		BACK_COLOR = 3,
		PEN_WIDTH = 5,
		TEXT_HIGHLIGHT_BACK = 8,
		TEXT_STRING = 10,
		BACK_STYLE = 16,
		TEXT_AUTO_SIZE = 20,
		TEXT_ORIENTATION = 28,
		HATCH_STYLE = 38,
		HATCH_COLOR = 39
	}

	internal enum ElementAttribute
	{
		PenColor = 1,
		PenWidth = 5,
		PenStyle = 6,
		PenFillStyle = 7,
		NumPoints = 9
	}

	internal enum TElementAttribs
	{
		nxaBlockHighlightFillColor = 3,
		nxaNumberPoints = 9
	}

	internal enum ToolAttrib
	{
		LNK_ATT_PEN_COLOR = 1,
		LNK_ATT_FILL_COLOR = 3,
		LNK_ATT_PEN_WIDTH = 5,
		LNK_ATT_PEN_STYLE = 6,
		LNK_ATT_PEN_FILL_STYLE = 7,
		LNK_ATT_NO_POINTS = 9,
		LNK_ATT_BACK_STYLE = 16,
		LNK_ATT_HATCH_STYLE = 38,
		LNK_ATT_HATCH_COLOR = 39
	}

	internal enum ToolAttr
	{
		PEN_COLOR = 1,
		TEXT_COLOR = 2,
		BACK_COLOR = 3,
		PEN_WIDTH = 5,
		PEN_STYLE = 6,
		FILL_STYLE = 7,
		BEGIN_POINT_STYLE = 11,
		END_POINT_STYLE = 12,
		BACK_STYLE = 16,
		RULER_GAUGE_LENGTH = 40,
		RULER_MEASUREMENT_UNIT = 42,
		RULER_PRECISION = 43,
		RULER_SHOW_ABBREVIATION = 44,
		RULER_SHOW_GAUGE = 45,
		RULER_SHOW_LENGTH = 46
	}

	internal enum ToolAttribute
	{
		AnnotationPenColor = 1,
		AnnotationFillColor = 3,
		AnnotationPenWidth = 5,
		AnnotationPenStyle = 6,
		AnnotationPenFillStyle = 7,
		AnnotationBackStyle = 16,
		AnnotationHatchPattern = 38,
		AnnotationHatchColor = 39
	}

	internal enum AttributesLong
	{
		BtnTextColor = 2,
		BtnBackColor = 3,
		BtnPenWidth = 5,
		BtnText = 10,
		BtnBevelLight = 13,
		BtnBevelShadow = 14,
		BtnAutoSize = 20,
		/// <summary>
		/// The tl names repeat the same values, which C# allows. Because 2, 3, 5, 10, 13, 14 and 20
		/// each have two names, ToString on such a value may print either one.
		/// </summary>
		tlBtnTextColor = 2,
		tlBtnBackColor = 3,
		tlBtnPenWidth = 5,
		tlBtnText = 10,
		tlBtnBevelLight = 13,
		tlBtnBevelShadow = 14,
		tlBtnAutoSize = 20
	}

	internal enum ObjectAttributes
	{
		OATTR_PENCOLOR = 1,
		OATTR_FILLCOLOR = 3,
		OATTR_PENWIDTH = 5,
		OATTR_HILITE = 8,
		OATTR_BACKSTYLE = 16,
		OATTR_VISIBLE = 21,
		OATTR_SELECTED = 22,
		OATTR_MOVE = 23,
		OATTR_SIZE = 24,
		OATTR_FIXED = 25,
		OATTR_HANDLES = 26,
		OATTR_USERLONG = 27,
		OATTR_USERSTRING = 29,
		OATTR_LOCKED = 37,
		OATTR_HATCHSTYLE = 38,
		OATTR_HATCHCOLOR = 39
	}

	internal enum TToolAttributes
	{
		nxaToolFillColor = 3,
		nxaToolVisible = 21,
		nxaToolSelected = 22,
		nxaToolMoveable = 23,
		nxaToolSizeable = 24,
		nxaToolFixed = 25,
		nxaToolShowHandles = 26,
		nxaToolUserLong = 27,
		nxaToolUserString = 29,
		nxaToolToolTipText = 30,
		nxaToolCreateTime = 31,
		nxaToolLocked = 37
	}

	/// <summary>
	/// Turns a worker result other than success into an exception; the warnings about a detached
	/// element or tool pass, so the caller goes on with its default.
	/// </summary>
	internal static class ErrorHandler
	{
		internal static void HandleNotateError(NotateXpressResult result)
		{
			// Casting to long lets both overloads share a single set of checks.
			HandleNotateError((long)result);
		}

		/// <summary>
		/// For example, 7006 throws InvalidLayerException with Number 7006, and 7004 throws the
		/// base type with the message "NotateXpress error 7004.".
		/// </summary>
		internal static void HandleNotateError(long code)
		{
			if (code == (long)NotateXpressResult.Success || code == NotateError.NXPRESS_WARNING_NOT_CONNECTED || code == (long)NotateXpressConstants.NOTATE_IMGALREADYCLOSED)
				return;
			if (code == (long)NotateXpressResult.Error_ItemNotFound)
				throw new ItemNotFoundException();
			if (code == (long)NotateXpressResult.Error_InvalidLayer)
				throw new InvalidLayerException();
			throw new NotateXpressException(code, "NotateXpress error " + code + ".");
		}
	}

	public class NotateXpressException : Exception
	{
		/// <summary>
		/// Number keeps the raw code. A catch on NotateXpressException therefore also receives the
		/// two subclasses and can still tell them apart by Number.
		/// </summary>
		public NotateXpressException(long number, string message) : base(message)
		{
			Number = number;
		}

		public long Number { get; }
	}

	public class ItemNotFoundException : NotateXpressException
	{
		public ItemNotFoundException() : base((long)NotateXpressResult.Error_ItemNotFound, "The item was not found.") { }
	}

	public class InvalidLayerException : NotateXpressException
	{
		public InvalidLayerException() : base((long)NotateXpressResult.Error_InvalidLayer, "The layer is not valid.") { }
	}
}
