Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Globalization
Imports FENRIZA.FENRIZALib
Imports System.ComponentModel


<Description("Masked Textbox With Error Text Validation"), _
 ToolboxBitmap(GetType(FENRIZATextBox), "FENRIZATextbox.bmp")>
Partial Public Class FENRIZATextBox
    Inherits TextBox


    ''' <summary>
    ''' Each char's index in this string becomes its flxMask value ('&amp;' = 0 up to '9' = 7), so
    ''' the order here must match the first eight members of flxMask.
    ''' </summary>
    Protected Const _CONSTsMaskChars As String = "&AaCc?#9"
    Protected Const _CONSTiKeyDecPoint As Integer = 190
    Protected Const _CONSTiAsci_iDecPoint As Integer = 46
    Protected Const _CONSTsPromptChar As String = " "
    Protected Const WM_PASTE As Integer = &H302


    ''' <summary>
    ''' Handlers attached through this type subscribe to these events, not to the base ones.
    ''' </summary>
    Public Shadows Event KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    Public Shadows Event KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Shadows Event Enter(ByVal sender As Object, ByVal e As EventArgs)
    Public Shadows Event Leave(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The separators are read from the current culture once, when the control is created.
    ''' </summary>
    Protected _sDecimalSeperator As String = NumberFormatInfo.CurrentInfo.CurrencyDecimalSeparator
    Protected _sGroupSeperator As String = NumberFormatInfo.CurrentInfo.CurrencyGroupSeparator
    Protected _sDateSeperator As String = DateTimeFormatInfo.CurrentInfo.DateSeparator
    ''' <summary>
    ''' VB runs field initializers in declaration order, so this line must stay below
    ''' _sDecimalSeperator. Asc takes only the separator's first char.
    ''' </summary>
    Protected _iDecimalSeperator As Integer = Asc(_sDecimalSeperator)
    ''' <summary>
    ''' While True, the Text getter returns an empty string. It is set only around writes to
    ''' MyBase.Text.
    ''' </summary>
    Protected _bNoReturn As Boolean = False
    Protected _NumberFormat As String = ""
    Protected _bMaskCharInclude As Boolean = True
    ''' <summary>
    ''' 0 means no decimal point.
    ''' </summary>
    Protected _iDecPoint As Integer = 0
    ' Position Decimal Point (NUMERIC MASK)
    Protected _iMaxLen As Integer = 0
    Protected _sSpecialChars As String = ""
    Protected _bBeepOnError As Boolean = True
    Protected _sMask As String = ""
    Protected _iFieldType As _FieldType = _FieldType.ALPHA
    ''' <summary>
    ''' _Text is the display model: char index i (0-based) is mask position i + 1. After Validating
    ''' or an unfocused Text assignment formats the display, the shown text can differ from _Text.
    ''' </summary>
    Protected _Text As String = ""
    ''' <summary>
    ''' The value RollBack restores; FitInMask sets it.
    ''' </summary>
    Protected _textCopy As String = ""
    ''' <summary>
    ''' True only after BuildMask ran on a non-empty mask. While it is False, Text and Enter build
    ''' the mask on first use.
    ''' </summary>
    Protected _bMaskUsed As Boolean = False
    Protected Enum Status
        NOVALIDPOS = 0
        UpperCase = 1
        LowerCase = 2
        NoCase = 3
    End Enum

    ''' <summary>
    ''' Both arrays are indexed by mask position, 1 to _iMaxLen. Element 0 is never written, so
    ''' _txtPosStatus(0) reads as NOVALIDPOS (value 0).
    ''' </summary>
    Protected _txtPosStatus() As Status
    Protected _MaskSigns() As flxMask
    ''' <summary>
    ''' The empty template: the prompt char at editable positions, and literals and separators
    ''' everywhere else.
    ''' </summary>
    Protected _sShadowEmptyText As String = ""
    Protected _NoTab As Boolean = False
    Protected _bModified As Boolean = False
    Protected _sOriginalValue As String = ""
    Protected _SelTxtAllowed As Boolean = False
    Protected _SelectTxt As SelectTxt
    Public Enum SelectTxt
        Never
        Always
        Once
    End Enum
    Protected ErrorProvider1 As New ErrorProvider
    Protected ToolTip1 As New ToolTip
    Protected WithEvents ContextMenu1 As New ContextMenu
    Protected WithEvents menuCopy As New MenuItem("Copy")
    Protected WithEvents menuPaste As New MenuItem("Paste")
    Protected WithEvents menuDelete As New MenuItem("Delete")

    Protected _PromptChar As Char = " "
    ' Prompt Input Char (Shadow Char)
    Protected _iPromptChar As Integer = Asc(_PromptChar)
    Protected _bInsertOn As Boolean = False
    ' default insert mode off (overwrite mode)
    Protected _bDelete As Boolean = False
    ' bool if delete key is pressed or not
    Protected _sFormatString As String = ""
    Protected _sErrorTxt As String = ""
    Protected _ErrorForeColor As Color = Color.Red
    Protected _FocusBackColor As Color = MyBase.BackColor
    Protected _FocusForeColor As Color = MyBase.ForeColor
    Protected _BackColor As Color = MyBase.BackColor
    Protected _ForeColor As Color = MyBase.ForeColor

    Public Enum _FieldType
        ALPHA
        NUMERIC
        DATE_
        ' Other names of NUMERIC that screens' amount boxes use.
        cNumbers = NUMERIC
        Currency = NUMERIC
        fenrizaCurrency = NUMERIC
        Amount = NUMERIC
    End Enum


    ''' <summary>
    ''' Values 0-7 follow the order of _CONSTsMaskChars. ValidChar decides what each value accepts.
    ''' </summary>
    Protected Enum flxMask
        Ampersand = 0       ' & : ANSI 32-126 and 128-255
        UpperA = 1          ' A : a-z and A-Z
        LowerA = 2          ' a : lowercase a-z (is accepted capitals)
        UpperC = 3          ' C : 0-9, a-z and A-Z
        LowerC = 4          ' c : lowercase 0-9, a-z (is accepted capitals)
        QuestionMark = 5    ' ? : a-z and A-Z (lowercase a-z is accepted capitals)
        NumberSign = 6      ' # : 0-9, a-z and A-Z (lowercase a-z is accepted capitals)
        NineSign = 7        ' 9 : 0-9
        NoPos = 8           ' none of the above
        DecPoint = 9        ' default "D"
        GroupSep = 10       ' default "G"
        DateSep = 11        ' default "/"
    End Enum


    '==========================================================================


    Public Sub New()
        MyBase.New()
        ' 50 matches the default mask of 50 '&' chars.
        MyBase.MaxLength = 50
        ' The own menu replaces the native one, so Copy, Paste and Delete go through the
        ' mask-aware routines.
        Me.ContextMenu = ContextMenu1
        ContextMenu1.MenuItems.Clear()
        ContextMenu1.MenuItems.Add(menuCopy)
        ContextMenu1.MenuItems.Add(menuPaste)
        ContextMenu1.MenuItems.Add(menuDelete)
    End Sub


    '==========================================================================


    ' Build The Internal Masking.

    Protected Sub BuildMask()
        'Mustn't be called DuringInit i.e=> DuringInit Property Be Wrong
        Dim iPos As Integer
        ' Example: a NUMERIC field with mask '999D99' makes positions 1-3 and 5-6 editable, with 4
        ' holding the decimal separator. That gives _iDecPoint = 4, _iMaxLen = 6 and, with a space
        ' prompt and '.' separator, the template '   .  '.
        Dim iLen As Integer
        Dim bEscBackSlash As Boolean
        Dim tmpChar As Char
        Dim CaseMode As Status = Status.NoCase
        Dim SignCase As Status = Status.NoCase
        Dim txtPosCount As Integer = 1
        ' Start At Pos1 Like The Mask Positions Of VB
        _sShadowEmptyText = Nothing
        _iDecPoint = 0
        ' no decpoint in mask
        _bMaskUsed = False
        iLen = _sMask.Length
        If iLen = 0 Then
            _Text = _sOriginalValue
            Exit Sub
        End If
        _Text = Nothing
        ' iLen mask chars yield at most iLen positions, because escapes and case chars take none.
        ReDim _txtPosStatus(iLen), _MaskSigns(iLen)
        Dim txtPromp As New System.Text.StringBuilder(iLen)
        'we want a 1 based string
        For iPos = 1 To iLen
            tmpChar = _sMask.Chars(iPos - 1)
            ' A backslash makes the next mask char a literal; the literal branch below clears the
            ' flag again.
            If tmpChar = "\" And bEscBackSlash = False Then   ' masking backslash
                bEscBackSlash = True
            ElseIf _CONSTsMaskChars.IndexOf(tmpChar) > -1 And bEscBackSlash = False Then ' mask found
                _MaskSigns(txtPosCount) = _CONSTsMaskChars.IndexOf(tmpChar)
                txtPromp.Append(_PromptChar)
                ' '}' and '{' set the case for one position only, and for that position they
                ' override a running '>' or '<'.
                If CaseMode <> Status.NoCase Then
                    _txtPosStatus(txtPosCount) = CaseMode
                    CaseMode = Status.NoCase
                Else
                    _txtPosStatus(txtPosCount) = SignCase
                End If
                txtPosCount += 1
            ElseIf tmpChar = "|" And bEscBackSlash = False Then ' masking '|'
                SignCase = Status.NoCase
            ElseIf tmpChar = ">" And bEscBackSlash = False Then ' masking '>'
                SignCase = Status.UpperCase
            ElseIf tmpChar = "}" And bEscBackSlash = False Then ' masking '}'
                CaseMode = Status.UpperCase
            ElseIf tmpChar = "{" And bEscBackSlash = False Then ' masking '{'
                CaseMode = Status.LowerCase
            ElseIf tmpChar = "<" And bEscBackSlash = False Then ' masking '<'
                SignCase = Status.LowerCase
            ElseIf Char.ToUpper(tmpChar) = "D" And bEscBackSlash = False Then ' masking 'D'
                _MaskSigns(txtPosCount) = flxMask.DecPoint
                txtPromp.Append(_sDecimalSeperator)
                _txtPosStatus(txtPosCount) = Status.NOVALIDPOS
                ' With several D chars the last one wins. Non-NUMERIC fields keep _iDecPoint at 0.
                If _iFieldType = _FieldType.NUMERIC Then
                    _iDecPoint = txtPosCount
                End If
                txtPosCount += 1
            ElseIf Char.ToUpper(tmpChar) = "G" And bEscBackSlash = False Then ' masking 'G'
                _MaskSigns(txtPosCount) = flxMask.GroupSep
                txtPromp.Append(_sGroupSeperator)
                _txtPosStatus(txtPosCount) = Status.NOVALIDPOS
                txtPosCount += 1
            ElseIf Char.ToUpper(tmpChar) = "S" And bEscBackSlash = False Then ' masking 'S'
                _MaskSigns(txtPosCount) = flxMask.DateSep
                txtPromp.Append(_sDateSeperator)
                _txtPosStatus(txtPosCount) = Status.NOVALIDPOS
                txtPosCount += 1
            Else    ' no masking char
                _MaskSigns(txtPosCount) = flxMask.NoPos
                txtPromp.Append(tmpChar)
                bEscBackSlash = False
                ' Any literal also ends a running '>' or '<' case.
                SignCase = Status.NoCase
                _txtPosStatus(txtPosCount) = Status.NOVALIDPOS
                txtPosCount += 1
            End If
        Next
        _bMaskUsed = True
        _iMaxLen = txtPromp.Length
        _Text = txtPromp.ToString
        _sShadowEmptyText = _Text
        'Disp value of textbox, needed for empty(promptchar) string
        If Me.DesignMode = True Then
            Disp(_sMask)
        Else
            Disp(_Text)
        End If
        ' Caps the base TextBox at the mask length, replacing any MaxLength set earlier.
        MyBase.MaxLength = _iMaxLen

    End Sub '  sub BuildMask



    '==========================================================================


    ' Delete NulValue Left And Right
    ' e.g: 000.123,45 => 0.123,45
    '      23.450,00 => 23.450

    Protected Sub DelNul(Optional ByVal HasFocus As Boolean = False, Optional ByVal NewText As String = "")
        ' === Local ===
        Dim bNegSign As Boolean
        ' Rebuilds a NUMERIC value in the mask without padding zeros. Without NewText it reads
        ' _Text and blanks group separators and other literals, but keeps the decimal point.
        ' HasFocus True leaves a value with no digits empty. False puts a '0' before a leading
        ' separator and after a trailing one. Example with mask '999D99', no focus: '005.50'
        ' becomes '5.5', shown as '  5.5 '; '   .50' becomes '0.5'. SelectionStart is moved as a
        ' side effect.
        Dim tmpChars() As Char
        Dim tmpChar As Char
        Dim X As Integer
        Dim X1 As Integer
        Dim bFoundRealValue As Boolean
        If _iFieldType <> _FieldType.NUMERIC Then Exit Sub
        Dim iCurPos As Integer = Me.SelectionStart

        If NewText <> Nothing Then
            tmpChars = NewText.ToCharArray
        Else
            If _Text Is Nothing Then _Text = _sOriginalValue
            tmpChars = _Text.ToCharArray

            For X = 1 To _iMaxLen
                If _txtPosStatus(X) = Status.NOVALIDPOS AndAlso X <> _iDecPoint Then
                    tmpChars(X - 1) = _PromptChar
                End If
            Next
        End If
        X1 = tmpChars.Length - 1
        For X = 0 To X1
            tmpChar = tmpChars(X)
            If tmpChar <> _PromptChar Then
                If tmpChar = "0" Then
                    If bNegSign = True Then
                        ' before the negsign you have a null value, you clear this before the negsign
                        If X < X1 AndAlso (tmpChars(X + 1) <> _sDecimalSeperator OrElse HasFocus) Then
                            tmpChars(X) = _PromptChar
                        End If
                        bNegSign = False
                    Else
                        '1 NULL Value
                        tmpChars(X) = _PromptChar
                    End If
                ElseIf tmpChar = "-" Then       ' negsign
                    bNegSign = True
                Else
                    'NO NULL VALUE
                    Exit For
                End If
            End If
        Next

        ' Trailing zeros are cut only when a decimal point exists. The walk stops at the first
        ' non-zero char, which may be the separator itself.
        If _iDecPoint > 0 AndAlso _Text.IndexOf(_sDecimalSeperator) > -1 Then
            ' Search not only From The First Position
            ' But From All Positions
            ' (A Decimal Value Can Consist Of Null Values)
            For X = X1 To 0 Step -1
                tmpChar = tmpChars(X)
                If tmpChar <> _PromptChar Then
                    ' check the last decimals, clear the null values
                    If tmpChar <> "0" Then
                        Exit For
                    Else
                        ' 1 NULL Value
                        tmpChars(X) = _PromptChar
                    End If
                End If
            Next
        End If
        tmpChars = Replace(New String(tmpChars), _PromptChar, "").ToCharArray
        If HasFocus Then
            For X = 0 To tmpChars.Length - 1
                If IsNumeric(tmpChars(X)) Then
                    bFoundRealValue = True
                    Exit For
                End If
            Next
            ' reset to nothing, otherwise 0 will be set in the empty textbox
            If bFoundRealValue = False Then tmpChars = Nothing
        ElseIf _iDecPoint > 0 Then
            ' '.5' becomes '0.5', '-.5' becomes '-0.5', and an empty value becomes '0'.
            If tmpChars.Length = 0 OrElse tmpChars(0) = _sDecimalSeperator Then
                tmpChars = ("0" & New String(tmpChars)).ToCharArray
            ElseIf tmpChars(0) = "-" AndAlso tmpChars(1) = _sDecimalSeperator Then
                tmpChars = ("-0" & New String(tmpChars).Substring(1)).ToCharArray
            End If
            ' comma is the last char
            If Array.IndexOf(tmpChars, CChar(_sDecimalSeperator)) + 1 = tmpChars.Length Then
                tmpChars = (New String(tmpChars) & "0").ToCharArray
            End If

        End If
        ' The display restarts from the empty template, so the inserts below see only prompt
        ' chars.
        _Text = _sShadowEmptyText
        ' Set empty ShadowString in Display
        Dim tmpText As String
        ' For the default all-'&' mask, the whole string, separator included, is written in a
        ' single left-to-right pass.
        If MyClass.Mask = "&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&" Then
            ' no token needed
            tmpText = New String(tmpChars)
        Else
            tmpText = Token(New String(tmpChars), 0, _sDecimalSeperator)
        End If
        ' The integer part is entered through InsertCharToLeft from just before the separator,
        ' which keeps it right-aligned. The fraction is entered through InsertChar from just after
        ' the separator, left-aligned.
        If _iDecPoint > 0 Then
            ' delete the positions left of the decimal seperator
            Me.SelectionStart = _iDecPoint - 1
            ' When we Insert numeric values Always Save LeftToRight (xxx.xx)
            For X = 0 To tmpText.Length - 1
                InsertCharToLeft(Asc(tmpText.Chars(X)))
            Next
            tmpText = Token(New String(tmpChars), 1, _sDecimalSeperator)
            ' delete the positions right of the decimal point
            Me.SelectionStart = _iDecPoint
            ' When we Insert numeric values Always Save LeftToRight (xxx.xx)
            For X = 0 To tmpText.Length - 1
                InsertChar(Asc(tmpText.Chars(X)))
            Next
        Else
            Me.SelectionStart = 0
            For X = 0 To tmpText.Length - 1
                ' xxx,xx = if we delete a char , we have to fill in from right to left an empty space
                ' e.g => xxx , 01 (delete "0")  =>   0  , 01
                ' Fill from right to left : xxx,21 (if we delete "0")
                ' e.g +> 0x1,2(if first position is a null value, we fill in 0, means that
                ' we want to write a numeric matching value
                InsertChar(Asc(tmpText.Chars(X)))
            Next
        End If
    End Sub
    ' proc DelNul



    '==========================================================================


    Protected Sub FitInMask(ByVal sNewText As String)

        ' set security level and shadow modified(state, changed/unchanged)
        _sOriginalValue = sNewText
        ' Places a new value into the empty template and keeps the result as the RollBack copy.
        ' NUMERIC values go through DelNul. Other values fill editable positions left to right,
        ' and chars that fit nowhere or come after the last position are dropped.
        _bModified = False
        ' An empty value leaves the prompt template and clears _textCopy.
        If sNewText = Nothing Then
            ' Set PromptText Like the mask
            _Text = New String(_sShadowEmptyText.ToCharArray)
            _textCopy = Nothing
            Exit Sub
        End If
        If _iFieldType = _FieldType.NUMERIC Then
            DelNul(, sNewText)
            _textCopy = _Text
            Exit Sub
        End If

        Dim sTmp As String
        Dim tmpChar As Char
        Dim iMaskPos As Integer
        Dim iPos As Integer

        For iPos = 0 To sNewText.Length - 1
            sTmp = sNewText.Chars(iPos)
            ' iMaskPos carries over between input chars, so each char resumes after the last
            ' position used. Example with '/' as date separator and mask '99S99': '12/05' fills
            ' positions 1-2, consumes the '/' at the literal, then fills 4-5. '1205' gives the
            ' same result.
            For iMaskPos = iMaskPos + 1 To _iMaxLen
                ' Check the mask from left to right
                ' Put the newText(userinput) from left to right in the display
                ' if we find a no valid position, first we check if the char
                ' from the new text is about to skip
                ' e.g 'mask (99.20):
                ' display (__.20) indput:9 then a default entry point
                ' '.' or ',' are not allowed ,but due that this char is about to skip
                ' we blind the mask numbers after the allowed entry point
                If _txtPosStatus(iMaskPos) <> Status.NOVALIDPOS Then
                    tmpChar = ValidChar(Asc(sTmp), iMaskPos)
                    If tmpChar <> Nothing Then
                        ' put newText(userinput) from left to right in the display
                        _Text = _Text.Remove(iMaskPos - 1, 1).Insert(iMaskPos - 1, tmpChar)
                    Else
                        ' Stepping back makes the next input char retry this same position, so a
                        ' rejected char leaves no gap.
                        iMaskPos -= 1
                    End If
                    Exit For
                Else
                    ' no valid position, check if the char from the inputtext is about to skip
                    If _sShadowEmptyText.Chars(iMaskPos - 1) = sTmp Then
                        ' char is about to skip
                        Exit For
                    End If

                End If
            Next
        Next
        _textCopy = _Text
    End Sub
    'Proc FitInMask


    '==========================================================================


    'Checks keyAscii is valid charactor

    Protected Function ValidChar(ByVal KeyAscii As Integer, _
                                      ByVal iCursorPos As Integer) As Char
        ' Returns the char to store at iCursorPos, after case conversion, or Nothing to reject it.
        ' Literal positions reject every key. The prompt char and SpecialChars are checked before
        ' the mask sign.
        If KeyAscii = _iPromptChar Then
            ' if user want to work with his custom prompt char (replace the mask prompt char)
            If _txtPosStatus(iCursorPos) = Status.NOVALIDPOS Then
                ValidChar = Nothing
            Else
                ValidChar = _PromptChar
            End If
            Exit Function
        End If

        ' SpecialChars("a") allow the current mask to be ignored for this specified char
        ' SpecialChars("aA021") allow the current mask to be ignored for this specified chars

        If _sSpecialChars <> Nothing Then
            ' SpecialChars skip the mask sign and keep their case; '>' and '<' do not apply to
            ' them.
            If _sSpecialChars.IndexOf(Chr(KeyAscii)) > -1 Then
                If _txtPosStatus(iCursorPos) = Status.NOVALIDPOS Then
                    ValidChar = Nothing
                Else
                    ValidChar = Chr(KeyAscii)
                End If
                Exit Function
            End If
        End If

        Select Case _MaskSigns(iCursorPos)
            ' '#' takes digits only in this check.
            Case flxMask.NumberSign
                If KeyAscii > 47 AndAlso KeyAscii < 58 Then   ' 0 - 9
                    ValidChar = Chr(KeyAscii)
                End If
            Case flxMask.NineSign   '(Numeric only, only for float range)
                If KeyAscii > 47 AndAlso KeyAscii < 58 Then   ' 0 - 9
                    ValidChar = Chr(KeyAscii)
                ElseIf KeyAscii = 45 Then                     ' check for negative values
                    ' In a NUMERIC field a '-' is accepted only as a leading sign: never after the
                    ' decimal point, and never once any editable position up to and including
                    ' iCursorPos holds a char. While _bDelete is set this check is skipped, so an
                    ' existing sign can move during a delete.
                    If _iFieldType = _FieldType.NUMERIC AndAlso Not _bDelete Then
                        ' dbtxtbox(.99) and there is no intergervalue found
                        If _iDecPoint > 0 AndAlso _iDecPoint < iCursorPos Then
                            ValidChar = Nothing
                            Exit Function
                        Else

                            Dim X As Integer

                            For X = 1 To iCursorPos
                                If _Text.Chars(X - 1) <> _PromptChar AndAlso _txtPosStatus(X) <> Status.NOVALIDPOS Then
                                    ValidChar = Nothing
                                    Exit Function
                                End If
                            Next
                        End If
                    End If
                    ValidChar = Chr(KeyAscii)
                End If
            Case flxMask.QuestionMark
                Select Case KeyAscii
                    Case 65 To 90, 97 To 122                    ' a - Z
                        ValidChar = xCase(Chr(KeyAscii), _txtPosStatus(iCursorPos))
                End Select
            ' 'A' and 'C' accept the same set: letters and digits.
            Case flxMask.UpperA, flxMask.UpperC
                Select Case KeyAscii
                    Case 65 To 90, 97 To 122, 48 To 57          ' Az 0-9
                        ValidChar = xCase(Chr(KeyAscii), _txtPosStatus(iCursorPos))
                End Select
            Case flxMask.Ampersand
                Select Case KeyAscii
                    ' In a NUMERIC field '&' narrows to digits, '.' and '-'. The '.' is the fixed
                    ' code 46 and does not follow the culture separator.
                    Case 32 To 126, 128 To 255                 ' ASCII-CHARS
                        If _iFieldType <> _FieldType.NUMERIC OrElse _
                            IsNumeric(Chr(KeyAscii)) OrElse _
                            KeyAscii = _CONSTiAsci_iDecPoint OrElse _
                            KeyAscii = 45 Then
                            ValidChar = xCase(Chr(KeyAscii), _txtPosStatus(iCursorPos))
                        End If
                End Select
            Case flxMask.LowerC, flxMask.LowerA
                Select Case KeyAscii
                    ' The lowercase signs also accept a space.
                    Case 65 To 90, 32, 97 To 122, 48 To 57      ' az 0-9
                        ValidChar = xCase(Chr(KeyAscii), _txtPosStatus(iCursorPos))
                End Select
        End Select

        Exit Function

    End Function
    'Proc ValidChar



    '==========================================================================


    Private Function xCase(ByVal tmpChar As Char, ByVal xAction As Status) As Char
        ' Change to needed Case
        Select Case xAction
            ' Any other status falls through and returns Nothing, which callers read as a
            ' rejection.
            Case Status.NoCase
                xCase = tmpChar
            Case Status.UpperCase
                xCase = Char.ToUpper(tmpChar)
            Case Status.LowerCase
                xCase = Char.ToLower(tmpChar)
        End Select
        Exit Function
    End Function
    ' Proc xCase

    '
    '==========================================================================
    '

    ' Usage : ShiftKey + BackSpace;
    ' Shift to the next position left and clear the char
    ' || Set Prompt Char For Last Pos To Char-Left-To-Cursor-Pos


    Protected Function ShiftBackSpace() As Boolean

        'Mustn't be called DuringInit i.e=> DuringInit Property Be Wrong
        Dim iPos As Integer

        For iPos = Me.SelectionStart To 1 Step -1
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                'beginning from the cursor position right to left:
                ' find 1st promptchar >> set it in last pospromptchar
                ' mypos is a *promptchar*: set cursor to next left position and prompt there a prompt
                _Text = _Text.Remove(iPos - 1, 1).Insert(iPos - 1, _PromptChar)
                Disp(_Text)
                Me.SelectionStart = iPos - 1
                ShiftBackSpace = True
                Exit For
            End If
        Next
    End Function
    ' Proc ShiftBackSpace



    '==========================================================================


    ' Usage : no shift, no delete;
    ' Insert to the next position right;
    ' Set KeyAscii to new position;

    Protected Function OverWriteChar(ByVal KeyAscii As Integer) As Boolean
        Dim sTmp1 As Char
        Dim iOldPos As Integer = Me.SelectionStart
        Dim iPos As Integer, iNewPos As Integer

        iNewPos = GetValidPosRight(iOldPos)
        For iPos = iNewPos To _iMaxLen
            sTmp1 = ValidChar(KeyAscii, iPos)
            If sTmp1 <> Nothing Then
                _Text = _Text.Remove(iPos - 1, 1).Insert(iPos - 1, sTmp1)
                Disp(_Text)
                Me.SelectionStart = iPos
                OverWriteChar = True
                Exit For
            End If
        Next

    End Function
    ' Proc OverWriteChar




    '==========================================================================


    Protected Function InsertCharToLeft(ByVal KeyAscii As Integer) As Boolean
        ' Used for the integer part of a NUMERIC mask. The new digit lands in the editable slot
        ' just left of the first filled position (or of the decimal point), and the digits from
        ' there leftwards shift one slot left. Example with mask '999D99', display '  5.  ' and
        ' the cursor before the separator: typing 7 gives ' 57.  '.
        Dim oldChar, newChar, sTmp1 As Char
        Dim tmpText() As Char
        Dim iOldPos, iSelStart, iPos As Integer
        Dim r As Boolean


        iOldPos = Me.SelectionStart
        iSelStart = iOldPos
        For iPos = iOldPos + 1 To _iMaxLen
            ' get the 1st mask that can have values or is the decpoint
            If iPos = _iDecPoint OrElse _txtPosStatus(iPos) <> Status.NOVALIDPOS AndAlso _
               _Text.Chars(iPos - 1) <> _PromptChar Then
                Exit For
            Else
                iOldPos += 1
            End If
        Next
        ' start from the begin of the string to the found point and find the first maskplace
        'that can have values, return this mostleft position as newStart position

        For iPos = iOldPos To 1 Step -1
            ' get the 1st mask that canhave values
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then Exit For
            iOldPos -= 1
        Next
        ' A target at position 1 (or none) leaves nothing to shift into, so InsertChar takes over.
        ' With the decimal point at 1 or 2 and an empty first slot, the cursor is first moved to
        ' 0.
        If iOldPos < 2 Then
            If _iFieldType = _FieldType.NUMERIC AndAlso _iDecPoint < 3 AndAlso _Text.Chars(0) = _PromptChar Then
                Me.SelectionStart = 0
            End If
            r = InsertChar(KeyAscii)
        Else
            newChar = ValidChar(KeyAscii, iOldPos)
            If newChar <> Nothing Then
                tmpText = _Text.ToCharArray
                '
                '(1)Select pos left|right of the cursor
                'Set nospecified char ( prompt char )
                '(2)Save char > set to new right pos
                '(3)Save Saved > set to new right pos
                '
                ' shift currentposition to next left position, save the char and write it into the next left position
                For iPos = iOldPos To 2 Step -1
                    If _txtPosStatus(iPos) <> Status.NOVALIDPOS AndAlso oldChar = Nothing Then
                        oldChar = _Text.Chars(iPos - 1)
                    End If
                    If _txtPosStatus(iPos - 1) <> Status.NOVALIDPOS AndAlso oldChar <> Nothing Then
                        sTmp1 = ValidChar(Asc(oldChar), iPos - 1)
                        If sTmp1 = Nothing OrElse oldChar = _PromptChar Then
                            Exit For
                        ElseIf iPos = 2 AndAlso _Text.Chars(0) <> _PromptChar Then
                            If iOldPos + 1 <> _iDecPoint Then
                                r = InsertChar(KeyAscii)
                            Else
                                r = False
                            End If
                            Return r
                        Else
                            tmpText(iPos - 2) = oldChar
                            oldChar = Nothing
                        End If
                    ElseIf oldChar = _PromptChar AndAlso sTmp1 <> Nothing Then
                        tmpText(iPos - 1) = sTmp1 ' replace prompt char with currenc char
                        Exit For
                    ElseIf iPos = 2 Then
                        ' value don't fit in mask
                        r = False
                        Return r
                    End If
                Next
                ' The shift is done before this write, so it cannot overwrite the new char.
                tmpText(iOldPos - 1) = newChar
                _Text = tmpText
                ' If gaps remain between the old cursor and the target while digits sit left of
                ' the cursor, DelNul closes them.
                If FieldType = _FieldType.NUMERIC AndAlso _
                    iSelStart < iOldPos AndAlso _Text.IndexOf(_PromptChar, iSelStart, iOldPos - iSelStart) > -1 Then
                    ' if there are null values we try to fill them in.
                    For iPos = 1 To iSelStart
                        If _txtPosStatus(iPos) <> Status.NOVALIDPOS AndAlso _Text.Chars(iPos - 1) <> _PromptChar Then
                            DelNul(True, "")
                        End If
                    Next
                End If
                Disp(_Text)
                Me.SelectionStart = iOldPos
            Else
                ' char is not allowed
                r = InsertChar(KeyAscii)
                Return r
            End If
            r = True
        End If
        Return r

    End Function
    ' Function InsertCharToLeft

    '==========================================================================

    Protected Sub Disp(ByVal s As String)
        ' Writes only the base text and leaves _Text as it is. While the flag is set, the Text
        ' getter returns an empty string to anything that reads Text during the write, such as
        ' TextChanged handlers.
        _bNoReturn = True
        MyBase.Text = s
        _bNoReturn = False
    End Sub


    '==========================================================================


    ' Usage : no shift, no delete, no overwrite;
    ' Insert from the current cursor position (Shift text right);
    ' Move cursor to next valid position right;
    ' Set KeyAscii to new position;

    Protected Function InsertChar(ByVal KeyAscii As Integer) As Boolean
        'Mustn't be called DuringInit i.e=> DuringInit Property Be Wrong
        Dim oldChar, sTmp1 As Char
        ' Inserts at the next editable position right of the cursor and shifts the following chars
        ' one editable slot right, until a prompt char absorbs them. Returns False in four cases:
        ' the cursor is past the last editable position; a char would be pushed off the end; the
        ' shift would cross the decimal point; or a shifted char does not fit its new slot. The
        ' cursor ends just before the next editable position, so literals are jumped. In '99S99',
        ' a digit typed into position 2 leaves the cursor after the separator.
        Dim tmpText() As Char
        Dim iOldPos, iNewPos As Integer
        Dim iPos, iPos2 As Integer

        iOldPos = GetValidPosRight(Me.SelectionStart)
        ' get the new valid right position
        If iOldPos <> Me.SelectionStart Then
            ' The last editable position is already filled, so there is no slot to shift into.
            If iOldPos = _iMaxLen AndAlso _Text.Chars(_iMaxLen - 1) <> _PromptChar Then
                ' we type in the last pos, a char who is not a indicator char (promptstate), we don't insert the new char
                InsertChar = False
            Else
                sTmp1 = ValidChar(KeyAscii, iOldPos)
                If sTmp1 <> Nothing Then
                    tmpText = _Text.ToCharArray
                    tmpText(iOldPos - 1) = sTmp1
                    For iPos = iOldPos To _iMaxLen
                        ' oldChar comes from _Text, the state before this insert, while writes go
                        ' to tmpText. Each shifted char therefore keeps its old value.
                        oldChar = _Text.Chars(iPos - 1)
                        If oldChar = _PromptChar Then Exit For
                        For iPos2 = iPos + 1 To _iMaxLen
                            sTmp1 = _Text.Chars(iPos2 - 1)
                            If _iFieldType = _FieldType.NUMERIC AndAlso _iDecPoint > 0 Then
                                ' insert procedure stopped at the decimalpoint
                                If iPos2 = _iDecPoint Then
                                    InsertChar = False
                                    Exit Function
                                End If
                            End If
                            ' replace prompt char into previous position
                            ' if the last poschar is'nt setted in display
                            ' if value don't fitin mask
                            If iPos2 = _iMaxLen Then
                                ' A real char in the last position would be pushed out, so the
                                ' insert is rejected. A NUMERIC field may drop a '0' or prompt
                                ' there; other fields only a prompt.
                                If _iFieldType = _FieldType.NUMERIC AndAlso ("0" & _PromptChar).IndexOf(sTmp1) = -1 OrElse _
                                   _iFieldType <> _FieldType.NUMERIC AndAlso sTmp1 <> _PromptChar Then
                                    ' check if the char will be clear at the last position is a null value
                                    ' or a empty string, if number format is true, else if is not a string
                                    InsertChar = False
                                    Exit Function
                                End If
                            End If
                            If _txtPosStatus(iPos2) = Status.NOVALIDPOS Then
                                ' pos not editable
                                iPos += 1
                            Else
                                sTmp1 = ValidChar(Asc(oldChar), iPos2)
                                If sTmp1 <> Nothing Then
                                    tmpText(iPos2 - 1) = sTmp1
                                    Exit For
                                Else
                                    InsertChar = False
                                    Exit Function
                                End If
                            End If
                        Next
                    Next

                    _Text = tmpText
                    If _iFieldType = _FieldType.NUMERIC AndAlso _
                           _iDecPoint > 0 AndAlso iOldPos > _iDecPoint Then
                        ' insert the char roundbout the decimalpoint:
                        ' .23x by insert char xxx> checks if after the "stopped" posinsert a null value > replace it
                        ' otherwise insert at the end a nullvalue in the value
                        ' e.g xxx2 >xxx20 by rightinsert
                        ' e.g x2x3 >x2x30 by beginning's valid pos before (that are before the decpoint)
                        For iPos = _iDecPoint + 1 To iOldPos
                            If _txtPosStatus(iPos) <> Status.NOVALIDPOS AndAlso _Text.Chars(iPos - 1) = _PromptChar Then
                                'replace a null value between the insertpos and the decpoint
                                DelNul(True)
                                For iPos2 = _iDecPoint + 1 To _iMaxLen
                                    If _txtPosStatus(iPos2) <> Status.NOVALIDPOS Then
                                        If _Text.Chars(iPos2 - 1) = _PromptChar Then
                                            'first promptpos posBeginFromDecPoint to right 
                                            ' to set the new actual position
                                            iOldPos = iPos2 - 1
                                            Exit For
                                        End If
                                    End If
                                Next
                                Exit For
                            End If
                        Next
                    End If

                    Disp(_Text)
                    iNewPos = GetValidPosRight(iOldPos)
                    If iOldPos = iNewPos Then
                        Me.SelectionStart = iOldPos
                    Else
                        Me.SelectionStart = iNewPos - 1
                    End If
                Else
                    ' char is not allowed
                    Exit Function
                End If
                InsertChar = True
            End If
        End If

    End Function
    ' Proc InsertChar


    '==========================================================================

    ' Two Functions : Auto Jump To The (Integer) DecPoint
    '(First With KeyPress ","|"." Event , Second With DecPoint Mask Position)


    Protected Sub ToDecPoint()
        ' Runs on the decimal key in a NUMERIC mask with a decimal point. If an empty integer slot
        ' lies between the cursor and the point, DelNul first right-aligns the integer part. The
        ' cursor then toggles: from just before the separator to just after it, and from just
        ' after to just before. From further left it goes just before the separator; from further
        ' right, just after.
        Dim iOldPos, iPos, iPos2 As Integer

        iOldPos = Me.SelectionStart
        If iOldPos < _iDecPoint Then
            For iPos = iOldPos To _iDecPoint
                ' get the 1st editable pos which contains a prompt char in the mask
                If _txtPosStatus(iPos) <> Status.NOVALIDPOS AndAlso _Text.Chars(iPos - 1) = _PromptChar Then
                    'clear promptchar by numeric
                    DelNul(True)
                    ' search the prompt positions up to the decpoint to set the new pos
                    For iPos2 = iOldPos + 1 To _iDecPoint
                        If _txtPosStatus(iPos2) <> Status.NOVALIDPOS Then
                            If _Text.Chars(iPos2 - 1) = _PromptChar Then
                                'first promptpos left of decpoint
                                iOldPos = iPos2 - 1
                                Exit For
                            End If
                        End If
                    Next
                    Exit For
                End If
            Next
        End If


        ' replace cursor from the current position

        If iOldPos < _iDecPoint - 1 Then
            Me.SelectionStart = _iDecPoint - 1
        ElseIf iOldPos > _iDecPoint Then
            Me.SelectionStart = _iDecPoint
        ElseIf iOldPos = _iDecPoint Then
            Me.SelectionStart = _iDecPoint - 1
        Else
            ' iOldPost = _iDecPoint -1
            Me.SelectionStart = _iDecPoint
        End If


    End Sub
    '  Proc ToDecPoint

    '
    '==========================================================================
    '

    ' Usage : shift + Left;
    ' usage : shift + delete
    ' delete whole string
    ' set prompt chars
    ' replace cursor
    ' from the current position
    ' when just a leftpos from the default is reached and a mousclick is successfully, the value move right
    ' by this mask-pos ";
    ' shift + backspace
    ' set promptchars from current posMT. Leftpos
    ' cursor stays at the left position

    Protected Function DelLeftFromCursor() As Boolean
        'Mustn't be called DuringInit i.e=> DuringInit Property Be Wrong
        Dim iPos, iDefPos, iPos2, iOldPos As Integer
        ' Removes the char left of the cursor. The chars between the first editable position and
        ' the cursor shift one slot right, and the first editable position is emptied; the cursor
        ' stays. Example with mask '999D99': '123.  ' with the cursor before the separator gives '
        ' 12.  '. Returns False when the cursor is before the first editable position or a char
        ' does not fit its new slot.
        Dim sTmp1 As Char
        Dim tmpText() As Char

        For iDefPos = 1 To _iMaxLen
            If _txtPosStatus(iDefPos) <> Status.NOVALIDPOS Then
                Exit For
            End If
        Next

        iOldPos = Me.SelectionStart
        If iOldPos < iDefPos Then
            DelLeftFromCursor = False
        Else
            tmpText = _Text.ToCharArray

            ' Walking right to left reads each source char before it is overwritten.
            For iPos = iOldPos To iDefPos Step -1
                If (_txtPosStatus(iPos) <> Status.NOVALIDPOS) Then
                    For iPos2 = iPos To 2 Step -1
                        ' get the actual 1st valid position that is not prompted
                        If _txtPosStatus(iPos2 - 1) <> Status.NOVALIDPOS Then
                            sTmp1 = ValidChar(Asc(tmpText(iPos2 - 2)), iPos)
                            ' prepare the new char to fit in and don't cast a error
                            ' e.g .30 +>  ,301 numeric mask
                            ' no error occur so the newChar can fit in
                            ' e.g A01 +> NotValid  char mask
                            ' have to give a error beep
                            If sTmp1 <> Nothing Then
                                tmpText(iPos - 1) = sTmp1
                                Exit For
                            Else
                                Return False
                            End If
                        End If
                    Next
                End If
            Next

            '( from the beginning of value to the stopped position set a promptchar
            tmpText(iDefPos - 1) = _PromptChar

            _Text = tmpText
            Disp(_Text)
            ' replace cursor at the old position
            Me.SelectionStart = iOldPos
            DelLeftFromCursor = True
        End If

    End Function

    '==========================================================================


    ' Usage : no shift,delete
    ' Delete only the actual char
    ' all other positions are shifted to the left
    ' cursor stays atthe current position
    Protected Function Delete() As Boolean
        ' Deletes the char right of the cursor, shifts later editable chars one slot left and
        ' empties the last editable position; the cursor stays. Example with mask '99S99': '12/34'
        ' with the cursor at 0 gives '23/4 '. Returns False when a char does not fit the slot it
        ' moves into.
        Dim iPos, iPos2 As Integer
        Dim iMax, iNewPos As Integer
        Dim newChar As Char
        ' DefaultPos = Right MaskPos

        For iMax = _iMaxLen To 1 Step -1
            If _txtPosStatus(iMax) <> Status.NOVALIDPOS Then Exit For
        Next

        ' search the next newpos (right from the actually pos) where his char
        ' is setted be the mask
        iNewPos = Me.SelectionStart + 1
        ' Exit Function leaves the default False, which the caller turns into a beep.
        If iNewPos > iMax Then Exit Function

        Dim tmpText() As Char
        ' set in this a datacopy
        tmpText = _Text.ToCharArray
        'getting a pos
        For iPos = iNewPos To iMax - 1
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                'get the next pos
                For iPos2 = iPos To iMax - 1
                    If _txtPosStatus(iPos2 + 1) <> Status.NOVALIDPOS Then
                        newChar = ValidChar(Asc(tmpText(iPos2)), iPos)
                        If newChar <> Nothing Then
                            'first promptpos before iposNewpos
                            tmpText(iPos - 1) = newChar
                            Exit For
                        Else
                            'control a char can be inserted in the mask without geterror
                            'if no error occur a char can be inserted in mask
                            'if a error occurrence return a empty char
                            Return False
                        End If
                    End If
                Next
            End If
        Next
        'last cont,nocont pos
        tmpText(iMax - 1) = _PromptChar
        _Text = tmpText
        Disp(_Text)
        Me.SelectionStart = iNewPos - 1
        Return True

    End Function
    ' Proc Delete




    '==========================================================================


    ' Usage : Back Space (No Shift, No Delete);
    ' LeftCopy from CurrentPos+1 ( Positions 1-n );
    ' Set CursorPos to 1st Prompt Pos;
    ' Set CurrentPos to promptchar;
    ' move cursor 1 position to left;

    Protected Function BackSpace() As Boolean

        ' Removes the char left of the cursor and shifts later chars one editable slot left. In a
        ' NUMERIC field left of the decimal point, the shift ends at the last integer slot, so
        ' fraction digits never cross the separator. Example with mask '99S99': '12/34' with the
        ' cursor at 2 gives '13/4 ' with the cursor at 1. Returns False when nothing editable lies
        ' to the left or a char does not fit.
        Dim iPos, iPos2 As Integer
        Dim iPos_Old As Integer = Me.SelectionStart
        Dim iNewPos As Integer


        ' purpose: search the next control char -> Go
        For iPos = iPos_Old To 1 Step -1
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then               ' Search Control
                iPos_Old = iPos
                Exit For                        ' End search (not contente/prompted)
            End If
        Next
        ' check to edit non-control char
        If iPos <> iPos_Old Then             ' char isn't rechable
            Exit Function
        End If

        ' purpose: search control-char -> Stop
        ' cursor won't reach his current pos (on the left side)
        ' because the DefaultPos = Left MaskPos;
        If FieldType = _FieldType.NUMERIC AndAlso _
          iPos_Old < _iDecPoint Then
            ' search from right to left postions
            ' if char is contente>stop
            For iNewPos = _iDecPoint To 1 Step -1
                If _txtPosStatus(iNewPos) <> Status.NOVALIDPOS Then
                    Exit For
                End If
            Next
        Else
            For iNewPos = _iMaxLen To 1 Step -1
                If _txtPosStatus(iNewPos) <> Status.NOVALIDPOS Then
                    Exit For
                End If
            Next
        End If


        If iPos_Old = 0 OrElse iNewPos = 0 Then Exit Function

        Dim tmpText() As Char
        Dim newChar As Char

        tmpText = _Text.ToCharArray

        For iPos = iPos_Old To iNewPos - 1
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                For iPos2 = iPos To iNewPos - 1
                    If _txtPosStatus(iPos2 + 1) <> Status.NOVALIDPOS Then
                        newChar = ValidChar(Asc(tmpText(iPos2)), iPos)
                        If newChar <> Nothing Then
                            ' is the char setted
                            tmpText(iPos - 1) = newChar
                            Exit For
                        Else
                            ' is the char cast a error ?
                            Exit Function
                        End If
                    End If
                Next
            End If
        Next

        ' set prompt char
        tmpText(iNewPos - 1) = _PromptChar
        _Text = tmpText
        Disp(_Text)
        ' set cursor to left side of curpos
        Me.SelectionStart = iPos_Old - 1
        BackSpace = True

    End Function
    ' Proc BackSpace




    '==========================================================================


    ' nonvalid keysdetecting, clear keys
    Protected Sub TextBox_KeyDown(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' The shadowed KeyDown fires before any masking. Setting e.Handled in a subscriber does
        ' not stop the handling below.
        RaiseEvent KeyDown(sender, e)

        If e.Shift = True Then
            ' Shift+Left/Right leave e.Handled unset, so the base control extends the selection.
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then Exit Sub
        ElseIf e.Control = True Then
            ' we don't rely on the default ctrl+c / ctrl+v handling, do it manually
            If e.KeyCode = Keys.C Then
                CopyClipBoard()
                e.Handled = True
                Exit Sub
            ElseIf e.KeyCode = Keys.V Then
                If MyClass.ReadOnly Then
                    If _bBeepOnError Then Beep()
                Else
                    PasteClipBoard()
                End If
                e.Handled = True
                Exit Sub
            End If
        End If


        Select Case e.KeyCode
            Case Is = Keys.Insert
                ' While _bInsertOn is True, KeyPress overwrites instead of shifting.
                _bInsertOn = Not _bInsertOn
            Case Is = Keys.Back     ' = 8
                If MyClass.ReadOnly Then
                    If _bBeepOnError Then Beep()
                ElseIf e.Shift Then
                    If Not ShiftBackSpace() AndAlso _bBeepOnError Then
                        Beep()
                    End If
                ElseIf Not BackSpace() AndAlso _bBeepOnError Then
                    Beep()
                End If
            Case Is = Keys.Delete   ' = 46
                If MyClass.ReadOnly Then
                    If _bBeepOnError Then Beep()
                ElseIf Me.SelectionLength > 0 Then
                    DeleteSelTxt()
                ElseIf _iFieldType = _FieldType.NUMERIC AndAlso Not e.Control Then
                    ' In the integer part, Delete removes the digit left of the cursor so digits
                    ' stay right-aligned; without Shift the cursor is first clamped to just before
                    ' the separator. _bDelete lets a '-' move during the shift.
                    If _iDecPoint > 0 AndAlso Me.SelectionStart < _iDecPoint Then
                        _bDelete = True
                        If Not e.Shift Then
                            Me.SelectionStart = System.Math.Min(Me.SelectionStart, _iDecPoint - 1)
                        End If
                        If Not DelLeftFromCursor() AndAlso _bBeepOnError Then Beep()
                        _bDelete = False
                    Else
                        If Not Delete() AndAlso _bBeepOnError Then
                            Beep()
                        End If
                    End If
                ElseIf e.Shift Then     ' delete text left to cursor
                    If Not DelLeftFromCursor() AndAlso _bBeepOnError Then
                        Beep()
                    End If
                ElseIf e.Control Then
                    Dim iTmpPos As Integer = Me.SelectionStart
                    If iTmpPos < _iMaxLen Then
                        ' Ctrl+Delete restores the template char at the cursor without shifting
                        ' anything.
                        _Text = _Text.Remove(iTmpPos, 1).Insert(iTmpPos, CStr(_sShadowEmptyText.Chars(iTmpPos)))
                        Disp(_Text)
                        Me.SelectionStart = iTmpPos
                    Else
                        If _bBeepOnError Then Beep()
                    End If
                Else
                    If Not Delete() AndAlso _bBeepOnError Then
                        Beep()
                    End If
                End If
            Case Is = Keys.Left
                ' Moves the cursor to just before the nearest editable char left of it; the cursor
                ' stays put when there is none.
                Me.SelectionStart = GetValidPosLeft(Me.SelectionStart + 1) - 1
            Case Is = Keys.Right
                ' Moves the cursor to just after the next editable char right of it, or leaves it
                ' there when there is none.
                Me.SelectionStart = GetValidPosRight(Me.SelectionStart)
            Case Is = Keys.Decimal, Keys.OemPeriod
                If _iFieldType = _FieldType.NUMERIC AndAlso _iDecPoint > 0 Then
                    ToDecPoint()
                End If
            Case Keys.Home
                Me.SelectionStart = 0
            Case Keys.End
                Me.SelectionStart = _iMaxLen
        End Select

        ' Here keydown for all keys, included navigation and modifiers
        e.Handled = True

    End Sub
    ' Proc TextBox_KeyDown

    '
    '==========================================================================
    '

    ' Search Right Valid MaskPos
    ' Relativ To The iCursorPos

    Protected Function GetValidPosRight(ByVal iCursorPos As Integer) As Integer
        ' Returns the first editable position after iCursorPos, or iCursorPos itself when there is
        ' none; callers compare the result with the input to detect the end.
        Dim iPos As Integer

        For iPos = iCursorPos + 1 To _iMaxLen
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                Return iPos
            End If
        Next

        GetValidPosRight = iCursorPos

    End Function
    ' Proc GetValidPosRight



    '==========================================================================


    ' Search 1st Valid MaskPos
    ' Relativ To The iCursorPos

    Protected Function GetValidPosLeft(ByVal iOldPos As Integer) As Integer
        ' Returns the nearest editable position before iOldPos, or iOldPos itself when there is
        ' none.
        Dim iPos As Integer

        For iPos = iOldPos - 1 To 1 Step -1
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                Return iPos
            End If
        Next
        Return iOldPos
    End Function
    ' Proc GetValidPosLeft


    '==========================================================================


    Private Sub TextBox_KeyPress(ByVal sender As System.Object, _
                      ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        Dim iKey As Integer
        RaiseEvent KeyPress(sender, e)

        ' Enter moves focus with a Tab key, except when the parent is a FENRIZADateBox.
        If CStr(e.KeyChar) = vbCr AndAlso Not TypeOf Me.Parent Is FENRIZADateBox Then
            SendKeys.Send("{Tab}")
            e.Handled = True
            Exit Sub
        End If
        ' some keys doing already action
        If Not _bMaskUsed Then Exit Sub
        ' Without a mask the key was left unhandled, so the base control inserts it. From here on
        ' each key is edited into _Text by hand. Chars below 32, such as Backspace, were already
        ' processed in KeyDown and are only swallowed.
        iKey = Asc(e.KeyChar)
        If iKey >= 32 Then  ' special chars are only marked as handled

            If MyClass.ReadOnly Then
                If _bBeepOnError Then Beep()
                e.Handled = True
                Exit Sub
            ElseIf MyClass.SelectionLength > 0 Then
                ' A typed char replaces the selection: the selected editable slots are emptied
                ' first.
                DeleteSelTxt()
            End If

            ' A second '-' is rejected, and so is a digit typed at or left of an existing sign;
            ' NegValue is a 0-based index.
            If iKey = 45 AndAlso _iFieldType = _FieldType.NUMERIC AndAlso NegValue() > -1 Then  ' Numeric and keyChar is SignChar(-)
                If _bBeepOnError Then Beep()
            ElseIf iKey > 47 AndAlso iKey < 58 AndAlso _
               _iFieldType = _FieldType.NUMERIC AndAlso _
               Me.SelectionStart <= NegValue() Then
                If _bBeepOnError Then Beep()
            ElseIf iKey = _iDecimalSeperator AndAlso iKey <> _CONSTiAsci_iDecPoint AndAlso _
                _iFieldType = _FieldType.NUMERIC AndAlso _iDecPoint > 0 Then    ' Numeric and key pressed is decpoint (,or.)
                ToDecPoint()
            ElseIf iKey = _CONSTiAsci_iDecPoint AndAlso _
                _iFieldType = _FieldType.NUMERIC AndAlso _iDecPoint > 0 Then    ' Numeric and key pressed is decpoint (.)
                ' the jump to the decpoint is already done in KeyDown
            ElseIf _bInsertOn Then
                If Not OverWriteChar(iKey) AndAlso _bBeepOnError Then Beep()
            Else
                ' Insert Char
                If _iFieldType = _FieldType.NUMERIC AndAlso _
                    Me.SelectionStart < _iDecPoint Then
                    ' Left of the decimal point, digits enter right-aligned. With _iDecPoint = 0
                    ' this branch is never taken.
                    If Not InsertCharToLeft(iKey) AndAlso _bBeepOnError Then Beep()
                Else
                    If Not InsertChar(iKey) AndAlso _bBeepOnError Then Beep()
                End If
                ' Doing post-process error beeping , insert
                If _iFieldType = _FieldType.NUMERIC AndAlso Not IsNumeric(Chr(iKey)) Then
                    ' Every non-digit key in a NUMERIC field beeps here, accepted or not, so a
                    ' typed '-' beeps too.
                    If _bBeepOnError Then Beep()
                End If
            End If
        End If
        ' Marking the key handled keeps the base control from inserting it a second time.
        e.Handled = True
    End Sub
    ' Proc TextBox_KeyPress


    '==========================================================================


    ' Search - Position Of The Negativ Sign (Default Pos 0)
    ' _Text was a default mask string
    Protected Function NegValue() As Integer
        ' Returns the 0-based index of the first '-' in an editable position, or -1. A '-' written
        ' as a mask literal is ignored.
        Dim iPos As Integer
        If _Text.IndexOf("-") > -1 Then
            For iPos = 0 To _Text.Length - 1
                If _Text.Chars(iPos) = "-" AndAlso _
                    _txtPosStatus(iPos + 1) <> Status.NOVALIDPOS Then
                    Return iPos
                End If
            Next
        End If
        Return -1
    End Function
    ' Func NegValue



    '==========================================================================


    Protected Sub GotoFirstPrompChar()
        ' A NUMERIC mask with a decimal point puts the cursor just before the separator. Other
        ' masks go to the first empty slot; when the text is full, to the template's first prompt,
        ' or else to 0.
        Dim iPos As Integer
        If _bMaskUsed Then
            If _iFieldType = _FieldType.NUMERIC AndAlso _iDecPoint > 0 Then
                '
                ' set the cursor before the integersep (xxx.xxx,xx)
                Me.SelectionStart = _iDecPoint - 1
            Else
                iPos = _Text.IndexOf(_PromptChar)
                If iPos = -1 Then
                    iPos = _sShadowEmptyText.IndexOf(_PromptChar)
                End If
                ' exists prompt char
                Me.SelectionStart = Math.Max(iPos, 0)
            End If
        End If
    End Sub


    '==========================================================================


    Protected Sub DeleteSelTxt()

        ' Empties the editable chars in the selection without shifting. Literals remain, and the
        ' cursor goes to the selection start.
        Dim iPos As Integer
        Dim iCurPos As Integer = Me.SelectionStart()

        If _Text = Nothing OrElse Me.ReadOnly Then
            Exit Sub
        End If


        For iPos = iCurPos + 1 To iCurPos + MyBase.SelectionLength
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                _Text = _Text.Remove(iPos - 1, 1).Insert(iPos - 1, PromptChar)
            End If
        Next

        Disp(_Text)

        Me.SelectionStart = iCurPos
        Exit Sub
    End Sub


    '==========================================================================

    Protected Function Token(ByVal SeekStr As String, _
                              Optional ByVal Index As Integer = 0, _
                              Optional ByVal Delimiter As String = "^", _
                              Optional ByRef StartPos As Integer = 0) As String

        ' Returns field Index (0-based) of SeekStr split at Delimiter, or an empty string when
        ' that field does not exist. With '.': Token('12.5', 0) = '12', Token('12.5', 1) = '5',
        ' Token('12', 1) = ''. StartPos is ByRef and is moved past the returned field, so it can
        ' be passed back to read on.
        If SeekStr IsNot Nothing AndAlso StartPos >= 0 AndAlso StartPos < SeekStr.Length Then
            Dim Occur As Integer
            Dim Idx As Integer

            Do Until Occur = Index
                StartPos = SeekStr.IndexOf(Delimiter, StartPos)
                If StartPos = -1 Then Return ""
                Occur += 1
                StartPos = StartPos + Delimiter.Length
            Loop

            Idx = SeekStr.IndexOf(Delimiter, StartPos)
            If Idx = -1 Then
                If StartPos = 0 Then
                    Return SeekStr
                Else
                    Dim sTemp As String = SeekStr.Substring(StartPos)
                    StartPos = SeekStr.Length
                    Return sTemp
                End If
            Else
                Dim sTemp As String = SeekStr.Substring(StartPos, (Idx - StartPos))
                StartPos = Idx + 1
                Return sTemp
            End If
        End If
        Return ""
    End Function
    'Func Token

    '==========================================================================


    Protected Function FormatData(ByVal sStr2Format As String, _
                                  Optional ByVal sFormatStr As String = Nothing) As String
        ' For NUMERIC fields NumberFormat wins over any format string. Decimal.Parse uses the
        ' current culture, so '1234.5' with 'N2' gives '1,234.50' under en-US; text that fails to
        ' parse comes back unchanged.
        Dim tmpDate As DateTime
        If _iFieldType = _FieldType.NUMERIC AndAlso _NumberFormat <> "" Then
            Return FENRIZALib.Conversion.CDecFromObj(sStr2Format).ToString(_NumberFormat)
        End If
        If sFormatStr = Nothing Then
            sFormatStr = _sFormatString
        End If
        If sFormatStr <> Nothing Then
            If _iFieldType = _FieldType.NUMERIC Then
                Try
                    Return Decimal.Parse(sStr2Format).ToString(sFormatStr)
                Catch
                    Return sStr2Format
                End Try
            ElseIf _iFieldType = _FieldType.DATE_ Then
                Try
                    tmpDate = FENRIZALib.Conversion.CDateFromObj(sStr2Format)
                    ' A date that converts to Nothing (DateTime.MinValue) is returned as typed.
                    If tmpDate = Nothing Then
                        Return sStr2Format
                    Else
                        Return tmpDate.ToString(sFormatStr)
                    End If
                Catch
                    Return sStr2Format
                End Try
            Else
                Try
                    Return String.Format(sFormatStr, sStr2Format)
                Catch
                    Return sStr2Format
                End Try
            End If
        End If
        Return sStr2Format
    End Function
    'Func FormatData

    '==========================================================================


    Protected Function GetText() As String
        If Not _bMaskUsed Then
            ' TrimEnd with an empty array trims trailing whitespace.
            Return _Text.TrimEnd(New Char() {})
        End If

        ' Editable slots give their char, with the prompt char turned into a space. Literals are
        ' included only with MaskCharInclude, except the decimal point and date separators, which
        ' always are. NUMERIC values then lose their spaces before conversion, so ' 12.5 ' becomes
        ' '12.5'.
        Dim x As New StringBuilder(_iMaxLen)
        Dim iPos As Integer
        Dim tmpChar As Char

        ' build a unique str based on the contentes or noContents
        For iPos = 1 To _iMaxLen
            tmpChar = _Text.Chars(iPos - 1)
            If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                If tmpChar = _PromptChar Then
                    x.Append(" ")
                Else
                    x.Append(tmpChar)
                End If
            Else
                If _bMaskCharInclude OrElse iPos = _iDecPoint OrElse _MaskSigns(iPos) = flxMask.DateSep Then
                    x.Append(tmpChar)
                End If
            End If
        Next

        If _iFieldType = _FieldType.NUMERIC Then
            Try
                Return FENRIZALib.Conversion.CDecFromObj(x.ToString.Replace(" ", "")).ToString
            Catch
                Try
                    ' The fallback prefixes '0' so a bare fraction such as '.5' still parses. If
                    ' that fails too, the built string is returned.
                    Return Decimal.Parse("0" & x.ToString.Replace(" ", "")).ToString
                Catch
                End Try
            End Try

        End If
        Return x.ToString.TrimEnd(New Char() {})

    End Function
    ' Func GetText

    '==========================================================================

    Protected Function SetText(ByVal Value As String) As String
        ' Stores Value as the original and rebuilds _Text from the empty template. The caller
        ' shows the returned string. Before a mask exists, the result is an empty string.
        Dim tmpValue As String = ""
        _sOriginalValue = Value
        ' get a clean textcontent
        If _Text <> Nothing AndAlso _bMaskUsed Then
            ' set a empty string
            _Text = _sShadowEmptyText
        Else
            _bModified = False
            Return ""
        End If

        If _iFieldType = _FieldType.NUMERIC AndAlso Value <> Nothing Then
            tmpValue = Value.Replace(_PromptChar, "")
            ' An integer mask given a decimal value: CLng rounds to the nearest whole number,
            ' halves to even. Where '.' is the separator, '12.7' gives '13' and '12.5' gives '12'.
            ' If CLng fails, the part before the separator is kept.
            If _iDecPoint = 0 AndAlso tmpValue.IndexOf(_sDecimalSeperator) > -1 Then
                Try
                    tmpValue = CLng(tmpValue).ToString
                Catch
                    ' return a a decimal asci string in a int. mask, so we have to return the string before the
                    ' sep, decimalcharpoint
                    tmpValue = tmpValue.Substring(0, tmpValue.IndexOf(_sDecimalSeperator)).Trim
                End Try
            Else
                Try
                    ' Decimal.Parse normalises the text, so '007.50' becomes '7.50'. Text that
                    ' does not parse is passed on as given.
                    tmpValue = Decimal.Parse(tmpValue).ToString
                Catch
                    tmpValue = Value
                End Try
            End If
        Else
            tmpValue = Value
        End If
        FitInMask(tmpValue)
        Return _Text

    End Function
    ' Func SetText



    '==========================================================================


    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Navigation keys are caught here, before KeyDown; returning True keeps the base control
        ' from moving the cursor itself.
        Dim iPos As Integer
        If keyData = Keys.Tab AndAlso _NoTab Then
            ProcessCmdKey = True
        ElseIf keyData = Keys.End Then
            For iPos = _iMaxLen To 1 Step -1
                If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                    ' End puts the cursor after the last editable char and Home before the first
                    ' one, skipping literals at either end.
                    Me.SelectionStart = iPos
                    Exit For
                End If
            Next
            ProcessCmdKey = True
        ElseIf keyData = Keys.Home Then
            For iPos = 1 To _iMaxLen
                If _txtPosStatus(iPos) <> Status.NOVALIDPOS Then
                    Me.SelectionStart = iPos - 1
                    Exit For
                End If
            Next
            ProcessCmdKey = True
        ElseIf keyData = Keys.Left Or keyData = Keys.Right Then
            ' Left and Right run the mask-aware moves in TextBox_KeyDown. Shift+Left/Right are
            ' different keyData values and reach the base control.
            TextBox_KeyDown(Me, New KeyEventArgs(keyData))
            ProcessCmdKey = True
        ElseIf keyData = Keys.Enter AndAlso Not TypeOf Me.Parent Is FENRIZADateBox Then
            SendKeys.Send("{Tab}")
            ProcessCmdKey = True

        Else
            ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function
    ' Func ProcessCmdKey

    '==========================================================================

    Public Sub RollBack()
        ' Re-applies the value saved by the last FitInMask. SetText also makes it the new original
        ' value, and does not update the display.
        SetText(_textCopy)
    End Sub


    '==========================================================================

    Protected Sub FENRIZATextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Enter

        RaiseEvent Enter(sender, e)
        ' Builds the mask on first entry if no Text or Mask assignment has built it yet.
        If Not _bMaskUsed Then Mask = _sMask

        ' For NUMERIC fields the value is then stripped of padding zeros for editing, so '0.50'
        ' shows as '.5'.
        Disp(_Text)
        ' replace cursor at the beginning of text
        If _iFieldType = _FieldType.NUMERIC Then
            'replace 0 or null before digit sep > clear the value
            DelNul(True)
            'removes nulls left and right in the value
            Disp(_Text.Trim)
        End If

        GotoFirstPrompChar()


        MyBase.ForeColor = _FocusForeColor
        MyBase.BackColor = _FocusBackColor

        ' Once: the first entry selects all and clears the flag. Always: every entry selects all.
        ' Never: only after SelectAll was called, and then for one entry.
        If _SelectTxt <> SelectTxt.Never OrElse _SelTxtAllowed Then
            If _SelTxtAllowed Then
                MyBase.SelectAll()
            End If
            _SelTxtAllowed = (_SelectTxt = SelectTxt.Always)
        End If

    End Sub


    '==========================================================================


    Protected Sub FENRIZATextBox_Validating(ByVal sender As System.Object, _
                                        ByVal e As System.ComponentModel.CancelEventArgs) _
                                        Handles Me.Validating


        ' Remove nulls on int section and Set .00 to empty ints
        ' only dependig a decpoint, more deletenulls left and right side
        ' direct use = not before exceptions in decprocessing (replaceNULL_Val - AddEndedDecPoint (.)

        If _iFieldType = _FieldType.NUMERIC Then DelNul()

        ' DelNul above runs in leave mode, so '.5' is kept as '0.5' and '12.' as '12.0'. Only the
        ' display is formatted: _Text keeps the masked value, which Enter shows again through
        ' Disp(_Text).
        If MyClass._sFormatString <> Nothing OrElse MyClass._NumberFormat <> "" Then
            _bNoReturn = True
            MyBase.Text = FormatData(GetText)
            _bNoReturn = False
        End If

    End Sub
    ' Proc FENRIZATextBox_Validating


    '==========================================================================


    ' Only set the number text forecolorerror
    ' also only by the state "gotfocus=>false" reset

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)


        ' An error text keeps the error colour after focus leaves. Otherwise the colours set
        ' through ForeColor and BackColor come back.
        If _sErrorTxt = Nothing Then
            MyBase.ForeColor = _ForeColor
        Else
            MyBase.ForeColor = _ErrorForeColor
        End If
        MyBase.BackColor = _BackColor
        MyBase.OnLostFocus(e)

    End Sub



    '==========================================================================

    <Description("Paste about to occur, allows cancelling or custom paste handling")> _
    Public Event PasteRequested As System.ComponentModel.CancelEventHandler


    Protected Overrides Sub WndProc(ByRef m As Message)
        ' PasteRequested handlers can set Cancel to stop a native WM_PASTE. Otherwise the base
        ' control pastes into its text without the mask and without updating _Text. Ctrl+V and the
        ' own menu paste through PasteClipBoard instead.
        Dim fletHandled As Boolean = True
        If m.Msg = WM_PASTE Then
            Dim e As New CancelEventArgs(False)
            ' Raise event to allow subclasses to handle paste.  If handled set e.cancel = True
            RaiseEvent PasteRequested(Me, e)
            fletHandled = Not e.Cancel
        End If
        If fletHandled Then
            MyBase.WndProc(m)
        End If
    End Sub


    '==========================================================================


    Protected Sub CopyClipBoard()

        Dim sText As String

        ' copy the selecteditems

        Try
            ' Copies from _Text, so literals come along and prompt chars become spaces. Any
            ' exception is swallowed, so a failed copy is silent.
            sText = _Text.Substring(Me.SelectionStart, MyBase.SelectionLength).Replace(_PromptChar, " ")
            Clipboard.SetDataObject(sText)
        Catch
        End Try
    End Sub


    '==========================================================================


    Protected Sub PasteClipBoard()

        Dim iPos As Integer
        ' Pasted chars go through InsertChar one by one from the cursor, so chars the mask rejects
        ' are dropped: '12a3' into '9999' gives '123 '. The loop index is capped at _iMaxLen.
        Dim clipboardText As String = CType(Clipboard.GetDataObject.GetData(DataFormats.Text), String)

        If clipboardText <> Nothing Then
            DeleteSelTxt()
            For iPos = 0 To System.Math.Min(_iMaxLen, System.Math.Max(clipboardText.Length - 1, 0))
                Call InsertChar(Asc(clipboardText.Chars(iPos)))
            Next
        End If
        Exit Sub
    End Sub


    '==========================================================================

    ' First Operation edit , clear , paste
    ' else deletion selected of the contextmenu
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                               Handles menuDelete.Click, menuPaste.Click, menuCopy.Click


        If sender Is menuDelete Then
            DeleteSelTxt()

        ElseIf sender Is menuCopy Then
            CopyClipBoard()

        ElseIf sender Is menuPaste Then
            PasteClipBoard()
        End If

    End Sub


    '==========================================================================


    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ContextMenu1.Popup

        Dim iData As System.Windows.Forms.IDataObject = Clipboard.GetDataObject()

        ' Enable and disable menu items

        menuCopy.Enabled = (MyBase.SelectionLength > 0 AndAlso Not MyClass.ReadOnly)
        ' Copy and Delete need a selection; all three items are off for a read-only box.
        menuPaste.Enabled = iData.GetDataPresent(DataFormats.Text) AndAlso Not MyClass.ReadOnly
        menuDelete.Enabled = menuCopy.Enabled
    End Sub


    Private Sub FENRIZATextBox_MouseUp(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        ' A click past the end sends the cursor to the first empty slot.
        If Me.SelectionStart = _iMaxLen Then
            GotoFirstPrompChar()
        End If

    End Sub
    ' Sub FENRIZATextBox_MouseUp


    '==========================================================================

    Public Shadows Sub SelectAll()
        MyBase.SelectAll()
        ' Enter moves the cursor through GotoFirstPrompChar. The flag makes the next Enter select
        ' all again, so a selection made before focus survives.
        _SelTxtAllowed = True
    End Sub

    '==========================================================================

    Public Overloads Sub Clear()
        ' Empties the display but keeps _sOriginalValue, so Modified then reports a change for a
        ' non-empty original.
        _Text = _sShadowEmptyText
        Disp(_Text)
    End Sub
    ' Proc reset

    '==========================================================================


    Public Shadows Sub Cut()
        CopyClipBoard()
        DeleteSelTxt()
    End Sub

    '==========================================================================


    Public Shadows Sub ResetText()
        ' SetText does not show its result, hence the Disp.
        SetText(_sOriginalValue)
        Disp(_Text)
    End Sub
    ' Proc ResetText

    '==========================================================================


    Public Shadows Sub Paste()
        PasteClipBoard()
    End Sub
    ' Proc Paste

    '==========================================================================


    Public Shadows Sub AppendText(ByVal s As String)
        ' Starts from _sOriginalValue, the last value assigned, not from the current entry.
        Me.Text = _sOriginalValue & s
    End Sub
    ' Proc Append


    '=========================================================================


    Public ReadOnly Property Version() As String
        Get
            ' GetType gives the runtime type, so a subclass in another assembly reports that
            ' assembly's version.
            Dim asmbly As System.Reflection.Assembly = System.Reflection.Assembly.GetAssembly(Me.GetType)
            Dim ver As System.Version = asmbly.GetName.Version

            Return ver.Major.ToString & "." & ver.Minor.ToString & "." & ver.Build.ToString & "." & ver.Revision.ToString
        End Get
    End Property

    '==========================================================================


    Public ReadOnly Property GetFormatedText(Optional ByVal sFormatStr As String = Nothing) As String
        Get
            ' NumberFormat alone does not count here. With no format string the result is an empty
            ' string, not the plain text.
            If _sFormatString <> Nothing OrElse sFormatStr <> Nothing Then
                Return FormatData(GetText, sFormatStr)
            Else
                Return String.Empty
            End If
        End Get
    End Property
    ' Property GetFormatedText

    '==========================================================================


    <Category("FENRIZA Textbox"), _
    Description("Number formatting (See String.Format) string, only for Numeric type"), _
    Bindable(False), [ReadOnly](False), DesignOnly(False), DefaultValue("")> _
    Public Property NumberFormat() As String
        Get
            Return _NumberFormat
        End Get
        Set(ByVal Value As String)
            _NumberFormat = Value
        End Set
    End Property
    ' Property NumberFormat

    '==========================================================================


    <Category("FENRIZA Textbox"), _
    Bindable(False), [ReadOnly](False), Browsable(False), DesignOnly(True), DefaultValue(False), _
    Description("Returned The State Of Text (Modified Or Not) ")> _
    Public Overloads Property Modified() As Boolean
        Get
            ' True when the trimmed entry differs from the trimmed original or the flag was set;
            ' setting False cannot hide a real difference.
            Return (_sOriginalValue & "").Trim <> Me.GetText.Trim OrElse _bModified = True
        End Get
        Set(ByVal Value As Boolean)
            _bModified = Value
        End Set
    End Property


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(""), _
    Description("Tooltip Displayed When MousePointer Enter Text")> _
    Public Property ToolTip() As String
        Get
            Return ToolTip1.GetToolTip(Me)
        End Get
        Set(ByVal Value As String)
            ToolTip1.SetToolTip(Me, Value)
        End Set
    End Property
    ' Property ToolTip


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(""), _
    Description("Mask For Filtering Keyboard Input (See ReadMe.Txt)")> _
     Property Mask() As String
        Get
            Return _sMask
        End Get
        Set(ByVal Value As String)
            _bMaskUsed = False
            _sMask = Value
            ' In design mode only the string is stored; the mask is built at run time.
            If Me.DesignMode = False Then
                If _sMask = Nothing Then
                    ' An empty mask becomes 50 '&' chars, matching the default MaxLength and the
                    ' all-'&' check in DelNul.
                    _sMask = StrDup(50, "&")
                End If

                BuildMask()

                ' BuildMask has set _bMaskUsed, so the Text setter here does not rebuild the mask
                ' again.
                If _sOriginalValue <> Nothing Then
                    Me.Text = _sOriginalValue
                End If
            End If
        End Set
    End Property
    '= Property Mask

    '==========================================================================

    <Category("FENRIZA Textbox"), _
    DefaultValue(True), _
    Description("Includes Mask Chars In Returned Text")> _
     Public Property MaskCharInclude() As Boolean
        Get
            Return _bMaskCharInclude
        End Get
        Set(ByVal Value As Boolean)
            _bMaskCharInclude = Value
        End Set
    End Property
    'Property MaskCharInclude


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(GetType(_FieldType), "0"), _
    Description("FieldType Numeric/AlfaNumeric (Change Input Behavior)")> _
    Public Property [FieldType]() As _FieldType

        Get
            Return _iFieldType
        End Get
        Set(ByVal Value As _FieldType)
            _iFieldType = Value
            ' Rebuilt because BuildMask sets _iDecPoint only for NUMERIC fields.
            If _bMaskUsed AndAlso Not Me.DesignMode Then
                Mask = _sMask
            End If
        End Set

    End Property


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue("  (Space)"), _
    Description("Display Prompt Chars On Valid Input Places")> _
    Public Property PromptChar() As String
        Get
            ' In design mode a space reads as '  (Space)', equal to DefaultValue, so the designer
            ' treats it as the default. Assigning that string back keeps only its first char, a
            ' space.
            If Me.DesignMode AndAlso _PromptChar = " " Then
                Return CStr(_PromptChar) & " (Space)"
            Else
                Return CStr(_PromptChar)
            End If
        End Get
        Set(ByVal Value As String)
            ' Only the first char is used. The mask is rebuilt because the template holds the
            ' prompt char.
            If Value <> Nothing Then
                _PromptChar = CChar(Value)
                _iPromptChar = Asc(_PromptChar)
                If _bMaskUsed AndAlso Not Me.DesignMode Then
                    Mask = _sMask
                End If
            End If
        End Set
    End Property


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    Bindable(False), [ReadOnly](False), Browsable(False), DesignOnly(True), DefaultValue(True), _
    Description("Turns on Beeping for this control")> _
    Public Property BeepOnError() As Boolean
        Get
            Return _bBeepOnError
        End Get
        Set(ByVal Value As Boolean)
            _bBeepOnError = Value
        End Set
    End Property


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(""), _
    Description("Valid Keyboard Chars, Who Will Always Pass The Mask, Independend Mask Settings")> _
    Public Property [SpecialChars]() As String
        Get
            Return _sSpecialChars
        End Get
        Set(ByVal Value As String)
            _sSpecialChars = Value
        End Set
    End Property
    ' Property SpecialChars


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(""), _
    Description("Format Text On Exit Focus, FOR DISPLAY PURPOSE ONLY! else use GetFormatedText()")> _
    Public Property [SetFormatString]() As String
        Get
            Return _sFormatString
        End Get
        Set(ByVal Value As String)
            _sFormatString = Value
        End Set
    End Property
    ' Property SetFormatString


    '==========================================================================

    <Category("FENRIZA Textbox"), _
    Bindable(True), [ReadOnly](False), Browsable(False), DesignOnly(True), DefaultValue(""), _
    Description("Error Text, Indicating To The End User An Input Error Occurs")> _
    Public Property ErrorTxt() As String
        Get
            Return _sErrorTxt
        End Get
        Set(ByVal Value As String)
            ' The ErrorProvider shows its icon while the text is non-empty; the fore colour
            ' follows focus.
            _sErrorTxt = Value
            ErrorProvider1.SetError(Me, _sErrorTxt)
            If _sErrorTxt = Nothing Then
                If Me.Focused Then
                    MyBase.ForeColor = _FocusForeColor
                Else
                    MyBase.ForeColor = _ForeColor
                End If

            Else
                MyBase.ForeColor = _ErrorForeColor
            End If
        End Set
    End Property
    ' Property ErrorTxt


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    Bindable(False), [ReadOnly](False), Browsable(False), DesignOnly(True), DefaultValue(False), _
    Description("Only Used With A DataGrid Control, To Eliminate Double Tabs")> _
    Public Property NoTab() As Boolean
        Get
            Return _NoTab
        End Get
        Set(ByVal Value As Boolean)
            _NoTab = Value
        End Set
    End Property
    ' Property NoTab

    '==========================================================================

    <Category("FENRIZA Textbox"), Description("BackColor For TextBox When NO Focus")> _
    Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As Color)
            ' Kept separately so OnLostFocus can restore it after the focus colour.
            _BackColor = Value
            MyBase.BackColor = Value
        End Set
    End Property
    ' Property BackColor





    '==========================================================================


    <Category("FENRIZA Textbox"), Description("ForeColor For TextBox When NO Focus")> _
    Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal Value As Color)
            _ForeColor = Value
            MyBase.ForeColor = Value
        End Set
    End Property
    ' Property ForeColor


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(GetType(Color), "Window"), _
    Description("BackColor For TextBox When Control Has Focus")> _
    Property FocusBackColor() As Color
        Get
            Return _FocusBackColor
        End Get
        Set(ByVal Value As Color)
            _FocusBackColor = Value
        End Set
    End Property
    ' Property FocusBackColor


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(GetType(Color), "WindowText"), _
    Description("ForeColor For TextBox When Control Has Focus")> _
    Property FocusForeColor() As Color
        Get
            Return _FocusForeColor
        End Get
        Set(ByVal Value As Color)
            _FocusForeColor = Value
        End Set
    End Property
    ' Property FocusForeColor


    '==========================================================================


    <Category("FENRIZA Textbox"), _
    DefaultValue(GetType(Color), "Red"), _
    Description("Error ForeColor BackColor When A Error Occurs")> _
    Property ErrorForeColor() As Color
        Get
            Return _ErrorForeColor
        End Get
        Set(ByVal Value As Color)
            _ErrorForeColor = Value
        End Set
    End Property
    ' Property ErrorForeColor

    '==========================================================================


    <Category("FENRIZA Textbox"), _
    Bindable(True), [ReadOnly](False), Browsable(True), DesignOnly(False), DefaultValue(""), _
    Description("Text contained in the control")> _
    Overrides Property Text() As String
        Get

            If Me.DesignMode Then
                ' A value starting with 'FENRIZATextBox' reads as empty in design mode. The
                ' length check guards Substring(0, 14).
                If _sOriginalValue <> Nothing AndAlso _sOriginalValue.Length > 14 AndAlso _
                _sOriginalValue.Substring(0, 14) = "FENRIZATextBox" Then
                    Return ""
                Else
                    Return _sOriginalValue
                End If
            Else
                ' Empty while Disp or a format write is in progress.
                If _bNoReturn Then
                    Return ""
                End If
                Return GetText()
            End If
        End Get
        Set(ByVal Value As String)
            If Me.DesignMode Then
                _sOriginalValue = Value
            Else
                If Not _bMaskUsed Then Mask = _sMask

                _bNoReturn = True

                MyBase.Text = SetText(Value)
                _bNoReturn = False


                ' Unfocused, the display shows the formatted value; focused, the cursor goes to
                ' the first empty slot.
                If Not Me.Focused Then
                    If _sFormatString <> Nothing OrElse _NumberFormat <> "" Then
                        _bNoReturn = True
                        MyBase.Text = FormatData(GetText)
                        _bNoReturn = False
                    End If
                ElseIf _Text <> Nothing Then
                    ' put cursor to begin of text
                    GotoFirstPrompChar()
                End If

                Me.Refresh()
            End If
        End Set
    End Property


    '==========================================================================


    <Category("FENRIZA Textbox"), _
       Bindable(False), [ReadOnly](False), Browsable(False), DesignOnly(True), DefaultValue(50), _
       Description("NOT Available, Textbox Will Auto Adjust Length.")> _
    Overrides Property [MaxLength]() As Integer
        Get
            Return MyBase.MaxLength
        End Get
        Set(ByVal Value As Integer)
            ' BuildMask sets MaxLength to the mask length, so a value set here lasts only until
            ' the next mask build.
            MyBase.MaxLength = Value
        End Set
    End Property
    ' Property MaxLength


    '==========================================================================


    <Category("FENRIZA Textbox"), _
   DefaultValue(GetType(SelectTxt), "0"), _
   Description("Select All The text On Focus")> _
    Public Property [SelTxtOnEnter]() As SelectTxt

        Get
            Return _SelectTxt
        End Get
        Set(ByVal Value As SelectTxt)
            ' Arms select-all for the next entry unless the value is Never.
            _SelectTxt = Value
            _SelTxtAllowed = (Value <> SelectTxt.Never)
        End Set

    End Property

End Class
' Class FENRIZATextBox
