/*
 * Numeric codes for control events (EventId) and for the Annotation actions they carry
 * (EventType). Every member has an explicit value, and the values have gaps, so the numbers are
 * fixed as written rather than sequential.
 */
namespace Drarivan.NotateXpressSdk
{
  /// <summary>
  /// Enumeration of event ids that map to control events.
  /// </summary>
  enum EventId
  {
    Event_Annotation           = 1,
    Event_LayerChange          = 2,
    Event_GetLayerPassword     = 3,
    Event_Stamping             = 4,
    Event_RunMode              = 5,
    /// <summary>
    /// Value 6 is skipped here. A new member added after this one without a number would get 8 and
    /// silently duplicate Event_ItemChanged, since C# allows duplicate enum values.
    /// </summary>
    Event_UserDraw             = 7,
    Event_ItemChanged          = 8,
    Event_CurrentLayerChange   = 9,
    Event_UserGroupCreated     = 11,
    Event_UserGroupDestroyed   = 12,
    Event_Menu                 = 17,
    Event_Toolbar              = 18,
    Event_LayerRestored        = 19, 
    Event_MappingInput         = 20, 
    Event_Dropped              = 21,
    Event_MappingOutput        = 22,
    Event_ToolbarClose         = 23,
    Event_ToolbarOpen          = 24
  };

  /// <summary>
  /// Enumeration of event types that map to Annotation events.
  /// </summary>
  enum EventType
  {
    Add             = 1001,
    Move            = 1002,
    Delete          = 1003,
    Select          = 1004,
    EndSelect       = 1005,
    Dirty           = 1007,
    Tool            = 1008,
    Stamp           = 1009,
    Click           = 1010,
    MouseDown       = 1011,
    MouseUp         = 1012,
    DoubleClick     = 1013,
    RightClick      = 1014,
    ToolChange      = 1015,
    MouseMove       = 1016,
    EnterTextEdit   = 1017,
    ExitTextEdit    = 1018,
    /// <summary>
    /// The codes jump from the 1000 range of per-Annotation actions to 2001 for group and layer
    /// actions. Value 1006 is also unused.
    /// </summary>
    GroupSelected   = 2001,
    LayerAdd        = 2002
  }
}
