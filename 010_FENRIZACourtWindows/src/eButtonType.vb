''' <summary>
''' Enumeration of six members numbered implicitly from ActionModeNewDocument at 0, the default,
''' through Cancel at 5.
''' </summary>
Public Enum eButtonType
    ActionModeNewDocument
    ActionModeAppend
    ReplaceAll
    ReplacePage
    InsertPageBefore
    Cancel
End Enum
