Public Enum eVoidType
    ''' <summary>
    ''' NONE is 0, so it is the default value of this type.
    ''' </summary>
    NONE
    VOID 'VOID is VOID but NSF is VOID with a returned check return after the fact (after receipting).  The rtr invoice is rebilled to  "Traffic Loss"
    NSF
    CANCELED
End Enum
