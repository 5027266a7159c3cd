/*
 * Defines the argument objects passed to the annotation control's event handlers, one
 * System.EventArgs subclass per event. Each class is a set of read/write properties over private
 * fields, with no logic, validation or event raising of its own. Reference properties such as
 * Layer, Element and Group stay null, and numeric ones stay zero, until something assigns them.
 * Nothing here copies an instance, so any holder of the same object sees a value that a handler
 * assigns through a public setter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Drarivan.NotateXpressSdk
{
/// <include file='ExtLib.xdc' path='doc/member[@name="ClickEventArgs"]/*' />
public class ClickEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Both fields start null, and Layer and Element return exactly the reference last assigned,
	/// with no lookup, check or copy in between.
	/// </summary>
	private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="DoubleClickEventArgs"]/*' />
public class DoubleClickEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Field for field the same as ClickEventArgs, but neither class derives from the other, so
	/// code that handles both must read each type's properties separately.
	/// </summary>
	private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;
		}
		set {
			lclLayer=value;
		}
	}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;
		}
		set {
			lclElement = value;
		}
	}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="MouseDownEventArgs"]/*' />
public class MouseDownEventArgs : System.EventArgs 
	{

	/// <summary>
	/// MouseButtons starts as MouseButtons.None (value 0), and Shift, X and Y start as 0, so a
	/// reader cannot tell an unset X from a real X of 0.
	/// </summary>
	private MouseButtons	lclMouseButtons;
	/// <summary>
	/// Shift is a plain int rather than a Keys or flags enum, so nothing here limits which values
	/// it can hold.
	/// </summary>
	private int	lclShift;
	/// <summary>
	/// X and Y are ints with no range check, so negative or very large values pass through
	/// unchanged.
	/// </summary>
	private int	lclX;
	private int	lclY;
	private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="MouseButtons"]/*' />
	public MouseButtons MouseButtons
	{
		get {
			return lclMouseButtons;}
		set {
			lclMouseButtons=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Shift"]/*' />
	public int Shift
	{
		get {
			return lclShift;}
		set {
			lclShift=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="X"]/*' />
	public int X
	{
		get {
			return lclX;}
		set {
			lclX=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Y"]/*' />
	public int Y
	{
		get {
			return lclY;}
		set {
			lclY=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="MouseMoveEventArgs"]/*' />
public class MouseMoveEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Holds the same six fields as MouseDownEventArgs in a different order; field order has no
	/// effect on the public properties.
	/// </summary>
	private int	lclShift;
	private int	lclX;
	private int	lclY;
	private MouseButtons	lclMouseButtons;
	private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="MouseButtons"]/*' />
	public MouseButtons MouseButtons
	{
		get {
			return lclMouseButtons;}
		set {
			lclMouseButtons=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Shift"]/*' />
	public int Shift
	{
		get {
			return lclShift;}
		set {
			lclShift=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="X"]/*' />
	public int X
	{
		get {
			return lclX;}
		set {
			lclX=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Y"]/*' />
	public int Y
	{
		get {
			return lclY;}
		set {
			lclY=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="MouseUpEventArgs"]/*' />
public class MouseUpEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Mirrors MouseMoveEventArgs field for field. The three mouse classes share no base type
	/// beyond System.EventArgs, so a change to one is not carried to the others.
	/// </summary>
	private int	lclShift;
	private int	lclX;
	private int	lclY;
	private MouseButtons	lclMouseButtons;
	private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="MouseButtons"]/*' />
	public MouseButtons MouseButtons
	{
		get {
			return lclMouseButtons;}
		set {
			lclMouseButtons=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Shift"]/*' />
	public int Shift
	{
		get {
			return lclShift;}
		set {
			lclShift=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="X"]/*' />
	public int X
	{
		get {
			return lclX;}
		set {
			lclX=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Y"]/*' />
	public int Y
	{
		get {
			return lclY;}
		set {
			lclY=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="GetLayerPasswordEventArgs"]/*' />
public class GetLayerPasswordEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Both strings start null. LayerPassword is backed by lclPassword rather than by a field named
	/// after the property, and any string, including an empty one, is stored exactly as given.
	/// </summary>
	private String	lclLayerName;
	private String	lclPassword;

	/// <include file='ExtLib.xdc' path='doc/member[@name="LayerName"]/*' />
	public String LayerName
	{
		get {
			return lclLayerName;}
		set {
			lclLayerName=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="LayerPassword"]/*' />
	public String LayerPassword
	{
		get {
			return lclPassword;}
		set {
			lclPassword=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="UserDrawEventArgs"]/*' />
public class UserDrawEventArgs : System.EventArgs 
	{
	/// <summary>
	/// The device context handle is held as a 32-bit int, and this class neither converts it to an
	/// IntPtr nor checks it.
	/// </summary>
	private int lclHdc;
	/// <include file='ExtLib.xdc' path='doc/member[@name="HandleDeviceContext"]/*' />
	public int HandleDeviceContext
	{
		get {
			return lclHdc;}
		set {
			lclHdc=value;}
		}

	/// <summary>
	/// X, Y, Width and Height are independent ints, and nothing checks that Width or Height is
	/// positive.
	/// </summary>
	private int	lclX;
	/// <include file='ExtLib.xdc' path='doc/member[@name="X"]/*' />
	public int X
	{
		get {
			return lclX;}
		set {
			lclX=value;}
		}

	private int	lclY;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Y"]/*' />
	public int Y
	{
		get {
			return lclY;}
		set {
			lclY=value;}
		}

	private int	lclWidth;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Width"]/*' />
	public int Width
	{
		get {
			return lclWidth;}
		set {
			lclWidth=value;}
		}

	private int	lclHeight;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Height"]/*' />
	public int Height
	{
		get {
			return lclHeight;}
		set {
			lclHeight=value;}
		}

    private Layer lclLayer;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

    private Element lclElement;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement=value;}
		}

	/// <summary>
	/// UserLong holds a 32-bit int that this class never sets or interprets; it returns whatever
	/// was last assigned, or 0.
	/// </summary>
	private int	lclUserLong;
	/// <include file='ExtLib.xdc' path='doc/member[@name="UserLong"]/*' />
	public int UserLong
	{
		get {
			return lclUserLong;}
		set {
			lclUserLong=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="CurrentLayerChangeEventArgs"]/*' />
public class CurrentLayerChangeEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Carries only a layer and has no Element field, so handlers get no element reference from
	/// this event.
	/// </summary>
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="ItemChangedEventArgs"]/*' />
public class ItemChangedEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Attribute is backed by lclAttribute, typed NotateTrait. Nothing ties the trait to the
	/// Element or Layer carried alongside it.
	/// </summary>
	private NotateTrait	lclAttribute;
    private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Attribute"]/*' />
	public NotateTrait Attribute
	{
		get {
			return lclAttribute;}
		set {
			lclAttribute=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="UserGroupCreatedEventArgs"]/*' />
public class UserGroupCreatedEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Layer and Group are assigned independently, and nothing verifies that the group belongs to
	/// the layer.
	/// </summary>
	private Layer	lclLayer;
	private Group	lclGroup;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Group"]/*' />
	public Group Group
	{
		get {
			return lclGroup;}
		set {
			lclGroup=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="UserGroupDestroyedEventArgs"]/*' />
public class UserGroupDestroyedEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Same two fields as UserGroupCreatedEventArgs. The Group held here is whatever reference was
	/// assigned, with no state check.
	/// </summary>
	private Layer	lclLayer;
	private Group	lclGroup;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Group"]/*' />
	public Group Group
	{
		get {
			return lclGroup;}
		set {
			lclGroup=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="MenuEventArgs"]/*' />
public class MenuEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Eight read/write fields: menu kind, tool, two menu ids, two free ints and the layer/element
	/// pair. TopMenuId and SubMenuId have no range check, so 0 is both their default and a value
	/// that can be stored.
	/// </summary>
	private MenuType	lclMenu;
	private AnnotationTool	lclTool;
	private int	lclTopMenuId;
	private int	lclSubMenuId;
	/// <summary>
	/// User1 and User2 are not interpreted anywhere in this class and return exactly the ints last
	/// assigned.
	/// </summary>
	private int	lclUser1;
	private int	lclUser2;
	private Layer	lclLayer;
    private Element lclElement;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Menu"]/*' />
	public MenuType Menu
	{
		get {
			return lclMenu;}
		set {
			lclMenu=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Tool"]/*' />
	public AnnotationTool Tool
	{
		get {
			return lclTool;}
		set {
			lclTool=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="TopMenuId"]/*' />
	public int TopMenuId
	{
		get {
			return lclTopMenuId;}
		set {
			lclTopMenuId=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="SubMenuId"]/*' />
	public int SubMenuId
	{
		get {
			return lclSubMenuId;}
		set {
			lclSubMenuId=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="User1"]/*' />
	public int User1
	{
		get {
			return lclUser1;}
		set {
			lclUser1=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="User2"]/*' />
	public int User2
	{
		get {
			return lclUser2;}
		set {
			lclUser2=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="ToolbarEventArgs"]/*' />
public class ToolbarEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Carries a tool and a layer but no element, so handlers get no element reference from this
	/// event.
	/// </summary>
	private AnnotationTool	lclTool;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Tool"]/*' />
	public AnnotationTool Tool
	{
		get {
			return lclTool;}
		set {
			lclTool=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="LayerRestoredEventArgs"]/*' />
public class LayerRestoredEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Layer is the only field and starts null.
	/// </summary>
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="AnnotationAddedEventArgs"]/*' />
public class AnnotationAddedEventArgs : System.EventArgs 
	{

	/// <summary>
	/// This class and the deleted, moved, selected, text-edit and context-menu classes below all
	/// hold the same Element and Layer pair with no shared base type, so a field added to one must
	/// be added to each by hand.
	/// </summary>
	private Element lclElement;
    private Layer lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}
}

/// <include file='ExtLib.xdc' path='doc/member[@name="AnnotationDeletedEventArgs"]/*' />
public class AnnotationDeletedEventArgs : System.EventArgs
	{

    private Element lclElement;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}
	}

/// <include file='ExtLib.xdc' path='doc/member[@name="AnnotationMovedEventArgs"]/*' />
public class AnnotationMovedEventArgs : System.EventArgs 
	{

    private Element lclElement;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		// The single-line accessors behave the same as the multi-line ones elsewhere in the file.
		get {return lclElement;}
		set {lclElement = value;}
	}

}

/// <include file='ExtLib.xdc' path='doc/member[@name="AnnotationSelectedEventArgs"]/*' />
public class AnnotationSelectedEventArgs : System.EventArgs 
	{

    private Element lclElement;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}
}

/// <include file='ExtLib.xdc' path='doc/member[@name="TextEditStartEventArgs"]/*' />
public class TextEditStartEventArgs : System.EventArgs 
	{

    private Element lclElement;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

}

/// <include file='ExtLib.xdc' path='doc/member[@name="TextEditEndEventArgs"]/*' />
public class TextEditEndEventArgs : System.EventArgs 
	{

    private Element lclElement;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}

	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

}


/// <include file='ExtLib.xdc' path='doc/member[@name="GroupSelectedEventArgs"]/*' />
public class GroupSelectedEventArgs : System.EventArgs 
	{

	/// <summary>
	/// Carries only a Group; unlike the user-group classes it has no Layer field.
	/// </summary>
	private Group	lclGroup;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Group"]/*' />
	public Group Group
	{
		get {
			return lclGroup;}
		set {
			lclGroup=value;}
		}

	}

/// <include file='ExtLib.xdc' path='doc/member[@name="ContextMenuEventArgs"]/*' />
public class ContextMenuEventArgs : System.EventArgs 
	{

    private Element lclElement;
	private Layer	lclLayer;

	/// <include file='ExtLib.xdc' path='doc/member[@name="Layer"]/*' />
	public Layer Layer
	{
		get {
			return lclLayer;}
		set {
			lclLayer=value;}
		}
	/// <include file='ExtLib.xdc' path='doc/member[@name="Element"]/*' />
	public Element Element
	{
		get {
			return lclElement;}
		set {
			lclElement = value;}
		}

	};

/// <include file='ExtLib.xdc' path='doc/member[@name="DroppedEventArgs"]/*' />
public class DroppedEventArgs : System.EventArgs 
	{

    /// <summary>
    /// The dropped data is held as a single string, null until set; nothing here parses it or
    /// checks its format.
    /// </summary>
    private String lclDroppedData;

	/// <include file='ExtLib.xdc' path='doc/member[@name="DroppedData"]/*' />
	public String DroppedData
	{
		get {
			return lclDroppedData;}
		set {
			lclDroppedData=value;}
		}

	}
	    
/// <include file='ExtLib.xdc' path='doc/member[@name="MappingInputEventArgs"]/*' />
public class MappingInputEventArgs : System.EventArgs
{
    /// <summary>
    /// Input X and Y are doubles while NewX and NewY are ints. Nothing in this class converts or
    /// rounds between them, so any mapping is done by whoever sets NewX and NewY.
    /// </summary>
    private double lclX;
	/// <include file='ExtLib.xdc' path='doc/member[@name="X"]/*' />
	public double X
	{
		get {
			return lclX;}
		set {
			lclX=value;}
		}

    private double lclY;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Y"]/*' />
	public double Y
	{
		get {
			return lclY;}
		set {
			lclY=value;}
		}

    /// <summary>
    /// NewX and NewY start at 0, so a reader cannot tell an unassigned result from a mapped value
    /// of 0.
    /// </summary>
    private int lclNewX;
	/// <include file='ExtLib.xdc' path='doc/member[@name="NewX"]/*' />
	public int NewX
	{
		get {
			return lclNewX;}
		set {
			lclNewX=value;}
		}

    private int lclNewY;
	/// <include file='ExtLib.xdc' path='doc/member[@name="NewY"]/*' />
	public int NewY
	{
		get {
			return lclNewY;}
		set {
			lclNewY=value;}
		}

}

/// <include file='ExtLib.xdc' path='doc/member[@name="MappingOutputEventArgs"]/*' />
public class MappingOutputEventArgs : System.EventArgs
{
    /// <summary>
    /// The reverse of MappingInputEventArgs: int X and Y in, double NewX and NewY out, again with
    /// no conversion inside the class. For example, setting X to 10 leaves NewX at 0.0 until
    /// something assigns it.
    /// </summary>
    private int lclX;
	/// <include file='ExtLib.xdc' path='doc/member[@name="X"]/*' />
	public int X
	{
		get {
			return lclX;}
		set {
			lclX=value;}
		}

    private int lclY;
	/// <include file='ExtLib.xdc' path='doc/member[@name="Y"]/*' />
	public int Y
	{
		get {
			return lclY;}
		set {
			lclY=value;}
		}

    private double lclNewX;
	/// <include file='ExtLib.xdc' path='doc/member[@name="NewX"]/*' />
	public double NewX
	{
		get {
			return lclNewX;}
		set {
			lclNewX=value;}
		}

    private double lclNewY;
	/// <include file='ExtLib.xdc' path='doc/member[@name="NewY"]/*' />
	public double NewY
	{
		get {
			return lclNewY;}
		set {
			lclNewY=value;}
		}

}

///<include file='ExtLib.xdc' path='doc/member[@name="ToolbarOpenEventArgs"]/*' />
public class ToolbarOpenEventArgs : System.EventArgs 
{
    /// <summary>
    /// Handle starts as IntPtr.Zero, and the class never creates, checks or releases the handle it
    /// stores.
    /// </summary>
    private IntPtr lclHandle;

    ///<include file='ExtLib.xdc' path='doc/member[@name="Handle"]/*' />
    public IntPtr Handle
    {
        get {return lclHandle;}
        set {lclHandle = value;}
    }

}

}
