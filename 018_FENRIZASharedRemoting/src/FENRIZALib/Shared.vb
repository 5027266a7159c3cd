' FENRIZALib: the shared helpers its callers use
' (FENRIZALib.Shared / FENRIZALib.[Shared], FENRIZALib.StringUtils, FENRIZALib.ErrorUtils and
' the like).
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Xml.Serialization

Namespace FENRIZALib

    Public NotInheritable Class [Shared]

        Public Shared Function GetString(ByVal pValue As Object, Optional ByVal pDefault As String = "") As String
            Return StringUtils.GetString(pValue, pDefault)
        End Function

        ''' <summary>A property (or field) of any object by name; Nothing when it has none. Setting converts the value to the property's type.</summary>
        Public Shared Property FieldByName(ByVal pObject As Object, ByVal pName As String) As Object
            Get
                If pObject Is Nothing Then Return Nothing
                If TypeOf pObject Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then Return CType(pObject, FENRIZA.SharedRemoting.FENRIZABaseClassItem).FieldByName(pName)
                If TypeOf pObject Is DataRowView Then Return CType(pObject, DataRowView)(pName)
                If TypeOf pObject Is DataRow Then Return CType(pObject, DataRow)(pName)
                Dim lProp As PropertyInfo = pObject.GetType.GetProperty(pName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.IgnoreCase)
                If lProp IsNot Nothing AndAlso lProp.GetIndexParameters.Length = 0 Then Return lProp.GetValue(pObject, Nothing)
                Dim lField As FieldInfo = pObject.GetType.GetField(pName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.IgnoreCase)
                Return If(lField Is Nothing, Nothing, lField.GetValue(pObject))
            End Get
            Set(ByVal value As Object)
                If pObject Is Nothing Then Exit Property
                If TypeOf pObject Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then
                    CType(pObject, FENRIZA.SharedRemoting.FENRIZABaseClassItem).FieldByName(pName) = value
                    Exit Property
                End If
                Dim lProp As PropertyInfo = pObject.GetType.GetProperty(pName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.IgnoreCase)
                If lProp IsNot Nothing AndAlso lProp.CanWrite Then
                    lProp.SetValue(pObject, FilterDBNull(lProp.PropertyType, value), Nothing)
                Else
                    Dim lField As FieldInfo = pObject.GetType.GetField(pName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.IgnoreCase)
                    If lField IsNot Nothing Then lField.SetValue(pObject, FilterDBNull(lField.FieldType, value))
                End If
            End Set
        End Property

        Public Shared Function GetFirstInArray(ByVal pArray As IEnumerable) As Object
            If pArray Is Nothing Then Return Nothing
            For Each lItem As Object In pArray
                Return lItem
            Next
            Return Nothing
        End Function

        ''' <summary>The first attribute of that type on a type (or member); Nothing when it has none.</summary>
        Public Shared Function GetFirstAttributeFrom(ByVal pFrom As MemberInfo, ByVal pAttributeType As Type) As Object
            If pFrom Is Nothing Then Return Nothing
            Return GetFirstInArray(pFrom.GetCustomAttributes(pAttributeType, True))
        End Function

        ''' <summary>
        ''' The value as the given type (a Type, or a type's name or full name): Nothing and
        ''' DBNull become the type's empty value (0, "", False, Date.MinValue).
        ''' </summary>
        Public Shared Function FilterDBNull(ByVal pType As Object, ByVal pValue As Object) As Object
            Dim lType As Type = TryCast(pType, Type)
            If lType Is Nothing Then
                Dim lName As String = Conversion.CStrFromObj(pType)
                lType = If(Type.GetType(lName), Type.GetType("System." & lName))
            End If
            If lType Is Nothing Then Return If(TypeOf pValue Is DBNull, Nothing, pValue)
            lType = If(Nullable.GetUnderlyingType(lType), lType)
            Dim lEmpty As Boolean = pValue Is Nothing OrElse TypeOf pValue Is DBNull
            Select Case Type.GetTypeCode(lType)
                Case TypeCode.String : Return Conversion.CStrFromObj(pValue)
                Case TypeCode.Boolean : Return Conversion.CBoolFromObj(pValue)
                Case TypeCode.DateTime : Return Conversion.CDateFromObj(pValue)
                Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64, TypeCode.SByte
                    Return Convert.ChangeType(Conversion.CDecFromObj(pValue), lType)
            End Select
            If lEmpty Then Return Nothing
            Return pValue
        End Function

        Public Shared Function CBoolFromObj(ByVal pValue As Object) As Boolean
            Return Conversion.CBoolFromObj(pValue)
        End Function

        Public Shared Function ConvertStringToDBType(ByVal pTypeName As String) As DbType
            Return Conversion.ConvertStringToDBType(pTypeName)
        End Function

        ''' <summary>True for text of digits only, with an optional sign.</summary>
        Public Shared Function IsPlainInteger(ByVal pText As String) As Boolean
            Return Not String.IsNullOrEmpty(pText) AndAlso System.Text.RegularExpressions.Regex.IsMatch(pText.Trim, "^[+-]?\d+$")
        End Function

        ''' <summary>
        ''' Reads a typed date: m/d/yy(yy), m-d-yy(yy), mmddyy, mmddyyyy, or T for today with an
        ''' optional +/- number of days. Empty text (or only an empty mask's separators, "  /  /") is
        ''' Date.MinValue; unreadable text sets pInvalid.
        ''' </summary>
        Public Shared Function ParseDateString(ByVal pText As String, ByRef pInvalid As Boolean) As Date
            pInvalid = False
            Dim lText As String = If(pText, "").Trim
            If lText.Trim("/"c, "-"c, "."c, " "c) = "" Then Return Date.MinValue
            Dim lToday = System.Text.RegularExpressions.Regex.Match(lText, "^[Tt]\s*([+-]\s*\d+)?$")
            If lToday.Success Then Return Date.Today.AddDays(If(lToday.Groups(1).Success, CInt(lToday.Groups(1).Value.Replace(" ", "")), 0))
            Dim lResult As Date
            If IsPlainInteger(lText) AndAlso (lText.Length = 6 OrElse lText.Length = 8) Then
                If Date.TryParseExact(lText, If(lText.Length = 6, "MMddyy", "MMddyyyy"), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, lResult) Then Return lResult
            ElseIf Date.TryParse(lText.Replace("-", "/"), lResult) Then
                Return lResult
            End If
            pInvalid = True
            Return Date.MinValue
        End Function

        ''' <summary>A short code (base 36) that stays the same for the same place in the code an exception came from.</summary>
        Public Shared Function GetExceptionErrorCode(ByVal pException As Exception) As String
            If pException Is Nothing Then Return ""
            Return GetB36Code(pException.GetType.FullName & If(pException.StackTrace, ""))
        End Function

        ''' <summary>A short code (base 36 of a hash) that is the same for the same text.</summary>
        Public Shared Function GetB36Code(ByVal pText As String) As String
            Dim lHash As UInteger = 2166136261UI
            For Each lChar As Char In If(pText, "")
                lHash = CUInt((CULng(lHash Xor CUInt(AscW(lChar))) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return ErrorReportNumber.ToBase36(lHash)
        End Function

        Public Shared Function SerializeObjectToXML(ByVal pObject As Object, Optional ByVal pType As Type = Nothing) As String
            Using lWriter As New StringWriter
                Call New XmlSerializer(If(pType, pObject.GetType)).Serialize(lWriter, pObject)
                Return lWriter.ToString
            End Using
        End Function

        ''' <summary>The object an XML text holds; Nothing for empty text.</summary>
        Public Shared Function DeserializeXMLToObject(ByVal pXML As String, ByVal pType As Type) As Object
            If String.IsNullOrWhiteSpace(pXML) Then Return Nothing
            Using lReader As New StringReader(pXML)
                Return New XmlSerializer(pType).Deserialize(lReader)
            End Using
        End Function

        Public Shared Function OpenFENRIZAAppSettings(ByVal pPath As String) As FENRIZAAppSettings
            Return FENRIZAAppSettings.Open(pPath)
        End Function

        Public Shared Sub SaveFENRIZAAppSettings(ByVal pPath As String, ByVal pSettings As FENRIZAAppSettings)
            FENRIZAAppSettings.Save(pPath, pSettings)
        End Sub

    End Class

    ''' <summary>
    ''' The helpers that files importing FENRIZALib call without a class name. They are kept
    ''' apart from [Shared], whose CBoolFromObj would otherwise clash with Conversion's.
    ''' </summary>
    <HideModuleName()>
    Public Module SharedFunctions
        Public Property FieldByName(ByVal pObject As Object, ByVal pName As String) As Object
            Get
                Return [Shared].FieldByName(pObject, pName)
            End Get
            Set(ByVal value As Object)
                [Shared].FieldByName(pObject, pName) = value
            End Set
        End Property

        Public Function GetString(ByVal pValue As Object, Optional ByVal pDefault As String = "") As String
            Return StringUtils.GetString(pValue, pDefault)
        End Function

        Public Function GetTextWithin(ByVal pText As String, ByVal pStart As String, ByVal pEnd As String) As String()
            Return StringUtils.GetTextWithin(pText, pStart, pEnd)
        End Function

        Public Function FilterDBNull(ByVal pType As Object, ByVal pValue As Object) As Object
            Return [Shared].FilterDBNull(pType, pValue)
        End Function

        Public Function DeserializeXMLToObject(ByVal pXML As String, ByVal pType As Type) As Object
            Return [Shared].DeserializeXMLToObject(pXML, pType)
        End Function

        Public Function IsPlainInteger(ByVal pText As String) As Boolean
            Return [Shared].IsPlainInteger(pText)
        End Function

        Public Function GetFirstInArray(ByVal pArray As IEnumerable) As Object
            Return [Shared].GetFirstInArray(pArray)
        End Function
    End Module

    Public NotInheritable Class Numbers
        ''' <summary>True for text of digits only (no sign, point or spaces).</summary>
        Public Shared Function IsPureNumeric(ByVal pText As String) As Boolean
            Return Not String.IsNullOrEmpty(pText) AndAlso pText.All(Function(c) c >= "0"c AndAlso c <= "9"c)
        End Function
    End Class

    Public NotInheritable Class StringUtils

        ''' <summary>The value as text; pDefault for Nothing and DBNull.</summary>
        Public Shared Function GetString(ByVal pValue As Object, Optional ByVal pDefault As String = "") As String
            If pValue Is Nothing OrElse TypeOf pValue Is DBNull Then Return pDefault
            If TypeOf pValue Is Byte() Then Return Encoding.Default.GetString(CType(pValue, Byte()))
            Return pValue.ToString
        End Function

        ''' <summary>A byte count as B, KB, MB or GB.</summary>
        Public Shared Function FormatBytes(ByVal pBytes As Long) As String
            Dim lUnits As String() = {"B", "KB", "MB", "GB", "TB"}
            Dim lValue As Double = pBytes
            Dim i As Integer = 0
            Do While Math.Abs(lValue) >= 1024 AndAlso i < lUnits.Length - 1
                lValue /= 1024
                i += 1
            Loop
            Return lValue.ToString(If(i = 0, "0", "0.##")) & " " & lUnits(i)
        End Function

        ''' <summary>Every text found between pStart and the next pEnd.</summary>
        Public Shared Function GetTextWithin(ByVal pText As String, ByVal pStart As String, ByVal pEnd As String) As String()
            Dim lResult As New List(Of String)
            Dim lPos As Integer = 0
            Do
                Dim lBegin As Integer = If(pText, "").IndexOf(pStart, lPos, StringComparison.Ordinal)
                If lBegin < 0 Then Exit Do
                lBegin += pStart.Length
                Dim lFinish As Integer = pText.IndexOf(pEnd, lBegin, StringComparison.Ordinal)
                If lFinish < 0 Then Exit Do
                lResult.Add(pText.Substring(lBegin, lFinish - lBegin))
                lPos = lFinish + pEnd.Length
            Loop
            Return lResult.ToArray
        End Function

        ''' <summary>Doubles single quotes for a SQL string literal.</summary>
        Public Shared Function EscapeSQL(ByVal pText As String) As String
            Return If(pText, "").Replace("'", "''")
        End Function

    End Class

    Public NotInheritable Class ErrorUtils

        ''' <summary>Whether the exception, or one inside it, is a refused access.</summary>
        Public Shared Function IsAccessDenied(ByVal pException As Exception) As Boolean
            Return FindAccessDenied(pException) IsNot Nothing
        End Function

        Public Shared Function GetAccessDeniedMessage(ByVal pException As Exception) As String
            Dim lDenied As Exception = FindAccessDenied(pException)
            Return If(lDenied Is Nothing, "", lDenied.Message)
        End Function

        Private Shared Function FindAccessDenied(ByVal pException As Exception) As Exception
            Do While pException IsNot Nothing
                If TypeOf pException Is UnauthorizedAccessException OrElse TypeOf pException Is Security.SecurityException Then Return pException
                pException = pException.InnerException
            Loop
            Return Nothing
        End Function

    End Class

    Public NotInheritable Class FENRIZASystemInfo

        ''' <summary>The assembly's name, version and build date, for logs and error reports.</summary>
        Public Shared Function GetVersionInfo(ByVal pAssembly As Assembly) As String
            Dim lName As AssemblyName = pAssembly.GetName
            Return lName.Name & " v" & lName.Version.ToString & " (" & File.GetLastWriteTime(pAssembly.Location).ToString("yyyy-MM-dd") & ")"
        End Function

    End Class

    ''' <summary>
    ''' The number of an error report: the login it happened in (high 32 bits) and the second it
    ''' happened at, counted from 2000 (low 32 bits), in one value written in base 36.
    ''' </summary>
    Public Class ErrorReportNumber
        Private Const Digits As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Private Shared ReadOnly _Epoch As New Date(2000, 1, 1)

        Public ReadOnly Property LoginHistoryID As Integer
        Public ReadOnly Property ReportTime As Date

        Public Sub New(ByVal pLoginHistoryID As Integer)
            _LoginHistoryID = pLoginHistoryID
            _ReportTime = _Epoch.AddSeconds(Math.Floor((Date.Now - _Epoch).TotalSeconds))
        End Sub

        ''' <summary>Reads a number that ToBase36String wrote.</summary>
        Public Sub New(ByVal pBase36 As String)
            Dim lValue As Long = 0
            For Each lChar As Char In pBase36.ToUpperInvariant
                If Digits.IndexOf(lChar) < 0 Then Throw New FormatException(pBase36 & " is not a base 36 number.")
                lValue = lValue * 36 + Digits.IndexOf(lChar)
            Next
            _LoginHistoryID = CInt(lValue >> 32)
            _ReportTime = _Epoch.AddSeconds(lValue And &HFFFFFFFFL)
        End Sub

        Public ReadOnly Property LongValue As Long
            Get
                Return (CLng(Math.Max(LoginHistoryID, 0)) << 32) Or CLng((ReportTime - _Epoch).TotalSeconds)
            End Get
        End Property

        Public Function ToBase36String() As String
            Return ToBase36(CULng(LongValue))
        End Function

        Public Shared Function ToBase36(ByVal pValue As ULong) As String
            Dim sb As New StringBuilder
            Do
                sb.Insert(0, Digits(CInt(pValue Mod 36UL)))
                pValue \= 36UL
            Loop While pValue > 0
            Return sb.ToString
        End Function
    End Class

    ''' <summary>An entry of the program's log.</summary>
    Public Class FENRIZALogItem
        Public Property Message As String
        Public Property Exception As Exception
        Public Property ItemType As TraceEventType
        Public Property StackTrace As String
        Public Property ReportID As String
        Public Property Time As Date = Date.Now

        ''' <summary>The exception's full text (message and stack); "" without one.</summary>
        Public ReadOnly Property ExceptionText As String
            Get
                Return If(Exception Is Nothing, "", Exception.ToString)
            End Get
        End Property

        Public Sub New(ByVal pMessage As String, ByVal pException As Exception, ByVal pEventType As TraceEventType, ByVal pStackTrace As String, ByVal pReportID As String)
            Message = pMessage
            Exception = pException
            ItemType = pEventType
            StackTrace = pStackTrace
            ReportID = pReportID
        End Sub

        Public Overrides Function ToString() As String
            Return Time.ToString("G") & " " & ItemType.ToString & " " & ReportID & ": " & Message
        End Function
    End Class

    ''' <summary>A required search field was left empty; the message names it.</summary>
    Public Class FieldRequiredException
        Inherits ApplicationException
        Public Sub New(ByVal pMessage As String)
            MyBase.New(pMessage)
        End Sub
    End Class

    Public NotInheritable Class ObjectFactory
        ''' <summary>A new object of the named class, looked for in the loaded assemblies (any case); Nothing when there is none.</summary>
        Public Shared Function Create(ByVal pClassName As String) As Object
            For Each lAssembly As Assembly In AppDomain.CurrentDomain.GetAssemblies
                Dim lType As Type
                Try
                    lType = lAssembly.GetTypes.FirstOrDefault(Function(t) String.Equals(t.Name, pClassName, StringComparison.OrdinalIgnoreCase) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing)
                Catch ex As ReflectionTypeLoadException
                    Continue For
                End Try
                If lType IsNot Nothing Then Return Activator.CreateInstance(lType)
            Next
            Return Nothing
        End Function
    End Class

End Namespace
