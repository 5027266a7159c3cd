''' <summary>
''' Int32-backed enumeration with implicit values: AllPages is 0 and the default, CurrentPage is 1
''' and SomePages is 2.
''' </summary>
Public Enum FENRIZAPrintRangeType As Int32
    AllPages
    CurrentPage
    SomePages
End Enum
