' FENRIZALib: the conversions its callers use
' (FENRIZALib.Conversion.CIntFromObj and the like). Nothing, DBNull and text that does not
' parse give the type's empty value instead of an error.
Imports System.Globalization

Namespace FENRIZALib

    Public Module Conversion

        Private Function IsEmpty(ByVal pValue As Object) As Boolean
            ' A string of only spaces counts as empty as well, so "  " converts to 0, False or
            ' Date.MinValue.
            Return pValue Is Nothing OrElse TypeOf pValue Is DBNull OrElse (TypeOf pValue Is String AndAlso CStr(pValue).Trim.Length = 0)
        End Function

        Public Function CDecFromObj(ByVal pValue As Object) As Decimal
            If IsEmpty(pValue) Then Return 0D
            ' True gives 1 and False 0, the same truth test CBoolFromObj applies later.
            If TypeOf pValue Is Boolean Then Return If(CBool(pValue), 1D, 0D)
            ' Numeric values convert directly; strings, dates and chars go through the text parse,
            ' so the char "5" gives 5 while a Date usually parses to 0.
            If TypeOf pValue Is IConvertible AndAlso Not TypeOf pValue Is String AndAlso Not TypeOf pValue Is Date AndAlso Not TypeOf pValue Is Char Then
                Return Convert.ToDecimal(pValue, CultureInfo.InvariantCulture)
            End If
            Return CDecFromString(pValue.ToString)
        End Function

        Public Function CDecFromString(ByVal pValue As String) As Decimal
            Dim lResult As Decimal
            If pValue Is Nothing Then Return 0D
            ' The current culture is tried before the invariant one; text neither can read, such
            ' as "abc", gives 0.
            If Decimal.TryParse(pValue.Trim, NumberStyles.Any, CultureInfo.CurrentCulture, lResult) Then Return lResult
            If Decimal.TryParse(pValue.Trim, NumberStyles.Any, CultureInfo.InvariantCulture, lResult) Then Return lResult
            Return 0D
        End Function

        ''' <summary>Whole number from any value; fractions are cut off, values out of range give 0.</summary>
        Public Function CIntFromObj(ByVal pValue As Object) As Integer
            Dim lValue As Decimal = CDecFromObj(pValue)
            ' The range check comes before truncating, so 3000000000 gives 0 instead of an
            ' overflow.
            If lValue > Integer.MaxValue OrElse lValue < Integer.MinValue Then Return 0
            ' Decimal.Truncate cuts toward zero before CInt, so 3.9 gives 3 and -3.9 gives -3
            ' instead of being rounded.
            Return CInt(Decimal.Truncate(lValue))
        End Function

        Public Function CIntFromString(ByVal pValue As String) As Integer
            Return CIntFromObj(pValue)
        End Function

        Public Function CInt16FromObj(ByVal pValue As Object) As Short
            Dim lValue As Decimal = CDecFromObj(pValue)
            If lValue > Short.MaxValue OrElse lValue < Short.MinValue Then Return 0
            Return CShort(Decimal.Truncate(lValue))
        End Function

        Public Function CLngFromObj(ByVal pValue As Object) As Long
            Dim lValue As Decimal = CDecFromObj(pValue)
            If lValue > Long.MaxValue OrElse lValue < Long.MinValue Then Return 0
            Return CLng(Decimal.Truncate(lValue))
        End Function

        Public Function CStrFromObj(ByVal pValue As Object) As String
            If pValue Is Nothing OrElse TypeOf pValue Is DBNull Then Return ""
            Return pValue.ToString
        End Function

        Public Function StringFromObject(ByVal pValue As Object) As String
            Return CStrFromObj(pValue)
        End Function

        ''' <summary>True for True, non-zero numbers and the texts True/Yes/Y/T/On/-1/1; False otherwise.</summary>
        Public Function CBoolFromObj(ByVal pValue As Object) As Boolean
            If IsEmpty(pValue) Then Return False
            If TypeOf pValue Is Boolean Then Return CBool(pValue)
            If TypeOf pValue Is String Then
                Select Case CStr(pValue).Trim.ToUpperInvariant
                    ' These texts are matched ignoring case and spaces; any other text falls
                    ' through to the number test.
                    Case "TRUE", "YES", "Y", "T", "ON" : Return True
                    Case "FALSE", "NO", "N", "F", "OFF" : Return False
                End Select
            End If
            ' "1", "-1" and "2" are all True here, while unreadable text such as "maybe" parses to
            ' 0 and is False; a Char such as "Y" is not a String and also ends here as False.
            Return CDecFromObj(pValue) <> 0D
        End Function

        ''' <summary>Date from a Date or date text; Date.MinValue when there is none.</summary>
        Public Function CDateFromObj(ByVal pValue As Object) As Date
            If IsEmpty(pValue) Then Return Date.MinValue
            If TypeOf pValue Is Date Then Return CDate(pValue)
            ' Only the DateTime part is kept and the offset is dropped.
            If TypeOf pValue Is DateTimeOffset Then Return CType(pValue, DateTimeOffset).DateTime
            Dim lResult As Date
            ' Current culture first, then invariant, as in CDecFromString.
            If Date.TryParse(pValue.ToString.Trim, CultureInfo.CurrentCulture, DateTimeStyles.None, lResult) Then Return lResult
            If Date.TryParse(pValue.ToString.Trim, CultureInfo.InvariantCulture, DateTimeStyles.None, lResult) Then Return lResult
            Return Date.MinValue
        End Function

        ''' <summary>The DbType for a .NET or SQL type name (Int32, int, String, varchar, ...); String when unknown.</summary>
        Public Function ConvertStringToDBType(ByVal pTypeName As String) As DbType
            ' Case is ignored and "system." is removed, so "System.Int32" and "int" both give
            ' Int32.
            Select Case If(pTypeName, "").Trim.ToLowerInvariant.Replace("system.", "")
                ' tinyint and byte map to Int16 here.
                Case "int16", "short", "smallint", "tinyint", "byte" : Return DbType.Int16
                Case "int32", "int", "integer" : Return DbType.Int32
                Case "int64", "long", "bigint" : Return DbType.Int64
                Case "decimal", "money", "numeric", "smallmoney" : Return DbType.Decimal
                Case "double", "float" : Return DbType.Double
                Case "single", "real" : Return DbType.Single
                Case "boolean", "bool", "bit" : Return DbType.Boolean
                Case "date" : Return DbType.Date
                Case "datetime", "smalldatetime", "datetime2" : Return DbType.DateTime
                Case "guid", "uniqueidentifier" : Return DbType.Guid
                Case "byte[]", "varbinary", "binary", "image" : Return DbType.Binary
                ' Unlisted names such as "datetimeoffset" or "xml" fall back to String.
                Case Else : Return DbType.String
            End Select
        End Function

        ''' <summary>Text read as a value of the type; Nothing when it cannot be.</summary>
        Public Function StringToTypedObject(ByVal pText As String, ByVal pType As Type) As Object
            Try
                ' A Nullable type is converted to its underlying type, so "12" with Integer? gives
                ' 12; empty text passes Nothing on to FilterDBNull.
                Return [Shared].FilterDBNull(pType, If(String.IsNullOrEmpty(pText), Nothing, Convert.ChangeType(pText, If(Nullable.GetUnderlyingType(pType), pType))))
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Return Nothing
            End Try
        End Function

        ''' <summary>The text as the type of that name (a System type such as "Int32" or "DateTime", or a full name).</summary>
        Public Function StringToTypedObject(ByVal pTypeName As String, ByVal pText As String) As Object
            ' The name is tried as given and then with "System." in front, both ignoring case, so
            ' "int32" finds Int32.
            Dim lType As Type = If(Type.GetType(pTypeName, False, True), Type.GetType("System." & pTypeName, False, True))
            ' The arguments come in the opposite order to the other overload; an unknown type name
            ' returns the text unchanged.
            Return If(lType Is Nothing, pText, StringToTypedObject(pText, lType))
        End Function

        ''' <summary>Names an object for messages: its type name and, for business objects, its ID.</summary>
        Public Function GetObjectName(ByVal pObject As Object) As String
            If pObject Is Nothing Then Return "(Nothing)"
            Dim lItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem = TryCast(pObject, FENRIZA.SharedRemoting.FENRIZABaseClassItem)
            ' Business objects are named by their type and their ID field with its value; other
            ' objects by their type and ToString.
            If lItem IsNot Nothing Then Return lItem.GetType.Name & " (" & lItem.IDFieldName & "=" & lItem.ID & ")"
            Return pObject.GetType.Name & " (" & pObject.ToString & ")"
        End Function

    End Module

End Namespace
