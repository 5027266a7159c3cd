''' <summary>
''' Integer enumeration numbered 1 to 3, so the type's default value of 0 matches no named member.
''' </summary>
Public Enum eSearchMode As Integer
    Search1 = 1
    Search2 = 2
    Search3 = 3
End Enum
