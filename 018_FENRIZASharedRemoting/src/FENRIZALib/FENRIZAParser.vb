' FENRIZALib: the parser that fills texts (docket
' texts, e-mail subjects, questions) and checks conditions from an object's values. A
' [Name] or [Child.Name] (or {{Name}}) in Text is replaced by that value of OwnerObject; Eval also computes
' the result as an expression (comparisons, arithmetic, AND/OR, IIF, LEN ...).
Imports System.Text.RegularExpressions

Namespace FENRIZALib

    Public Class FENRIZAParser
        Implements IDisposable

        Private Shared ReadOnly _Token As New Regex("\{\{(?<p>[A-Za-z_][A-Za-z0-9_]*(\.[A-Za-z_][A-Za-z0-9_]*)*)\}\}|\[(?<p>[A-Za-z_][A-Za-z0-9_]*(\.[A-Za-z_][A-Za-z0-9_]*)*)\]")
        Private ReadOnly _Strict As Boolean
        Private ReadOnly _KeepUnknown As Boolean

        Public Property Text As String = ""
        Public Property OwnerObject As Object
        ''' <summary>The key of the object last checked with this parser (set by its owner).</summary>
        Public Property LastKey As String = ""
        ''' <summary>How many names the last Run or Eval could not read.</summary>
        Public ReadOnly Property ErrorCount As Integer

        ''' <param name="pStrict">A name the object does not have is an error, else it reads as empty.</param>
        ''' <param name="pKeepUnknown">A name the object does not have stays in the text as written.</param>
        Public Sub New(Optional ByVal pStrict As Boolean = False, Optional ByVal pKeepUnknown As Boolean = False)
            _Strict = pStrict
            _KeepUnknown = pKeepUnknown
        End Sub

        ''' <summary>The value at a dotted path from the object; pFound is False when a step is missing.</summary>
        Public Shared Function GetPathValue(ByVal pObject As Object, ByVal pPath As String, ByRef pFound As Boolean) As Object
            pFound = True
            Dim lValue As Object = pObject
            For Each lPart As String In pPath.Split("."c)
                If lValue Is Nothing Then Return Nothing
                Dim lItem = TryCast(lValue, FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                If lItem IsNot Nothing Then
                    If Not lItem.FieldExists(lPart) Then pFound = False : Return Nothing
                    lValue = lItem.FieldByName(lPart)
                Else
                    Dim lProp = lValue.GetType.GetProperty(lPart, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                    If lProp Is Nothing OrElse lProp.GetIndexParameters.Length > 0 Then pFound = False : Return Nothing
                    lValue = lProp.GetValue(lValue, Nothing)
                End If
            Next
            Return lValue
        End Function

        Private Function Fill(ByRef pError As Boolean, ByVal pForExpression As Boolean) As String
            Dim lError As Boolean = False
            Dim lResult As String = _Token.Replace(If(Text, ""), Function(m)
                                                                      Dim lFound As Boolean
                                                                      Dim lValue As Object = GetPathValue(OwnerObject, m.Groups("p").Value, lFound)
                                                                      If Not lFound Then
                                                                          _ErrorCount += 1
                                                                          If _Strict Then lError = True
                                                                          If _KeepUnknown Then Return m.Value
                                                                      End If
                                                                      If Not pForExpression Then
                                                                          If TypeOf lValue Is Date AndAlso CDate(lValue).TimeOfDay = TimeSpan.Zero Then Return CDate(lValue).ToShortDateString
                                                                          Return Conversion.CStrFromObj(lValue)
                                                                      End If
                                                                      If lValue Is Nothing OrElse TypeOf lValue Is DBNull Then Return "NULL"
                                                                      If TypeOf lValue Is Boolean Then Return If(CBool(lValue), "TRUE", "FALSE")
                                                                      If TypeOf lValue Is Date Then Return "#" & CDate(lValue).ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
                                                                      If TypeOf lValue Is String OrElse TypeOf lValue Is Char Then Return "'" & lValue.ToString.Replace("'", "''") & "'"
                                                                      Return Convert.ToString(lValue, Globalization.CultureInfo.InvariantCulture)
                                                                  End Function)
            pError = pError OrElse lError
            Return lResult
        End Function

        ''' <summary>Text with each [Name] replaced by the owner's value; pError is set when a name cannot be read.</summary>
        Public Function Run(Optional ByRef pError As Boolean = False, Optional ByVal pTrim As Boolean = True) As String
            pError = False
            _ErrorCount = 0
            Try
                Dim lResult As String = Fill(pError, False)
                Return If(pTrim, lResult.Trim, lResult)
            Catch ex As Exception
                pError = True
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' The value of Text: the object at the path when Text is only a name, else the computed
        ''' expression. Nothing, with the reason in pErrorMessage, when it cannot be computed.
        ''' </summary>
        Public Function Eval(ByVal pThrow As Boolean, ByRef pErrorMessage As String, ByVal pDefault As Object) As Object
            pErrorMessage = ""
            _ErrorCount = 0
            Dim lText As String = If(Text, "").Trim
            Try
                Dim lFound As Boolean
                If Regex.IsMatch(lText, "^[A-Za-z_][A-Za-z0-9_.]*$") Then
                    Dim lValue As Object = GetPathValue(OwnerObject, lText, lFound)
                    If lFound Then Return lValue
                End If
                Dim lError As Boolean
                Dim lExpression As String = Fill(lError, True)
                If lError Then Throw New ArgumentException("Unknown name in """ & lText & """")
                Using lTable As New DataTable
                    Return lTable.Compute(lExpression, "")
                End Using
            Catch ex As Exception When Not pThrow
                pErrorMessage = ex.Message
                Return pDefault
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            OwnerObject = Nothing
        End Sub
    End Class

End Namespace
