''' <summary>
''' Integer enumeration of seven sort keys numbered from DateSeq at 0, the default, to FiledByUser
''' at 6.
''' </summary>
Public Enum enumDocketSortType As Integer
    DateSeq
    DocketText
    DocketCode
    CreateDate
    ModifyDate
    AssignedInfo
    FiledByUser
End Enum
