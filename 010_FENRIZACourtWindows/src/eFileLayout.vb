''' <summary>
''' Enumeration numbered implicitly from 0, so HUNTANDSEEK is the default value and NOTSET is 3, not
''' 0.
''' </summary>
Public Enum eFileLayout
    HUNTANDSEEK
    DELIMITED
    FIXEDLENGTH
    NOTSET
End Enum
