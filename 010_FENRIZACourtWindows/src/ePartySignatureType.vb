''' <summary>
''' Enumeration of thirteen members numbered implicitly from Magistrate at 0, the default, through
''' Seal at 12, with Dedendant at 2.
''' </summary>
Public Enum ePartySignatureType
    Magistrate
    Judge
    Dedendant
    Plaintiff
    Officer
    Prompt
    PartyPrompt
    DateTime
    CurrentUser
    CurrentUserWithDate
    CurrentUserWithSeal
    TextOnly
    Seal
End Enum
