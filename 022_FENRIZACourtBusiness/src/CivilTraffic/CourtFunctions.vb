' The citation entry's party helpers (013's ucPartyGrid): a height typed as digits shown as
' feet and inches, and a driver licence number worked out from the driver's name, birth date
' and sex where the state builds its numbers that way.
Namespace FENRIZA.Court.CourtFunctions

    Public Class Numbers

        ''' <summary>"510", "5 10" or "5'10" as 5'10"; text without digits as it is.</summary>
        Public Shared Function FormatHeightString(ByVal pHeight As String) As String
            Dim lDigits As String = New String(If(pHeight, "").Where(Function(c) Char.IsDigit(c)).ToArray)
            If lDigits.Length = 0 Then Return If(pHeight, "").Trim
            If lDigits.Length = 1 Then Return lDigits & "'0"""
            Return String.Format("{0}'{1}""", lDigits.Substring(0, 1), CInt(lDigits.Substring(1)))
        End Function

    End Class

    Public Class Names

        Public Enum eGender
            M
            F
        End Enum

        Public Enum eState
            AL
            AK
            AZ
            AR
            CA
            CO
            CT
            DE
            DC
            FL
            GA
            HI
            ID
            IL
            [IN]
            IA
            KS
            KY
            LA
            [ME]
            MD
            MA
            MI
            MN
            MS
            [MO]
            MT
            NE
            NV
            NH
            NJ
            NM
            NY
            NC
            ND
            OH
            OK
            [OR]
            PA
            RI
            SC
            SD
            TN
            TX
            UT
            VT
            VA
            WA
            WV
            WI
            WY
        End Enum

        ''' <summary>
        ''' The licence number that Florida and Illinois derive from the driver: the Soundex of the
        ''' last name, the first and middle names' code, the birth year and the birth day (the
        ''' month times 40 plus the day, plus 500 for a woman). Florida's carry "FL" in front. Other
        ''' states give "".
        ''' </summary>
        Public Shared Function DriverLicenseFromName(ByVal pGender As eGender, ByVal pLastName As String, ByVal pFirstName As String, ByVal pMiddleName As String, ByVal pBirthDate As Date, ByVal pState As eState) As String
            If pState <> eState.FL AndAlso pState <> eState.IL Then Return ""
            Dim lFirst As Integer = FirstInitialCode(If(pFirstName, "").Trim) + MiddleInitialCode(If(pMiddleName, "").Trim)
            Dim lDay As Integer = (pBirthDate.Month - 1) * 40 + pBirthDate.Day + If(pGender = eGender.F, 500, 0)
            Dim lNumber As String = String.Format("{0}{1:000}{2:00}{3:000}0", Soundex(pLastName), lFirst, pBirthDate.Year Mod 100, lDay)
            Return If(pState = eState.FL, "FL" & lNumber, lNumber)
        End Function

        Private Shared Function FirstInitialCode(ByVal pName As String) As Integer
            If pName.Length = 0 Then Return 0
            Dim lIndex As Integer = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(Char.ToUpper(pName(0)))
            Return If(lIndex < 0, 0, {0, 60, 100, 160, 200, 240, 280, 340, 400, 440, 480, 520, 560, 640, 680, 720, 760, 800, 840, 880, 920, 960, 980, 980, 980, 980}(lIndex))
        End Function

        Private Shared Function MiddleInitialCode(ByVal pName As String) As Integer
            If pName.Length = 0 Then Return 0
            Dim lIndex As Integer = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(Char.ToUpper(pName(0)))
            Return If(lIndex < 0, 0, {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 14, 15, 15, 16, 17, 18, 18, 18, 19, 19, 19, 19}(lIndex))
        End Function

        ''' <summary>The letter and three digits of the American Soundex of a name.</summary>
        Private Shared Function Soundex(ByVal pName As String) As String
            Dim lLetters As String = New String(If(pName, "").ToUpper.Where(Function(c) c >= "A"c AndAlso c <= "Z"c).ToArray)
            If lLetters.Length = 0 Then Return "Z000"
            Const lCodes As String = "01230120022455012623010202"
            Dim lResult As New System.Text.StringBuilder(lLetters.Substring(0, 1))
            Dim lLast As Char = lCodes(AscW(lLetters(0)) - 65)
            For Each c As Char In lLetters.Substring(1)
                Dim lCode As Char = lCodes(AscW(c) - 65)
                If lCode <> "0"c AndAlso lCode <> lLast Then lResult.Append(lCode)
                If c <> "H"c AndAlso c <> "W"c Then lLast = lCode
                If lResult.Length = 4 Then Exit For
            Next
            Return lResult.ToString.PadRight(4, "0"c)
        End Function

    End Class

End Namespace
