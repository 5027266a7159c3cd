' Reads a payment import file whose format is described by a "|"-separated setting, checks each
' line against court cases, and groups the amounts it finds by case. Each constructor passes a
' lookup or a setting to LoadSetting, which fills the format properties and the ordered column
' layout; ValidateFile must run after that. ValidateFile reads the file at FilePath, or a given
' stream, and splits each line by the delimiter or reads it by fixed positions. It then resolves
' the case and adds the amounts to a cImportPaymentRecord keyed by case ID, whose payments are
' keyed by fee type. Problems go to a shared StringBuilder that is returned to the caller, while
' the grouped records stay in ImportPaymentRecords.
Imports System.Text
Imports System.IO
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
''' <summary>
''' Base class for importing Payments into the system
''' </summary>
Public Class cImportPaymentFile
    Implements IDisposable
    ''' <summary>
    ''' Source of the format when the object is built from a setting; LoadSetting reads it only when
    ''' _lookup is Nothing.
    ''' </summary>
    Private _Setting As cSetting = Nothing
    Private _FileTypeName As String = String.Empty
    Private _Delimeter As String = String.Empty
    Private _FeeTypeEnabled As Boolean = False
    Private _ImportPaymentRecords As cImportPaymentRecords = Nothing
    Private _FilePath As String = String.Empty
    ''' <summary>
    ''' Layout entries in the order they were written. For delimited files these are plain column
    ''' names, whose position equals the column index after splitting. For fixed-width files they
    ''' are entries such as "Name:start,length".
    ''' </summary>
    Private ListFileLayout As New List(Of String)
    ''' <summary>
    ''' Collects every validation message. It is never cleared, so a second ValidateFile call also
    ''' returns the earlier messages.
    ''' </summary>
    Private ValidateSB As New StringBuilder
    Private SkipFirstLine As Boolean
    Private _PartyID As Integer = 0
    Private _SettingKey As String = String.Empty 'Setting key like "ImportPayment.23"
    ''' <summary>
    ''' This is the filename is the only the filename itself.  Does not include the path.
    ''' </summary>
    ''' <remarks></remarks>
    Private _FileName As String = String.Empty

    ''' <summary>
    ''' When set, this takes precedence over _Setting in LoadSetting.
    ''' </summary>
    Private _lookup As cLookup = Nothing
    Public Enum RecordFields
        CaseNumber = 0
        CaseID = 1
        TotalPaymentAmount = 1
        Reference = 2
    End Enum
#Region "Routines"
    ''' <summary>
    ''' Find the position of the field inside the string array
    ''' </summary>
    ''' <param name="pFieldName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindRecordPosition(pFieldName As String) As Integer
        ' The layout index equals the split column index because both keep the written order.
        ' Example: for the layout CaseNumber, Amount, Reference, asking for "amount" returns 1
        ' (the match ignores case), and a name that is absent returns -1.
        Dim ItemCounter As Integer = 0
        For Each FieldDescription In ListFileLayout
            If String.Compare(FieldDescription, pFieldName, StringComparison.OrdinalIgnoreCase) = 0 Then
                Return ItemCounter
            End If
            ItemCounter += 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Find the field value for the layout name and file record
    ''' </summary>
    ''' <param name="FieldName"></param>
    ''' <param name="FileRecord"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindFieldValue(ByVal FieldName As String, ByVal FileRecord As String) As String
        ' The first layout entry that starts with the name wins, and the match is case-sensitive.
        ' So "Amount" also matches an entry written as "AmountDue:..." if that entry comes first.
        For Each Item In ListFileLayout
            If Item.StartsWith(FieldName) Then
                Dim nameAndRange As String() = Item.Split(":".ToCharArray)
                Dim startAndLength As String() = nameAndRange(1).Split(",".ToCharArray)
                ' Start is 1-based and the second number is a length. Example: "CaseNumber:5,10"
                ' reads Substring(4, 10), which is characters 5 to 14, trimmed. A line too short
                ' for that range throws ArgumentOutOfRangeException, and an entry without ":"
                ' throws IndexOutOfRangeException.
                Return FileRecord.Substring(CIntFromObj(startAndLength(0)) - 1, CIntFromObj(startAndLength(1))).Trim
            End If
        Next
        ' A field that is not in the layout reads as an empty string.
        Return String.Empty
    End Function
    ''' <summary>
    ''' SUm the amount for the fee type
    ''' </summary>
    ''' <param name="pFeeType"></param>
    ''' <param name="aryRecord"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SumFeeType(ByVal pFeeType As String, aryRecord As String(), pLineNumber As Integer) As Decimal
        ' ItemCounter walks the layout and the split line in step, so layout position n reads
        ' column n. A line with fewer columns than the layout throws IndexOutOfRangeException only
        ' when a summed column lies past its end.
        Dim ItemCounter As Integer = 0
        Dim pFeeTypeColumnName As String = String.Format("FeeType{0}Amount", pFeeType)
        Dim lSum As Decimal = 0
        For Each FieldDescription In ListFileLayout
            ' With fee types on, only the column named exactly FeeType{code}Amount counts,
            ' ignoring case. Example: code 3 sums the column "FeeType3Amount". If the layout has
            ' no such column, the sum is 0.
            If FeeTypeEnabled = True Then
                If String.Compare(FieldDescription, pFeeTypeColumnName, StringComparison.OrdinalIgnoreCase) = 0 Then
                    Dim lDecimal As Decimal = 0
                    ' Decimal.TryParse uses the current culture. A failed parse adds a message and
                    ' adds nothing to the sum, so the line's other amounts still count.
                    If Decimal.TryParse(aryRecord(ItemCounter), lDecimal) = False Then
                        ValidateSB.AppendLine(String.Format("Invalid decimal amount in line number {0}", pLineNumber))
                    Else
                        lSum += lDecimal
                    End If
                End If
            Else
                ' Without fee types, pFeeType is not used: every column whose name contains
                ' "Amount" or "amount" is added. Example: the layout CaseNumber|Amount|FeeAmount
                ' with values A1, 10.50 and 2 sums to 12.50.
                If FieldDescription.Contains("Amount") OrElse FieldDescription.Contains("amount") Then
                    Dim lDecimal As Decimal = 0
                    If Decimal.TryParse(aryRecord(ItemCounter), lDecimal) = False Then
                        ValidateSB.AppendLine(String.Format("Invalid decimal amount in line number {0}", pLineNumber))
                    Else
                        lSum += lDecimal
                    End If
                End If
            End If

            ItemCounter += 1
        Next
        Return lSum
    End Function

#End Region

#Region "Properties"
    Public Property FileName As String
    Get
        Return _FileName
    End Get
    Set(value As String)
        _FileName = value
    End Set
    End Property

    Public ReadOnly Property SettingKey As String
        Get
            Return _SettingKey
        End Get
    End Property
    ''' <summary>
    ''' Party linked to this format
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PartyID As Integer
        Get
            Return _PartyID
        End Get
        Set(value As Integer)
            _PartyID = value
        End Set
    End Property
    ''' <summary>
    ''' Short name for this format.  Reader Type maybe
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileTypeName As String
        Get
            Return _FileTypeName
        End Get
        Set(value As String)
            _FileTypeName = value
        End Set
    End Property
    Public Property Delimeter As String
        Get
            ' A stored value of "tab", in any case, reads back as the tab character. Any other
            ' value, including "pipe" and "fixed", comes back as written.
            If String.Compare(_Delimeter, "tab", StringComparison.OrdinalIgnoreCase) = 0 Then
                Return vbTab
            Else
                Return _Delimeter
            End If
        End Get
        Set(value As String)
            _Delimeter = value
        End Set
    End Property
    ''' <summary>
    ''' If true create the record detail records for each fee type.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FeeTypeEnabled As Boolean
        Get
            Return _FeeTypeEnabled
        End Get
        Set(value As Boolean)
            _FeeTypeEnabled = value
        End Set
    End Property
    Public Property ImportPaymentRecords As cImportPaymentRecords
        Get
            ' Created on first read, so callers always get a collection; records added by
            ' ValidateFile stay in it.
            If _ImportPaymentRecords Is Nothing Then
                _ImportPaymentRecords = New cImportPaymentRecords
            End If
            Return _ImportPaymentRecords
        End Get
        Set(value As cImportPaymentRecords)
            _ImportPaymentRecords = value
        End Set
    End Property
    Public Property FilePath As String
        Get
            Return _FilePath
        End Get
        Set(value As String)
            _FilePath = value
            ' Setting FilePath also sets FileName: take the text after the last backslash, then
            ' keep the second-to-last dot-separated piece. Example: C:\in\payments.txt gives
            ' payments, but C:\in\pay.ach.txt gives ach. A name without a dot is kept whole, and a
            ' path ending in a backslash gives an empty name.
            If _FilePath.Length > 0 Then
                'Set the filename to the last portion of the _filepath
                Dim lAry() As String = _FilePath.Split("\".ToCharArray)
                Dim lUpperBound As Integer = lAry.GetUpperBound(0)
                Dim lArrayElement As String = lAry(lUpperBound)
                Array.Clear(lAry, 0, lAry.Length)
                Array.Resize(lAry, 0)
                lAry = Nothing
                If lArrayElement.Length > 0 Then
                    'Set the file name
                    Dim lAryFilename() As String = lArrayElement.Split(".".ToCharArray)
                    lUpperBound = lAryFilename.GetUpperBound(0)
                    'Set the FileName property to the last element in the array minus the extension
                    If lUpperBound >= 1 Then
                        _FileName = lAryFilename(lUpperBound - 1)
                    Else
                        _FileName = lAryFilename(0)
                    End If
                    Array.Clear(lAryFilename, 0, lAryFilename.Length)
                    Array.Resize(lAryFilename, 0)
                    lAryFilename = Nothing
                Else
                    _FileName = String.Empty
                End If
            Else
                _FileName = String.Empty
            End If

        End Set
    End Property

#End Region

#Region "Sub Routines"
    ''' <summary>
    ''' The lookup description (or the setting's value) holds "key=value" pairs separated by "|".
    ''' Keys match case-insensitively after trimming; values are trimmed and cut at any further "=".
    ''' Any other key joins the file layout in the order written, which fixes the column order. A
    ''' recognised key with no "=" throws IndexOutOfRangeException. Calling this again appends the
    ''' layout a second time.
    ''' </summary>
    Public Sub LoadSetting()

        Dim lArray As String()
        lArray = If(_lookup IsNot Nothing, _lookup.Description, _Setting.SettingValue).Split("|".ToCharArray)
        ' The lookup code, or the setting's key, names the setting in validation messages.
        _SettingKey = If(_lookup IsNot Nothing, _lookup.Code, _Setting.SettingKey)
        For lCount As Integer = 0 To lArray.Length - 1
            Dim keyAndValue() As String = lArray(lCount).Split("=".ToCharArray)
            Select Case keyAndValue(0).ToLower.Trim
                Case "filepath"
                    FilePath = keyAndValue(1).Trim
                Case "filetypename"
                    FileTypeName = keyAndValue(1).Trim
                Case "delimeter"
                    Delimeter = keyAndValue(1).Trim
                Case "feetypeenabled"
                    FeeTypeEnabled = CBoolFromObj(keyAndValue(1).Trim)
                Case "skipfirstline"
                    SkipFirstLine = CBoolFromObj(keyAndValue(1).Trim)
                Case "partyid"
                    PartyID = CIntFromObj(keyAndValue(1).Trim)
                Case Else   'Must be part of the file record layout
                    ' Only the text before "=" is stored, so a fixed-width entry carries its
                    ' positions in the key, as in "CaseNumber:5,10". Anything after "=" is
                    ' dropped.
                    ListFileLayout.Add(keyAndValue(0).Trim)
            End Select
            Array.Clear(keyAndValue, 0, keyAndValue.Length)
            Array.Resize(keyAndValue, 0)
            keyAndValue = Nothing
        Next

        Array.Clear(lArray, 0, lArray.Length)
        Array.Resize(lArray, 0)
        lArray = Nothing


    End Sub

    ''' <summary>
    ''' Returns the shared message builder; an empty result means no line raised a message. Records
    ''' and messages build up across calls because neither is reset here.
    ''' </summary>
    Public Function ValidateFile(Optional pStream As Stream = Nothing) As StringBuilder
        Dim FileRecordArray() As String
        Dim LineDelimeted As String = String.Empty
        Dim ImportPaymentRecord As cImportPaymentRecord = Nothing
        Dim LineNumber As Integer = 1
        ' Fee-type lookups are loaded on every call, even when fee types are off. Their codes
        ' decide which FeeType{code}Amount columns are read.
        Dim LookupsFeeType As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
        LookupsFeeType.LoadByLookupGroup("FeeType")
        ' Only file input runs the setting checks and the fixed-width parsing.
        If pStream Is Nothing Then
            If File.Exists(FilePath) = False Then
                ValidateSB.AppendLine(String.Format("The file specified in the setting {0} (FilePath = {1}) does not exist.", SettingKey, FilePath))
            End If
            ' A missing delimiter or party only adds a message, and reading still goes on. Only a
            ' missing file stops early, at the second existence check.
            If Delimeter.Length = 0 Then
                ValidateSB.AppendLine(String.Format("The setting {0} (Delimeter = {1}) is missing or does not have a delimeter specified.", SettingKey, Delimeter))
            End If
            If PartyID <= 0 Then
                ValidateSB.AppendLine(String.Format("The setting {0} (PartyID = {1}) is missing or does not have a PartyID specified.", SettingKey, PartyID))
            Else
                Dim lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                ' A Load result of 0 is taken to mean that no such party exists.
                If lParty.Load(PartyID) = 0 Then
                    ValidateSB.AppendLine(String.Format("Could not find PartyID = {0}.", PartyID))
                End If
                lParty.Dispose()
            End If
            If File.Exists(FilePath) = False Then
                Return ValidateSB
            End If


            Using FileReader As New StreamReader(FilePath)
                Do While Not FileReader.EndOfStream
                    Dim ReadLineRecord As String = FileReader.ReadLine
                    ' LineNumber counts every physical line, including a skipped first line and
                    ' blank lines, so messages give the line as it appears in the file.
                    If (Not (SkipFirstLine And LineNumber = 1)) AndAlso ReadLineRecord.Length > 0 Then
                        If String.Compare(Delimeter, "tab", StringComparison.OrdinalIgnoreCase) = 0 Then
                            FileRecordArray = ReadLineRecord.Split(vbTab)
                        ElseIf String.Compare(Delimeter, "pipe", StringComparison.OrdinalIgnoreCase) = 0 Then
                            FileRecordArray = ReadLineRecord.Split("|")
                        ElseIf String.Compare(Delimeter, "fixed", StringComparison.OrdinalIgnoreCase) = 0 Then

                        Else
                            ' Each character of the delimiter is a separator, so "," splits on
                            ' commas and ",;" splits on either character. Quoted fields are not
                            ' recognised.
                            FileRecordArray = ReadLineRecord.Split(Delimeter.ToCharArray)
                        End If
                        ' Fixed-width lines are not split; their fields are read by position
                        ' through FindFieldValue.
                        If Not String.Compare(Delimeter, "fixed", True) = 0 Then
                            ' CaseNumber must be in the layout; for a missing entry
                            ' FindRecordPosition returns -1, and this index then throws.
                            Dim pCaseNumber As String = FileRecordArray(FindRecordPosition("CaseNumber"))

                            If pCaseNumber.Length > 0 Then
                                ' A case number that maps to no case ID (0 or less) is reported,
                                ' and the line's amounts are dropped.
                                Dim pCaseID As Integer = cCase.CaseIDByCaseNumber(pCaseNumber)
                                If pCaseID <= 0 Then
                                    ValidateSB.AppendLine(String.Format("CaseNumber {0} does not exist (Line number {1}).", pCaseNumber, LineNumber))
                                Else
                                    ' There is one record per case ID. The first line for a case
                                    ' sets its CaseNumber, Line and FileLine, and later lines only
                                    ' add amounts.
                                    If ImportPaymentRecords.Contains(pCaseID) = False Then
                                        ImportPaymentRecord = New cImportPaymentRecord(pCaseID, String.Format("{0} {1}", FileTypeName, "Testing"))
                                        ImportPaymentRecord.CaseNumber = pCaseNumber
                                        ImportPaymentRecord.Line = LineNumber
                                        ImportPaymentRecord.FileLine = ReadLineRecord
                                        ImportPaymentRecords.Add(ImportPaymentRecord)
                                    Else
                                        ImportPaymentRecord = ImportPaymentRecords.Item(pCaseID)
                                    End If
                                    Dim lImportPayment As cImportPayment = Nothing


                                    ' Each FeeType lookup is tried in turn against this line. A
                                    ' lookup whose column is absent from the layout sums to 0 and
                                    ' is skipped.
                                    If FeeTypeEnabled Then
                                        For Each Lookup In LookupsFeeType
                                            Dim lSum As Decimal = SumFeeType(Lookup.Code, FileRecordArray, LineNumber)
                                            ' Only positive sums are kept, so zero or negative fee
                                            ' amounts add neither a payment nor a total.
                                            If lSum > 0 Then
                                                ' Payments are keyed by fee type code, so repeated
                                                ' lines for the same case and fee type add into one
                                                ' payment. Example: two lines with FeeType3Amount of
                                                ' 5 and 7 give one payment of 12.
                                                If ImportPaymentRecord.ImportPayments.Contains(CIntFromObj(Lookup.Code)) = False Then
                                                    lImportPayment = New cImportPayment
                                                    lImportPayment.FeeType = CIntFromString(Lookup.Code)
                                                    lImportPayment.PaymentAmount = lSum
                                                    ImportPaymentRecord.ImportPayments.Add(lImportPayment)
                                                Else
                                                    With ImportPaymentRecord.ImportPayments.Item(CIntFromObj(Lookup.Code))
                                                        .PaymentAmount += lSum
                                                    End With
                                                End If
                                                ' A fee type whose lookup description is "Non-Case"
                                                ' still gets a payment but is left out of the case
                                                ' total. Example: fee 2 = 10 (Non-Case) and fee 3 =
                                                ' 5 give a total of 5.
                                                If String.Compare(Lookup.Description, "Non-Case", StringComparison.OrdinalIgnoreCase) <> 0 Then
                                                    ImportPaymentRecord.TotalPaymentAmount += lSum
                                                End If
                                            End If

                                        Next
                                    Else  'No fee type then create just one detail record for the case for the total amount
                                        ' A later line for the same case adds to the total; no
                                        ' payment item is created here.
                                        ImportPaymentRecord.TotalPaymentAmount += SumFeeType("-1", FileRecordArray, LineNumber)
                                    End If

                                    ImportPaymentRecord = Nothing


                                End If


                            Else    'Missing casenumber
                                ValidateSB.AppendLine(String.Format("Line number {0} is missing its casenumber.", LineNumber))
                            End If
                            Array.Clear(FileRecordArray, 0, FileRecordArray.Length)
                            Array.Resize(FileRecordArray, 0)
                            FileRecordArray = Nothing
                        Else
                            ' Fixed-width lines may also carry a citation number, which is used
                            ' when the case number finds no case.
                            Dim pCaseNumber As String = FindFieldValue("CaseNumber", ReadLineRecord)
                            Dim pCitationNumber As String = FindFieldValue("CitationNumber", ReadLineRecord)
                            ' A blank case number skips the line without a message, unlike the
                            ' delimited path.
                            If pCaseNumber.Length > 0 Then
                                Dim pCaseID As Integer = cCase.CaseIDByCaseNumber(pCaseNumber)
                                If pCaseID <= 0 Then
                                    ' The citation lookup runs only after a non-empty case number
                                    ' fails. On success, the record takes the case's stored number
                                    ' instead of the one in the file.
                                    pCaseID = cCase.CaseIDByCitationNumber(pCitationNumber)
                                    If pCaseID <= 0 Then
                                        ValidateSB.AppendLine(String.Format("CaseNumber {0} does not exist (Line number {1}).", pCaseNumber, LineNumber))
                                    Else
                                        pCaseNumber = cCase.CaseNumberFromCaseID(pCaseID)
                                    End If
                                End If
                                If pCaseID > 0 Then
                                    ' Whichever lookup found the case, a case number of "0" is
                                    ' replaced with the case's stored number before it is kept.
                                    If pCaseNumber.Trim.Length = 0 OrElse String.Compare(pCaseNumber, "0", True) = 0 Then
                                        pCaseNumber = cCase.CaseNumberFromCaseID(pCaseID)
                                    End If
                                    If ImportPaymentRecords.Contains(pCaseID) = False Then
                                        ImportPaymentRecord = New cImportPaymentRecord(pCaseID, String.Format("{0} {1}", FileTypeName, "Testing"))
                                        ImportPaymentRecord.CaseNumber = pCaseNumber
                                        ImportPaymentRecord.CitationNumber = pCitationNumber
                                        ImportPaymentRecord.Line = LineNumber
                                        ' Comments, citation number and file line come only from
                                        ' the first line for the case.
                                        ImportPaymentRecord.Comments = FindFieldValue("Comments", ReadLineRecord)

                                        ImportPaymentRecord.FileLine = ReadLineRecord


                                        ImportPaymentRecords.Add(ImportPaymentRecord)
                                    Else
                                        ImportPaymentRecord = ImportPaymentRecords.Item(pCaseID)
                                    End If
                                    Dim lImportPayment As cImportPayment = Nothing


                                    If FeeTypeEnabled Then
                                        For Each Lookup In LookupsFeeType
                                            ' Fixed-width fee amounts are read as written, with no
                                            ' implied-cents scaling, unlike the total amount
                                            ' below.
                                            Dim pAmount As Decimal = CDecFromObj(FindFieldValue(String.Format("FeeType{0}Amount", Lookup.Code), ReadLineRecord))
                                            If pAmount > 0 Then
                                                If ImportPaymentRecord.ImportPayments.Contains(CIntFromObj(Lookup.Code)) = False Then
                                                    lImportPayment = New cImportPayment
                                                    lImportPayment.FeeType = CIntFromString(Lookup.Code)
                                                    lImportPayment.PaymentAmount = pAmount
                                                    ImportPaymentRecord.ImportPayments.Add(lImportPayment)
                                                Else
                                                    With ImportPaymentRecord.ImportPayments.Item(CIntFromObj(Lookup.Code))
                                                        .PaymentAmount += pAmount
                                                    End With
                                                End If
                                                If String.Compare(Lookup.Description, "Non-Case", StringComparison.OrdinalIgnoreCase) <> 0 Then
                                                    ImportPaymentRecord.TotalPaymentAmount += pAmount
                                                End If

                                            End If

                                        Next
                                    Else  'No fee type then create just one detail record for the case for the total amount
                                        Dim lTotalPaymentAmount As String = FindFieldValue("Amount", ReadLineRecord)

                                        Dim pTotalPaymentAmount As Decimal = 0
                                        ' A total without a decimal point is read as cents:
                                        ' "001250" becomes 12.50, while "12.50" stays 12.50. A
                                        ' zero or unreadable value without a point stays 0.
                                        If Not lTotalPaymentAmount.Contains(".") Then
                                            If CDecFromObj(lTotalPaymentAmount) > 0 Then
                                                pTotalPaymentAmount = CDecFromObj(lTotalPaymentAmount) / 100
                                            End If
                                        Else
                                            pTotalPaymentAmount = CDecFromObj(lTotalPaymentAmount)
                                        End If
                                        ImportPaymentRecord.TotalPaymentAmount += pTotalPaymentAmount
                                        ' One payment per case carries the amounts of its lines with the
                                        ' first line's reference number and payment type; its FeeType stays
                                        ' -1, so a later line adds to it.
                                        If ImportPaymentRecord.ImportPayments.Contains(-1) Then
                                            ImportPaymentRecord.ImportPayments.Item(-1).PaymentAmount += pTotalPaymentAmount
                                        Else
                                            lImportPayment = New cImportPayment
                                            lImportPayment.PaymentAmount = pTotalPaymentAmount
                                            lImportPayment.ReferenceNumber = FindFieldValue("ReferenceNumber", ReadLineRecord)
                                            lImportPayment.PaymentType = FindFieldValue("PaymentType", ReadLineRecord)
                                            ImportPaymentRecord.ImportPayments.Add(lImportPayment)
                                        End If

                                    End If

                                    ImportPaymentRecord = Nothing


                                End If


                            End If

                        End If
                    End If
                    LineNumber += 1
                Loop

            End Using
        Else 'We have file stream passed to this routine
        ' The stream path has no fixed-width branch and skips the file, delimiter and party
        ' checks. Lines are split and grouped as in the delimited file path, with the same
        ' fee-type and total rules.
        Using FileReader As New StreamReader(pStream)
            Do While Not FileReader.EndOfStream
                Dim ReadLineRecord As String = FileReader.ReadLine
                If (Not (SkipFirstLine And LineNumber = 1)) AndAlso ReadLineRecord.Length > 0 Then
                    If String.Compare(Delimeter, "tab", StringComparison.OrdinalIgnoreCase) = 0 Then
                        FileRecordArray = ReadLineRecord.Split(vbTab)
                    ElseIf String.Compare(Delimeter, "pipe", StringComparison.OrdinalIgnoreCase) = 0 Then
                        FileRecordArray = ReadLineRecord.Split("|")
                    Else
                        FileRecordArray = ReadLineRecord.Split(Delimeter.ToCharArray)
                    End If
                    ' As in the file path, a layout without CaseNumber makes this index throw.
                    Dim pCaseNumber As String = FileRecordArray(FindRecordPosition("CaseNumber"))

                    If pCaseNumber.Length > 0 Then
                        Dim pCaseID As Integer = cCase.CaseIDByCaseNumber(pCaseNumber)
                        If pCaseID <= 0 Then
                            ValidateSB.AppendLine(String.Format("CaseNumber {0} does not exist (Line number {1}).", pCaseNumber, LineNumber))
                        Else
                            If ImportPaymentRecords.Contains(pCaseID) = False Then
                                ImportPaymentRecord = New cImportPaymentRecord(pCaseID, String.Format("{0} {1}", FileTypeName, "Testing"))
                                ImportPaymentRecord.CaseNumber = pCaseNumber
                                ImportPaymentRecord.Line = LineNumber
                                ImportPaymentRecord.FileLine = ReadLineRecord
                                ImportPaymentRecords.Add(ImportPaymentRecord)
                            Else
                                ImportPaymentRecord = ImportPaymentRecords.Item(pCaseID)
                            End If
                            Dim lImportPayment As cImportPayment = Nothing

                            If FeeTypeEnabled Then
                                For Each Lookup In LookupsFeeType
                                    Dim lSum As Decimal = SumFeeType(Lookup.Code, FileRecordArray, LineNumber)
                                    If lSum > 0 Then
                                        If ImportPaymentRecord.ImportPayments.Contains(CIntFromObj(Lookup.Code)) = False Then
                                            lImportPayment = New cImportPayment
                                            lImportPayment.FeeType = CIntFromString(Lookup.Code)
                                            lImportPayment.PaymentAmount = lSum
                                            ImportPaymentRecord.ImportPayments.Add(lImportPayment)
                                        Else
                                            With ImportPaymentRecord.ImportPayments.Item(CIntFromObj(Lookup.Code))
                                                .PaymentAmount += lSum
                                            End With
                                        End If
                                        If String.Compare(Lookup.Description, "Non-Case", StringComparison.OrdinalIgnoreCase) <> 0 Then
                                            ImportPaymentRecord.TotalPaymentAmount += lSum
                                        End If
                                    End If

                                Next
                            Else  'No fee type then create just one detail record for the case for the total amount
                                ImportPaymentRecord.TotalPaymentAmount += SumFeeType("-1", FileRecordArray, LineNumber)
                            End If

                            ImportPaymentRecord = Nothing


                        End If


                    Else    'Missing casenumber
                        ValidateSB.AppendLine(String.Format("Line number {0} is missing its casenumber.", LineNumber))
                    End If
                    Array.Clear(FileRecordArray, 0, FileRecordArray.Length)
                    Array.Resize(FileRecordArray, 0)
                    FileRecordArray = Nothing
                End If
                LineNumber += 1
            Loop

        End Using
        End If
        ' Messages from both paths end up in the one builder returned here.
        Return ValidateSB
    End Function


#End Region

#Region "Constructor"
    ''' <summary>
    ''' Either constructor parses the format at once, so the properties are set before ValidateFile
    ''' runs. A Nothing argument makes LoadSetting throw NullReferenceException.
    ''' </summary>
    Public Sub New(pLookup As cLookup)
        _lookup = pLookup
        LoadSetting()
    End Sub

    Public Sub New(pcSetting As cSetting)
        _Setting = pcSetting
        LoadSetting()
    End Sub
#End Region

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposing the collection disposes each cImportPaymentRecord in it; clearing the
                ' layout leaves no columns for a later call.
                If _ImportPaymentRecords IsNot Nothing Then
                    _ImportPaymentRecords.Dispose()
                End If
                ListFileLayout.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
