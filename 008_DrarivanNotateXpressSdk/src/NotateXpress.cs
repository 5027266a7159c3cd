/*
 * A component that creates one native annotation instance, hands it managed callback delegates and
 * republishes its notifications as .NET events. Construction loads the worker, creates the
 * instance and registers every callback. It then builds the toolbar defaults and layer collection,
 * both bound to the same instance id. The worker calls back to rebuild the layer collection and to
 * report run-mode activity. OnRunMode both raises user events and keeps managed layers, elements
 * and groups in step with additions and deletions. Setting ClientWindow to a nonzero handle
 * enables the gated events, and Dispose clears callbacks and destroys the instance.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Annotation component that connects to a client window and raises annotation events.
    /// </summary>
    [ToolboxBitmap(typeof(NotateXpress), "NotateXpress.ico")]
    public class NotateXpress : Component
    {
        /// <summary>
        /// Managed mirror of the worker's layers. OnLayersCollection clears and rebuilds it, and
        /// OnRunMode adds to it incrementally.
        /// </summary>
        private LayerCollection lclLayers;
        private ToolbarDefaults lclToolbarDefaults;
        /// <summary>
        /// Instance id from WrkrCreateANotate, passed to every worker call. Dispose sets it back to
        /// zero.
        /// </summary>
        private long NotateId;
        private IntPtr pNotateId;
        /// <summary>
        /// Gates the input and annotation events. It becomes true when ClientWindow is set to a
        /// nonzero handle, and false on a zero handle or ClientDisconnect.
        /// </summary>
        private bool connected;

        /// <summary>
        /// Each callback delegate lives in a field for the life of the instance. The worker holds
        /// only a native pointer to it, and the garbage collector may reclaim a delegate that has
        /// no managed reference left.
        /// </summary>
        internal WorkerImports.LayersCollectionProc ptrLayersCollectionProc;
        internal WorkerImports.RunmodeEventProc ptrRunmodeEventProc;
        internal WorkerImports.GetLayerPasswordEventProc ptrGetLayerPasswordEventProc;
        internal WorkerImports.UserDrawEventProc ptrUserDrawEventProc;
        internal WorkerImports.StampingEventProc ptrStampingEventProc;
        internal WorkerImports.CurrentLayerChangeEventProc ptrCurrentLayerChangeEventProc;
        internal WorkerImports.ItemChangedEventProc ptrItemChangedEventProc;
        internal WorkerImports.UserGroupCreatedEventProc ptrUserGroupCreatedEventProc;
        internal WorkerImports.UserGroupDestroyedEventProc ptrUserGroupDestroyedEventProc;
        internal WorkerImports.MenuEventProc ptrMenuEventProc;
        internal WorkerImports.ToolbarEventProc ptrToolbarEventProc;
        internal WorkerImports.LayerRestoredEventProc ptrLayerRestoredEventProc;
        internal WorkerImports.DesignRunProc ptrDesignRun;
        internal WorkerImports.DroppedEventProc ptrDroppedEventProc;
        internal WorkerImports.MappingInputEventProc ptrMappingInputEventProc;
        internal WorkerImports.MappingOutputEventProc ptrMappingOutputEventProc;
        internal WorkerImports.ToolbarCloseEventProc ptrToolbarCloseEventProc;
        internal WorkerImports.ToolbarOpenEventProc ptrToolbarOpenEventProc;

        /// <summary>
        /// Passed as the trailing argument of every event registration in RegisterEventProcs.
        /// </summary>
        private int USELESS_PARAM = 17;
        private IntPtr USELESS_PTR = IntPtr.Zero;
        /// <summary>
        /// Serialises Initialize and Dispose, so native creation and teardown of the instance do
        /// not overlap.
        /// </summary>
        private object thisLock = new object();

        public NotateXpress()
        {
            Initialize(null);
        }

        public NotateXpress(IContainer container)
        {
            Initialize(container);
        }

        /// <summary>
        /// Shared by both constructors. The worker library is loaded before the instance is
        /// created, and every later registration uses the id returned by that creation. The
        /// container, when given, receives the component only after the native setup has completed.
        /// </summary>
        private void Initialize(IContainer container)
        {
            lock (thisLock)
            {
                new WorkerImports();
                WorkerImports.LoadWorkerDllFromResource();
                WorkerImports.WrkrCreateANotate(out pNotateId);
                // Reads the handle at the process's pointer width: Int64 when IntPtr.Size is 8,
                // Int32 when it is 4. Either result widens into the long id.
                NotateId = IntPtr.Size == 8 ? pNotateId.ToInt64() : pNotateId.ToInt32();

                ptrDesignRun = new WorkerImports.DesignRunProc(OnDesignRun);
                // The design-run callback is registered before the context setup and event
                // callbacks, so the worker can ask DesignMode from then on.
                WorkerImports.SetDesignRun(NotateId, ptrDesignRun, USELESS_PTR);
                WorkerImports.WrkrSetupContextPtr(NotateId);

                ptrLayersCollectionProc = new WorkerImports.LayersCollectionProc(OnLayersCollection);
                // Registers the callback the worker uses to ask for a full rebuild of the managed
                // layer collection.
                WorkerImports.WrkrSetLayersCollectionProc(NotateId, ptrLayersCollectionProc, 17);

                // Each delegate is created and stored in its field before RegisterEventProcs
                // passes it to the worker, so none is handed over without a managed reference.
                ptrRunmodeEventProc = new WorkerImports.RunmodeEventProc(OnRunMode);
                ptrGetLayerPasswordEventProc = new WorkerImports.GetLayerPasswordEventProc(OnGetLayerPassword);
                ptrUserDrawEventProc = new WorkerImports.UserDrawEventProc(OnUserDraw);
                ptrStampingEventProc = new WorkerImports.StampingEventProc(OnStamping);
                ptrCurrentLayerChangeEventProc = new WorkerImports.CurrentLayerChangeEventProc(OnCurrentLayerChange);
                ptrItemChangedEventProc = new WorkerImports.ItemChangedEventProc(OnItemChanged);
                ptrUserGroupCreatedEventProc = new WorkerImports.UserGroupCreatedEventProc(OnUserGroupCreated);
                ptrUserGroupDestroyedEventProc = new WorkerImports.UserGroupDestroyedEventProc(OnUserGroupDestroyed);
                ptrMenuEventProc = new WorkerImports.MenuEventProc(OnMenuSelect);
                ptrToolbarEventProc = new WorkerImports.ToolbarEventProc(OnToolbarSelect);
                ptrLayerRestoredEventProc = new WorkerImports.LayerRestoredEventProc(OnLayerRestored);
                ptrDroppedEventProc = new WorkerImports.DroppedEventProc(OnDropped);
                ptrMappingInputEventProc = new WorkerImports.MappingInputEventProc(OnMappingInput);
                ptrMappingOutputEventProc = new WorkerImports.MappingOutputEventProc(OnMappingOutput);
                ptrToolbarCloseEventProc = new WorkerImports.ToolbarCloseEventProc(OnToolbarClose);
                ptrToolbarOpenEventProc = new WorkerImports.ToolbarOpenEventProc(OnToolbarOpen);

                RegisterEventProcs();

                lclToolbarDefaults = new ToolbarDefaults();
                // Binds the toolbar defaults to this instance id; a replacement assigned through
                // the ToolbarDefaults setter is not bound here.
                lclToolbarDefaults.SetNotateID(NotateId);

                // The layer collection gets the instance id and this component as parent, which
                // the layer lookups in the callbacks rely on.
                lclLayers = new LayerCollection();
                Layers.SetNotateID(NotateId);
                Layers.SetParent(this);

                if (container != null)
                    container.Add(this);
            }
        }

        /// <summary>
        /// Hands every stored delegate to the worker with its numeric event slot. Initialize calls
        /// it with live delegates and Dispose with nulled fields, so the same list both registers
        /// and clears. A new callback needs its field, its creation in Initialize, its nulling in
        /// Dispose and a line here.
        /// </summary>
        private void RegisterEventProcs()
        {
            WorkerImports.WrkrSetRunmodeEvent(NotateId, 5, ptrRunmodeEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetGetLayerPasswordEvent(NotateId, 3, ptrGetLayerPasswordEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetUserDrawEvent(NotateId, 7, ptrUserDrawEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetStampingEvent(NotateId, 4, ptrStampingEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetCurrentLayerChangeEvent(NotateId, 9, ptrCurrentLayerChangeEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetItemChangedEvent(NotateId, 8, ptrItemChangedEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetUserGroupCreatedEvent(NotateId, 11, ptrUserGroupCreatedEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetUserGroupDestroyedEvent(NotateId, 12, ptrUserGroupDestroyedEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetMenuEvent(NotateId, 17, ptrMenuEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetToolbarEvent(NotateId, 18, ptrToolbarEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetLayerRestoredEvent(NotateId, 19, ptrLayerRestoredEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetDroppedEvent(NotateId, 21, ptrDroppedEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetMappingInputEvent(NotateId, 20, ptrMappingInputEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetMappingOutputEvent(NotateId, 22, ptrMappingOutputEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetToolbarCloseEvent(NotateId, 23, ptrToolbarCloseEventProc, USELESS_PARAM);
            WorkerImports.WrkrSetToolbarOpenEvent(NotateId, 24, ptrToolbarOpenEventProc, USELESS_PARAM);
        }

        /// <summary>
        /// Native teardown runs only while NotateId is nonzero and sets it to zero, so a second
        /// Dispose skips that block. Each call still clears the ids and parent on the layer
        /// collection and toolbar defaults, then disposes the base component.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            lock (thisLock)
            {
                if (NotateId != 0)
                {
                    // Nulling the fields before RegisterEventProcs makes that call pass null for
                    // every callback slot.
                    ptrRunmodeEventProc = null;
                    ptrGetLayerPasswordEventProc = null;
                    ptrUserDrawEventProc = null;
                    ptrStampingEventProc = null;
                    ptrCurrentLayerChangeEventProc = null;
                    ptrItemChangedEventProc = null;
                    ptrUserGroupCreatedEventProc = null;
                    ptrUserGroupDestroyedEventProc = null;
                    ptrMenuEventProc = null;
                    ptrToolbarEventProc = null;
                    ptrLayerRestoredEventProc = null;
                    ptrDroppedEventProc = null;
                    ptrMappingInputEventProc = null;
                    ptrMappingOutputEventProc = null;
                    ptrToolbarCloseEventProc = null;
                    ptrToolbarOpenEventProc = null;

                    // Unregister all callbacks from the worker
                    RegisterEventProcs();

                    // Detaches the client window before the instance is destroyed.
                    WorkerImports.WrkrSetClientWindowRuntime(NotateId, 0);
                    WorkerImports.WrkrDestroyNotate(NotateId);
                    NotateId = 0;
                }

                // Clears the collection's instance and layer ids and its parent, so it no longer
                // addresses the destroyed instance.
                Layers.ClearNotateID();
                Layers.ClearLayerID();
                Layers.SetParent(null);
                lclToolbarDefaults.ClearNotateID();
                NotateId = 0;
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Rebuilds the managed layer tree on the worker's request. It clears the collection and
        /// walks layers with GetFirstLayer and GetNextLayer until the id is zero. For each layer it
        /// creates a Layer bound to this instance, adds it, and reloads its elements and groups.
        /// Returns the constant 17 to the worker.
        /// </summary>
        private int OnLayersCollection(int SpareVal)
        {
            // Binds the collection to this instance the first time it is rebuilt.
            if (lclLayers.NotateId == 0)
                lclLayers.NotateId = NotateId;

            lclLayers.ClearInternal();

            int layerId;
            int ret = WorkerImports.WrkrGetFirstLayer(NotateId, out layerId);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);

            while (layerId != 0)
            {
                Layer layer = new Layer();
                layer.SetNotateID(NotateId);
                layer.SetLayerID(layerId);
                lclLayers.AddInternal(layer);
                // Empties the element list before reloading so a rebuild does not append
                // duplicates.
                layer.Elements.ClearInternal();
                layer.Elements.Reload(layer);
                layer.Groups.Reload(layer);

                ret = WorkerImports.WrkrGetNextLayer(NotateId, out layerId);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);

                // The parameterless SetParent runs after the next layer id has been fetched, once
                // this layer's elements and groups are loaded.
                layer.SetParent();
            }

            return 17;
        }

        #region Events

        /// <summary>
        /// These events are raised from the worker callbacks further down. The input and annotation
        /// events fire only while connected and while the worker is not refusing events; the other
        /// callbacks apply their own checks.
        /// </summary>
        [Category("NotateXpress")]
        public event ClickEventHandler Click;

        [Category("NotateXpress")]
        public event DoubleClickEventHandler DoubleClick;

        [Category("NotateXpress")]
        public event MouseDownEventHandler MouseDown;

        [Category("NotateXpress")]
        public event MouseMoveEventHandler MouseMove;

        [Category("NotateXpress")]
        public event MouseUpEventHandler MouseUp;

        [Category("NotateXpress")]
        public event ContextMenuEventHandler ContextMenu;

        [Category("NotateXpress")]
        public event GetLayerPasswordEventHandler RequestLayerPassword;

        [Category("NotateXpress")]
        public event UserDrawEventHandler UserDraw;

        [Category("NotateXpress")]
        public event StampingEventHandler Stamping;

        [Category("NotateXpress")]
        public event CurrentLayerChangeEventHandler CurrentLayerChange;

        [Category("NotateXpress")]
        public event ItemChangedEventHandler ItemChanged;

        [Category("NotateXpress")]
        public event UserGroupCreatedEventHandler UserGroupCreated;

        [Category("NotateXpress")]
        public event UserGroupDestroyedEventHandler UserGroupDestroyed;

        [Category("NotateXpress")]
        public event MenuEventHandler MenuSelect;

        [Category("NotateXpress")]
        public event ToolbarEventHandler ToolbarSelect;

        [Category("NotateXpress")]
        public event LayerRestoredEventHandler LayerRestored;

        [Category("NotateXpress")]
        public event AnnotationAddedEventHandler AnnotationAdded;

        [Category("NotateXpress")]
        public event AnnotationMovedEventHandler AnnotationMoved;

        [Category("NotateXpress")]
        public event AnnotationDeletedEventHandler AnnotationDeleted;

        [Category("NotateXpress")]
        public event AnnotationSelectedEventHandler AnnotationSelected;

        [Category("NotateXpress")]
        public event AnnotationEndSelectedEventHandler AnnotationEndSelected;

        [Category("NotateXpress")]
        public event TextEditStartEventHandler TextEditStart;

        [Category("NotateXpress")]
        public event TextEditEndEventHandler TextEditEnd;

        [Category("NotateXpress")]
        public event GroupSelectedEventHandler GroupSelected;

        [Category("NotateXpress")]
        public event DroppedEventHandler Dropped;

        [Category("NotateXpress")]
        public event MappingInputEventHandler MappingInput;

        [Category("NotateXpress")]
        public event MappingOutputEventHandler MappingOutput;

        [Category("NotateXpress")]
        public event GroupDeselectedEventHandler GroupDeselected;

        [Category("NotateXpress")]
        public event ToolbarCloseEventHandler ToolbarClose;

        [Category("NotateXpress")]
        public event ToolbarOpenEventHandler ToolbarOpen;

        #endregion

        #region Worker callbacks

        /// <summary>
        /// Lets the worker ask whether the component is hosted in a designer, answered by the
        /// Component's DesignMode.
        /// </summary>
        private bool OnDesignRun(IntPtr pNotate)
        {
            return DesignMode;
        }

        /// <summary>
        /// Maps the worker's button code to one MouseButtons value: 1 to Left, 2 to Right, 4 to
        /// Middle. Any other code, such as 3 or 0, yields None.
        /// </summary>
        private static System.Windows.Forms.MouseButtons ToMouseButtons(int button)
        {
            System.Windows.Forms.MouseButtons buttons = System.Windows.Forms.MouseButtons.None;
            if (button == 1) buttons = System.Windows.Forms.MouseButtons.Left;
            if (button == 2) buttons = System.Windows.Forms.MouseButtons.Right;
            if (button == 4) buttons = System.Windows.Forms.MouseButtons.Middle;
            return buttons;
        }

        /// <summary>
        /// Dispatches worker activity in three phases. First, input events go to handlers when
        /// allowed. Second, whenever a layer is selected, the collections are kept in step
        /// regardless of the event gate. Third, annotation-level events go to handlers when
        /// allowed. The refuse flag is read once at entry and reused by both gates.
        /// </summary>
        private void OnRunMode(int Instance, int Type, int LayerHandle, int SequenceNumber, int Parm1, int Parm2, int Parm3, int Parm4)
        {
            // The worker's integer event type is cast directly to EventType; values outside the
            // cases below fall through every switch.
            EventType eventType = (EventType)Type;
            bool refuseEvents;
            WorkerImports.WrkrGetIsRefuseEvents(NotateId, out refuseEvents);

            if (!refuseEvents && connected)
            {
                switch (eventType)
                {
                    case EventType.Click:
                        if (Click != null)
                        {
                            // The layer is found by handle first, and the element is then looked
                            // up within that layer by sequence number.
                            ClickEventArgs clickArgs = new ClickEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                            clickArgs.Element = clickArgs.Layer.Elements.FindElementID(SequenceNumber);
                            Click(this, clickArgs);
                        }
                        break;

                    case EventType.MouseDown:
                        if (MouseDown != null)
                        {
                            MouseDownEventArgs downArgs = new MouseDownEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                            downArgs.Element = downArgs.Layer.Elements.FindElementID(SequenceNumber);
                            // Parm1 carries the button code, Parm2 the shift value, and Parm3 and
                            // Parm4 the x and y position.
                            downArgs.MouseButtons = ToMouseButtons(Parm1);
                            downArgs.Shift = Parm2;
                            downArgs.X = Parm3;
                            downArgs.Y = Parm4;
                            MouseDown(this, downArgs);
                        }
                        break;

                    case EventType.MouseUp:
                        if (MouseUp != null)
                        {
                            MouseUpEventArgs upArgs = new MouseUpEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                            upArgs.Element = upArgs.Layer.Elements.FindElementID(SequenceNumber);
                            upArgs.MouseButtons = ToMouseButtons(Parm1);
                            upArgs.Shift = Parm2;
                            upArgs.X = Parm3;
                            upArgs.Y = Parm4;
                            MouseUp(this, upArgs);
                        }
                        break;

                    case EventType.DoubleClick:
                        if (DoubleClick != null)
                        {
                            DoubleClickEventArgs doubleClickArgs = new DoubleClickEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                            doubleClickArgs.Element = doubleClickArgs.Layer.Elements.FindElementID(SequenceNumber);
                            DoubleClick(this, doubleClickArgs);
                        }
                        break;

                    // A right click is reported to ContextMenu handlers, not to a separate click
                    // event.
                    case EventType.RightClick:
                        if (ContextMenu != null)
                        {
                            ContextMenuEventArgs menuArgs = new ContextMenuEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                            menuArgs.Element = menuArgs.Layer.Elements.FindElementID(SequenceNumber);
                            ContextMenu(this, menuArgs);
                        }
                        break;

                    case EventType.MouseMove:
                        if (MouseMove != null)
                        {
                            MouseMoveEventArgs moveArgs = new MouseMoveEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                            moveArgs.Element = moveArgs.Layer.Elements.FindElementID(SequenceNumber);
                            // Move events fill only layer and element; the button, shift and
                            // position fields of the args stay at their defaults.
                            MouseMove(this, moveArgs);
                        }
                        break;
                }
            }

            // Keep the managed collections in step with the worker
            if (Layers.Selected() != null)
            {
                // The deleted element is looked up before removal, so AnnotationDeleted handlers
                // still see it. It leaves the managed collection only after they return.
                if (eventType == EventType.Delete)
                {
                    AnnotationDeletedEventArgs deletedArgs = new AnnotationDeletedEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
                    deletedArgs.Element = deletedArgs.Layer.Elements.FindElementID(SequenceNumber);
                    Element deletedElement = deletedArgs.Element;
                    Layer deletedLayer = deletedArgs.Layer;

                    // This notification depends on connected but not on the refuse flag, unlike
                    // the events in the final switch.
                    if (AnnotationDeleted != null && connected)
                        AnnotationDeleted(this, deletedArgs);

                    if (deletedElement != null)
                    {
                        // Rebinds the element's ids to the reported values before removing it,
                        // then reloads the layer's groups from the worker so their membership
                        // reflects the deletion.
                        deletedElement.SetNotateID(NotateId);
                        deletedElement.SetLayerID(deletedLayer.LayerID);
                        deletedElement.SetElementID(SequenceNumber);
                        deletedLayer.Elements.RemoveInternal(deletedElement);
                        deletedLayer.Groups.Reload(deletedLayer);
                    }
                }

                // Mirrors a layer the worker created, but only when its handle is not already
                // known, so repeated LayerAdd reports do not duplicate it.
                if (eventType == EventType.LayerAdd && Layers.FindLayerID(LayerHandle) == null)
                {
                    Layer newLayer = new Layer();
                    newLayer.SetNotateID(NotateId);
                    newLayer.SetLayerID(LayerHandle);
                    Layers.AddInternal(newLayer);
                }

                // For an annotation not yet mirrored, reads object attribute 129, which this code
                // casts as the annotation type, and builds the matching Element subclass.
                if (eventType == EventType.Add)
                {
                    Layer addedLayer = Layers.FindLayerID(LayerHandle);
                    if (addedLayer.Elements.FindElementID(SequenceNumber) == null)
                    {
                        long annotationType;
                        int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerHandle, SequenceNumber, 129, out annotationType);
                        if (ret != 0) ErrorHandler.HandleNotateError(ret);
                        CreateAnElement((int)annotationType, addedLayer, SequenceNumber);
                    }
                }
            }

            // Second gate: the annotation-level events below need events allowed and a connected
            // client window.
            if (refuseEvents || !connected)
                return;

            switch (eventType)
            {
                // AnnotationAdded fires only if the element is now present in the managed layer.
                // For types CreateAnElement does not handle, nothing was added and no event is
                // raised.
                case EventType.Add:
                    if (AnnotationAdded != null)
                    {
                        AnnotationAddedEventArgs addedArgs = new AnnotationAddedEventArgs() { Layer = null, Element = null };
                        addedArgs.Layer = Layers.FindLayerID(LayerHandle);
                        if (addedArgs.Layer != null)
                        {
                            addedArgs.Element = addedArgs.Layer.Elements.FindElementID(SequenceNumber);
                            if (addedArgs.Element != null)
                                AnnotationAdded(this, addedArgs);
                        }
                    }
                    break;

                case EventType.Move:
                    if (AnnotationMoved != null)
                    {
                        AnnotationMovedEventArgs movedArgs = new AnnotationMovedEventArgs() { Layer = null, Element = null };
                        movedArgs.Layer = Layers.FindLayerID(LayerHandle);
                        movedArgs.Element = movedArgs.Layer.Elements.FindElementID(SequenceNumber);
                        AnnotationMoved(this, movedArgs);
                    }
                    break;

                case EventType.Select:
                    if (AnnotationSelected != null)
                    {
                        AnnotationSelectedEventArgs selectedArgs = new AnnotationSelectedEventArgs() { Layer = null, Element = null };
                        selectedArgs.Layer = Layers.FindLayerID(LayerHandle);
                        selectedArgs.Element = selectedArgs.Layer.Elements.FindElementID(SequenceNumber);
                        AnnotationSelected(this, selectedArgs);
                    }
                    break;

                // EndSelect carries no layer or element, only a plain EventArgs.
                case EventType.EndSelect:
                    if (AnnotationEndSelected != null)
                        AnnotationEndSelected(this, new EventArgs());
                    break;

                case EventType.EnterTextEdit:
                    if (TextEditStart != null)
                    {
                        TextEditStartEventArgs startArgs = new TextEditStartEventArgs() { Layer = null, Element = null };
                        startArgs.Layer = Layers.FindLayerID(LayerHandle);
                        startArgs.Element = startArgs.Layer.Elements.FindElementID(SequenceNumber);
                        TextEditStart(this, startArgs);
                    }
                    break;

                case EventType.ExitTextEdit:
                    if (TextEditEnd != null)
                    {
                        TextEditEndEventArgs endArgs = new TextEditEndEventArgs() { Layer = null, Element = null };
                        endArgs.Layer = Layers.FindLayerID(LayerHandle);
                        endArgs.Element = endArgs.Layer.Elements.FindElementID(SequenceNumber);
                        TextEditEnd(this, endArgs);
                    }
                    break;

                // A nonzero sequence number means a group was selected, and zero means
                // deselection. The break inside the first branch keeps a selection from reaching
                // the deselect check.
                case EventType.GroupSelected:
                    if (GroupSelected != null && SequenceNumber != 0)
                    {
                        GroupSelectedEventArgs groupArgs = new GroupSelectedEventArgs();
                        groupArgs.Group = null;
                        Layer groupLayer = Layers.FindLayerID(LayerHandle);
                        groupArgs.Group = groupLayer.Groups.FindGroupID(SequenceNumber);
                        GroupSelected(this, groupArgs);
                        break;
                    }
                    if (GroupDeselected != null && SequenceNumber == 0)
                        GroupDeselected(this, new EventArgs());
                    break;
            }
        }

        /// <summary>
        /// Password is set to an empty string first. With no handler it stays empty; otherwise it
        /// takes whatever the handler left in LayerPassword, which also starts empty.
        /// </summary>
        private void OnGetLayerPassword(int Instance, string LayerName, ref string Password)
        {
            Password = "";
            if (RequestLayerPassword == null)
                return;

            GetLayerPasswordEventArgs args = new GetLayerPasswordEventArgs();
            args.LayerName = LayerName;
            args.LayerPassword = "";
            RequestLayerPassword(this, args);
            Password = args.LayerPassword;
        }

        /// <summary>
        /// Forwards a draw request with the device context and rectangle widened to long, plus the
        /// layer, element and user value. No connection or refuse check applies here.
        /// </summary>
        private void OnUserDraw(int Instance, int hdc, int X, int Y, int Width, int Height, int LayerHandle, int SequenceNumber, int UserLong)
        {
            if (UserDraw == null)
                return;

            UserDrawEventArgs args = new UserDrawEventArgs()
            {
                HandleDeviceContext = hdc,
                X = X,
                Y = Y,
                Width = Width,
                Height = Height,
                Layer = Layers.FindLayerID(LayerHandle)
            };
            args.Element = args.Layer.Elements.FindElementID(SequenceNumber);
            args.UserLong = UserLong;
            UserDraw(this, args);
        }

        private void OnStamping(int Instance)
        {
            if (Stamping == null)
                return;

            Stamping(this, new EventArgs());
        }

        /// <summary>
        /// Checks the worker's refuse flag but not the connection state before raising
        /// CurrentLayerChange.
        /// </summary>
        internal void OnCurrentLayerChange(long Instance, int LayerHandle)
        {
            bool refuseEvents;
            WorkerImports.WrkrGetIsRefuseEvents(NotateId, out refuseEvents);
            if (refuseEvents || CurrentLayerChange == null)
                return;

            CurrentLayerChange(this, new CurrentLayerChangeEventArgs() { Layer = Layers.FindLayerID(LayerHandle) });
        }

        /// <summary>
        /// The integer attribute is cast straight to NotateTrait, so codes without a named member
        /// reach handlers as unnamed enum values.
        /// </summary>
        private void OnItemChanged(int Instance, int LayerHandle, int SequenceNumber, int Attribute)
        {
            if (ItemChanged == null)
                return;

            ItemChangedEventArgs args = new ItemChangedEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
            args.Element = args.Layer.Elements.FindElementID(SequenceNumber);
            args.Attribute = (NotateTrait)Attribute;
            ItemChanged(this, args);
        }

        /// <summary>
        /// When the layer has no managed group with the new id, creates one bound to this instance,
        /// layer and id, adds it, then finds it again so handlers get the collection's instance.
        /// This only runs when a handler is attached, so without one the managed group list is not
        /// updated here.
        /// </summary>
        private void OnUserGroupCreated(int Instance, int LayerHandle, int GroupId)
        {
            if (UserGroupCreated == null)
                return;

            UserGroupCreatedEventArgs args = new UserGroupCreatedEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
            args.Group = args.Layer.Groups.FindGroupID(GroupId);
            if (args.Group == null)
            {
                Group group = new Group();
                group.SetNotateID(NotateId);
                group.SetLayerID(LayerHandle);
                group.SetGroupID(GroupId);
                args.Layer.Groups.AddInternal(group);
                args.Group = args.Layer.Groups.FindGroupID(GroupId);
            }
            UserGroupCreated(this, args);
        }

        /// <summary>
        /// Reports the group as found in the managed layer before the event; this handler does not
        /// remove it from the collection.
        /// </summary>
        private void OnUserGroupDestroyed(int Instance, int LayerHandle, int GroupId)
        {
            if (UserGroupDestroyed == null)
                return;

            UserGroupDestroyedEventArgs args = new UserGroupDestroyedEventArgs() { Layer = Layers.FindLayerID(LayerHandle) };
            args.Group = args.Layer.Groups.FindGroupID(GroupId);
            UserGroupDestroyed(this, args);
        }

        /// <summary>
        /// Menu and tool codes are cast straight to their enums. Layer and element are resolved
        /// only for context menus, and every other menu type reports them as null.
        /// </summary>
        private void OnMenuSelect(int Instance, int Menu, int Tool, int TopMenuId, int SubMenuId, int User1, int User2, int LayerHandle, int SequenceNumber)
        {
            if (MenuSelect == null)
                return;

            MenuEventArgs args = new MenuEventArgs();
            args.Menu = (MenuType)Menu;
            args.Tool = (AnnotationTool)Tool;
            args.TopMenuId = TopMenuId;
            args.SubMenuId = SubMenuId;
            args.User1 = User1;
            args.User2 = User2;
            if (args.Menu == MenuType.Context)
            {
                args.Layer = Layers.FindLayerID(LayerHandle);
                args.Element = args.Layer.Elements.FindElementID(SequenceNumber);
            }
            else
            {
                args.Layer = null;
                args.Element = null;
            }
            MenuSelect(this, args);
        }

        private void OnToolbarSelect(int Instance, int Tool, int LayerHandle)
        {
            if (ToolbarSelect == null)
                return;

            // The tool code is cast to AnnotationTool and the layer is looked up by the reported
            // handle.
            ToolbarSelect(this, new ToolbarEventArgs() { Tool = (AnnotationTool)Tool, Layer = Layers.FindLayerID(LayerHandle) });
        }

        private void OnLayerRestored(int Instance, int LayerHandle)
        {
            if (LayerRestored == null)
                return;

            LayerRestored(this, new LayerRestoredEventArgs() { Layer = Layers.FindLayerID(LayerHandle) });
        }

        private void OnDropped(int Instance, string DroppedData)
        {
            if (Dropped == null)
                return;

            Dropped(this, new DroppedEventArgs() { DroppedData = DroppedData });
        }

        /// <summary>
        /// Round-trips the output coordinates through IntPtr. The worker's values are read with
        /// ToInt32, handlers may replace them, and the results go back as new IntPtr values. For
        /// example, a worker NewX of 0 that a handler sets to 150 returns as IntPtr 150. Without a
        /// handler the refs are untouched.
        /// </summary>
        private void OnMappingInput(int Instance, double X, double Y, [In, Out] ref IntPtr NewX, [In, Out] ref IntPtr NewY)
        {
            if (MappingInput == null)
                return;

            MappingInputEventArgs args = new MappingInputEventArgs();
            args.X = X;
            args.Y = Y;
            args.NewX = NewX.ToInt32();
            args.NewY = NewY.ToInt32();
            MappingInput(this, args);
            NewX = new IntPtr(args.NewX);
            NewY = new IntPtr(args.NewY);
        }

        /// <summary>
        /// Same round trip as OnMappingInput, but with int inputs and double outputs. Handlers see
        /// the worker's current NewX and NewY and may overwrite them; the final values are written
        /// back through the refs.
        /// </summary>
        private void OnMappingOutput(int Instance, int X, int Y, [In, Out] ref double NewX, [In, Out] ref double NewY)
        {
            if (MappingOutput == null)
                return;

            MappingOutputEventArgs args = new MappingOutputEventArgs();
            args.X = X;
            args.Y = Y;
            args.NewX = NewX;
            args.NewY = NewY;
            MappingOutput(this, args);
            NewX = args.NewX;
            NewY = args.NewY;
        }

        private void OnToolbarClose(int Instance)
        {
            if (ToolbarClose == null)
                return;

            ToolbarClose(this, new EventArgs());
        }

        private void OnToolbarOpen(int Instance, IntPtr Handle)
        {
            if (ToolbarOpen == null)
                return;

            // The toolbar's window handle is forwarded unchanged to ToolbarOpen handlers.
            ToolbarOpen(this, new ToolbarOpenEventArgs() { Handle = Handle });
        }

        #endregion

        /// <summary>
        /// Builds the Element subclass for the worker's annotation type and binds it to this
        /// instance, the given layer and the sequence number. It then sets the parent collection
        /// and adds it. Types not listed return early, and nothing is added.
        /// </summary>
        internal void CreateAnElement(int AnnType, Layer AnnEventCurrentLayer, int Data)
        {
            Element element;
            switch ((AnnTypes)AnnType)
            {
                case AnnTypes.FT_TEXT: element = new TextTool(); break;
                case AnnTypes.FT_RECTANGLE: element = new RectangleTool(); break;
                case AnnTypes.FT_ELLIPSE: element = new EllipseTool(); break;
                case AnnTypes.FT_POLYGON: element = new PolygonTool(); break;
                case AnnTypes.FT_POLYLINE: element = new PolyLineTool(); break;
                case AnnTypes.FT_LINE: element = new LineTool(); break;
                case AnnTypes.FT_FREEHAND: element = new FreeHandTool(); break;
                case AnnTypes.FT_ANNSTAMP: element = new StampTool(); break;
                case AnnTypes.FT_IMAGE: element = new ImageTool(); break;
                case AnnTypes.FT_BUTTON: element = new ButtonTool(); break;
                case AnnTypes.FT_RULER: element = new RulerTool(); break;
                case AnnTypes.FT_BLOCKHIGHLIGHT: element = new BlockHighlightTool(); break;
                case AnnTypes.FT_NOTE: element = new NoteTool(); break;
                default: return;
            }

            // The ids and parent are set before AddInternal, so the element is fully bound when
            // the collection receives it.
            element.SetNotateID(NotateId);
            element.SetLayerID(AnnEventCurrentLayer.LayerID);
            element.SetElementID(Data);
            element.SetParent(AnnEventCurrentLayer.Elements);
            AnnEventCurrentLayer.Elements.AddInternal(element);
        }

        #region Properties

        /// <summary>
        /// Reads an instance-wide default attribute by numeric code. The properties below choose
        /// the code and convert the long result to their own type.
        /// </summary>
        private long GetDefaultAttribute(int attribute)
        {
            long value;
            int ret = WorkerImports.WrkrGetDefaultAttribute(NotateId, attribute, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        /// <summary>
        /// Writes an instance-wide default attribute; ints and bools reach it widened to long by
        /// their property setters.
        /// </summary>
        private void SetDefaultAttribute(int attribute, long value)
        {
            int ret = WorkerImports.WrkrSetDefaultAttribute(NotateId, attribute, value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public bool Debug
        {
            get
            {
                bool value;
                int ret = WorkerImports.WrkrGetDebug(NotateId, out value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
                return value;
            }
            set
            {
                int ret = WorkerImports.WrkrSetDebug(NotateId, value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
            }
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string DebugLogFile
        {
            get
            {
                string value = "";
                int ret = WorkerImports.WrkrGetDebugLogFile(NotateId, out value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
                return value;
            }
            set
            {
                int ret = WorkerImports.WrkrSetDebugLogFile(NotateId, value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
            }
        }

        /// <summary>
        /// Reads and writes the same worker error level as DebugErrorLevel; only the enum type
        /// differs.
        /// </summary>
        [Browsable(false)]
        [Obsolete("Please use DebugErrorLevel instead")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ErrorLevelInfo ErrorLevel
        {
            get
            {
                int value;
                int ret = WorkerImports.WrkrGetErrorLevel(NotateId, out value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
                return (ErrorLevelInfo)value;
            }
            set
            {
                int ret = WorkerImports.WrkrSetErrorLevel(NotateId, (int)value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public DebugErrorLevelInfo DebugErrorLevel
        {
            get
            {
                int value;
                int ret = WorkerImports.WrkrGetErrorLevel(NotateId, out value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
                return (DebugErrorLevelInfo)value;
            }
            set
            {
                int ret = WorkerImports.WrkrSetErrorLevel(NotateId, (int)value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
            }
        }

        /// <summary>
        /// The getter always returns IntPtr.Zero. The setter marks the component connected for any
        /// nonzero handle and disconnected for zero, then passes the handle to the worker cast to
        /// Int32. Its return code is not checked.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public IntPtr ClientWindow
        {
            get
            {
                return IntPtr.Zero;
            }
            set
            {
                connected = true;
                if (value.ToInt32() == 0)
                    connected = false;
                WorkerImports.WrkrSetClientWindow(NotateId, value.ToInt32());
            }
        }

        [Browsable(true)]
        [Description("Inidciates whether annotations are painted and rendered to the display")]
        [Category("NotateXpress")]
        public bool AllowPaint
        {
            get
            {
                bool value;
                int ret = WorkerImports.WrkrGetAllowPaint(NotateId, out value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
                return value;
            }
            set
            {
                int ret = WorkerImports.WrkrSetAllowPaint(NotateId, value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public bool Update
        {
            get
            {
                bool value;
                int ret = WorkerImports.WrkrGetUpdate(NotateId, out value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
                return value;
            }
            set
            {
                int ret = WorkerImports.WrkrSetUpdate(NotateId, value);
                if (ret != 0) ErrorHandler.HandleNotateError(ret);
            }
        }

        [Description("Inidciates whether the annotations are in interactive mode or edit mode.")]
        [Browsable(true)]
        [Category("NotateXpress")]
        public AnnotationMode InteractMode
        {
            // Default attribute 130, narrowed from long to int and then cast to AnnotationMode;
            // the setter passes the enum's int value.
            get { return (AnnotationMode)(int)GetDefaultAttribute(130); }
            set { SetDefaultAttribute(130, (int)value); }
        }

        [Description("Inidciates how a font is scaled relative to an image’s vertical resolution")]
        [Category("NotateXpress")]
        [Browsable(true)]
        public FontScaling FontScaling
        {
            get { return (FontScaling)(int)GetDefaultAttribute(135); }
            set { SetDefaultAttribute(135, (int)value); }
        }

        [Category("NotateXpress")]
        [Browsable(true)]
        [Description("Inidciates how all lines are scaled relative to an image’s vertical resolution.")]
        public LineScaling LineScaling
        {
            get { return (LineScaling)(int)GetDefaultAttribute(142); }
            set { SetDefaultAttribute(142, (int)value); }
        }

        /// <summary>
        /// Boolean defaults such as this one are stored as longs and converted in both directions
        /// through HelperNX.
        /// </summary>
        [Browsable(true)]
        [Category("NotateXpress")]
        [Description("Inidciates whether annotations are loaded from a Tiff file")]
        public bool ImagXpressLoad
        {
            get { return HelperNX.Int642Bool(GetDefaultAttribute(134)); }
            set { SetDefaultAttribute(134, HelperNX.Bool2Int64(value)); }
        }

        [Category("NotateXpress")]
        [Browsable(true)]
        [Description("Inidciates whether annotations are saved into a Tiff file")]
        public bool ImagXpressSave
        {
            get { return HelperNX.Int642Bool(GetDefaultAttribute(132)); }
            set { SetDefaultAttribute(132, HelperNX.Bool2Int64(value)); }
        }

        [Browsable(true)]
        [Category("NotateXpress")]
        [Description("Inidciates whether the TextTool uses a standard Multi-line edit control to edit text.")]
        public bool MultiLineEdit
        {
            get { return HelperNX.Int642Bool(GetDefaultAttribute(136)); }
            set { SetDefaultAttribute(136, HelperNX.Bool2Int64(value)); }
        }

        [Description("Inidciates the x DPI if the user should need to scale the ruler.")]
        [Category("NotateXpress")]
        [Browsable(true)]
        public int RecalibrateXdpi
        {
            // Int values widen to long when written and are cast back to int when read.
            get { return (int)GetDefaultAttribute(140); }
            set { SetDefaultAttribute(140, value); }
        }

        [Category("NotateXpress")]
        [Browsable(true)]
        [Description("Inidciates the x dpi if the user should need to scale the ruler.")]
        public int RecalibrateYdpi
        {
            get { return (int)GetDefaultAttribute(141); }
            set { SetDefaultAttribute(141, value); }
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public IntPtr NoteIcon
        {
            // The handle is stored as a long attribute. The setter widens it with ToInt64, and the
            // getter casts it back to IntPtr.
            get { return (IntPtr)GetDefaultAttribute(2178); }
            set { SetDefaultAttribute(2178, value.ToInt64()); }
        }

        [Browsable(true)]
        [Category("NotateXpress")]
        [Description("Inidciates the amount of time a ToolTip window remains visible if the pointer is stationary within a tool's bounding rectangle in Edit mode.")]
        public int ToolTipTimeEdit
        {
            get { return (int)GetDefaultAttribute(2180); }
            set { SetDefaultAttribute(2180, value); }
        }

        [Category("NotateXpress")]
        [Description("Inidciates the amount of time a ToolTip window remains visible if the pointer is stationary within a tool's bounding rectangle in Interactive mode.")]
        [Browsable(true)]
        public int ToolTipTimeInteractive
        {
            get { return (int)GetDefaultAttribute(2181); }
            set { SetDefaultAttribute(2181, value); }
        }

        [Category("NotateXpress")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Description("Inidciates whether tarrows should be shown on the TextTool when there is more text than what can be displayed.")]
        [Browsable(false)]
        public bool TextToolArrows
        {
            get { return HelperNX.Int642Bool(GetDefaultAttribute(139)); }
            set { SetDefaultAttribute(139, HelperNX.Bool2Int64(value)); }
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public LayerCollection Layers
        {
            get { return lclLayers; }
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ToolbarDefaults ToolbarDefaults
        {
            get { return lclToolbarDefaults; }
            // The setter stores the given object as is. Only the instance created in Initialize
            // was bound to this instance id there.
            set { lclToolbarDefaults = value; }
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public int PageNumber
        {
            get { return (int)GetDefaultAttribute(773); }
            set { SetDefaultAttribute(773, value); }
        }

        #endregion

        #region Methods

        /// <summary>
        /// Shows the about dialog modally and disposes it once it closes.
        /// </summary>
        public void AboutBox()
        {
            Drarivan.Common.Net.AboutBox aboutBox = new Drarivan.Common.Net.AboutBox();
            aboutBox.ShowDialog();
            aboutBox.Dispose();
        }

        /// <summary>
        /// Sets the image dimensions the worker uses for coordinate mapping;
        /// GetImageMappingDimensions reads them back through out parameters.
        /// </summary>
        public void SetImageMappingDimensions(int width, int height)
        {
            int ret = WorkerImports.WrkrSetImageMappingDimensions(NotateId, width, height);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public void GetImageMappingDimensions(out int width, out int height)
        {
            int ret = WorkerImports.WrkrGetImageMappingDimensions(NotateId, out width, out height);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public void SetUseCursorType(CursorSelection cursorType, bool use)
        {
            // The flag is converted to an Int32 through HelperNX before it reaches the worker.
            int ret = WorkerImports.WrkrSetUseCursorType(NotateId, (int)cursorType, HelperNX.Bool2Int32(use));
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public bool GetUseCursorType(CursorSelection cursorType)
        {
            int value;
            int ret = WorkerImports.WrkrGetUseCursorType(NotateId, (int)cursorType, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return HelperNX.Int322Bool(value);
        }

        public void SetUseCustomCursorType(CursorSelection cursorType, AnnotationTool tool, IntPtr customCursor)
        {
            // The cursor handle is passed to the worker cast to Int32, and GetUseCustomCursorType
            // casts the stored int back to IntPtr.
            int ret = WorkerImports.WrkrSetUseCustomCursorType(NotateId, (int)cursorType, (int)tool, customCursor.ToInt32());
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public IntPtr GetUseCustomCursorType(CursorSelection cursorType, AnnotationTool tool)
        {
            int value;
            int ret = WorkerImports.WrkrGetUseCustomCursorType(NotateId, (int)cursorType, (int)tool, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return (IntPtr)value;
        }

        public void ForceAllUpdate()
        {
            int ret = WorkerImports.WrkrForceAllUpdate(NotateId);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        /// <summary>
        /// Clears the connection flag before detaching the worker from its window, so the flag is
        /// cleared even when the worker call reports an error.
        /// </summary>
        public void ClientDisconnect()
        {
            connected = false;
            int ret = WorkerImports.WrkrSetClientWindow(NotateId, 0);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        /// <summary>
        /// Menu methods pass the menu type and tool as integer codes, along with the caller's menu
        /// ids, to the worker. Those that return bool or string give back the worker's out value
        /// after error handling.
        /// </summary>
        public bool MenuGetEnabled(MenuType menuType, AnnotationTool tool)
        {
            bool value;
            int ret = WorkerImports.WrkrMenuGetEnabled(NotateId, (int)menuType, (int)tool, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        public void MenuSetEnabled(MenuType menuType, AnnotationTool tool, bool enabled)
        {
            int ret = WorkerImports.WrkrMenuSetEnabled(NotateId, (int)menuType, (int)tool, enabled);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public void MenuAddItem(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId, string menuText, int user1, int user2)
        {
            int ret = WorkerImports.WrkrMenuAddItem(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, menuText, user1, user2);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public bool MenuDeleteItem(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId)
        {
            bool value;
            int ret = WorkerImports.WrkrMenuDeleteItem(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        public bool MenuChangeItem(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId, string menuText)
        {
            bool value;
            int ret = WorkerImports.WrkrMenuChangeItem(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, menuText, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        public string MenuGetItem(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId)
        {
            string value;
            int ret = WorkerImports.WrkrMenuGetItem(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        /// <summary>
        /// First and Next form an iteration pair. No position is passed, so the worker tracks the
        /// current item between calls for the given menu type and tool.
        /// </summary>
        public void MenuGetFirstItemId(MenuType menuType, AnnotationTool tool, out int topMenuId, out int subMenuId)
        {
            int ret = WorkerImports.WrkrMenuGetFirstItemID(NotateId, (int)menuType, (int)tool, out topMenuId, out subMenuId);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public void MenuGetNextItemId(MenuType menuType, AnnotationTool tool, out int topMenuId, out int subMenuId)
        {
            int ret = WorkerImports.WrkrMenuGetNextItemID(NotateId, (int)menuType, (int)tool, out topMenuId, out subMenuId);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public bool MenuGetItemChecked(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId)
        {
            bool value;
            int ret = WorkerImports.WrkrMenuGetItemChecked(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        /// <summary>
        /// The exclusive flag is passed through to the worker with the checked state;
        /// GetItemChecked reads the state back.
        /// </summary>
        public void MenuSetItemChecked(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId, bool checkedItem, bool exclusive)
        {
            int ret = WorkerImports.WrkrMenuSetItemChecked(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, checkedItem, exclusive);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public bool MenuGetItemEnabled(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId)
        {
            bool value;
            int ret = WorkerImports.WrkrMenuGetItemEnabled(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        public void MenuSetItemEnabled(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId, bool enabled, bool exclusive)
        {
            int ret = WorkerImports.WrkrMenuSetItemEnabled(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, enabled, exclusive);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public bool MenuGetItemVisible(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId)
        {
            bool value;
            int ret = WorkerImports.WrkrMenuGetItemVisible(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        public void MenuSetItemVisible(MenuType menuType, AnnotationTool tool, int topMenuId, int subMenuId, bool visible, bool exclusive)
        {
            int ret = WorkerImports.WrkrMenuSetItemVisible(NotateId, (int)menuType, (int)tool, topMenuId, subMenuId, visible, exclusive);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        /// <summary>
        /// Looks up one value in the page-level user data by key; the value starts empty before the
        /// worker fills it.
        /// </summary>
        public string UserDataFind(string key)
        {
            string value = "";
            int ret = WorkerImports.WrkrPageUserDataFind(NotateId, key, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        /// <summary>
        /// Starts an enumeration of page user data, returning the value and putting its key in the
        /// out parameter. UserDataFindNext continues from the position the worker keeps.
        /// </summary>
        public string UserDataFindFirst(out string key)
        {
            key = "";
            string value = "";
            int ret = WorkerImports.WrkrPageUserDataFindFirst(NotateId, out key, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        public string UserDataFindNext(out string key)
        {
            key = "";
            string value = "";
            int ret = WorkerImports.WrkrPageUserDataFindNext(NotateId, out key, out value);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
            return value;
        }

        /// <summary>
        /// Adds a key/value pair to the page user data; UserDataDelete removes an entry by key.
        /// </summary>
        public void UserDataAdd(string key, string newVal)
        {
            int ret = WorkerImports.WrkrPageUserDataAdd(NotateId, key, newVal);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        public void UserDataDelete(string key)
        {
            int ret = WorkerImports.WrkrPageUserDataDelete(NotateId, key);
            if (ret != 0) ErrorHandler.HandleNotateError(ret);
        }

        #endregion

        #region Delegates

        /// <summary>
        /// Handler signatures for the events above. Each callback raises its event with this
        /// component as the sender.
        /// </summary>
        public delegate void AnnotationAddedEventHandler(object sender, AnnotationAddedEventArgs e);
        public delegate void AnnotationDeletedEventHandler(object sender, AnnotationDeletedEventArgs e);
        public delegate void AnnotationEndSelectedEventHandler(object sender, EventArgs e);
        public delegate void AnnotationMovedEventHandler(object sender, AnnotationMovedEventArgs e);
        public delegate void AnnotationSelectedEventHandler(object sender, AnnotationSelectedEventArgs e);
        public delegate void ClickEventHandler(object sender, ClickEventArgs e);
        public delegate void ContextMenuEventHandler(object sender, ContextMenuEventArgs e);
        public delegate void CurrentLayerChangeEventHandler(object sender, CurrentLayerChangeEventArgs e);
        public delegate void DoubleClickEventHandler(object sender, DoubleClickEventArgs e);
        public delegate void DroppedEventHandler(object sender, DroppedEventArgs e);
        public delegate void GetLayerPasswordEventHandler(object sender, GetLayerPasswordEventArgs e);
        public delegate void GroupDeselectedEventHandler(object sender, EventArgs e);
        public delegate void GroupSelectedEventHandler(object sender, GroupSelectedEventArgs e);
        public delegate void ItemChangedEventHandler(object sender, ItemChangedEventArgs e);
        public delegate void LayerRestoredEventHandler(object sender, LayerRestoredEventArgs e);
        public delegate void MappingInputEventHandler(object sender, MappingInputEventArgs e);
        public delegate void MappingOutputEventHandler(object sender, MappingOutputEventArgs e);
        public delegate void MenuEventHandler(object sender, MenuEventArgs e);
        public delegate void MouseDownEventHandler(object sender, MouseDownEventArgs e);
        public delegate void MouseMoveEventHandler(object sender, MouseMoveEventArgs e);
        public delegate void MouseUpEventHandler(object sender, MouseUpEventArgs e);
        public delegate void StampingEventHandler(object sender, EventArgs e);
        public delegate void TextEditEndEventHandler(object sender, TextEditEndEventArgs e);
        public delegate void TextEditStartEventHandler(object sender, TextEditStartEventArgs e);
        public delegate void ToolbarCloseEventHandler(object sender, EventArgs e);
        public delegate void ToolbarEventHandler(object sender, ToolbarEventArgs e);
        public delegate void ToolbarOpenEventHandler(object sender, ToolbarOpenEventArgs e);
        public delegate void UserDrawEventHandler(object sender, UserDrawEventArgs e);
        public delegate void UserGroupCreatedEventHandler(object sender, UserGroupCreatedEventArgs e);
        public delegate void UserGroupDestroyedEventHandler(object sender, UserGroupDestroyedEventArgs e);

        #endregion
    }
}
