' Validation of business objects before the screens save them: an item's problems (cValidation,
' one cValidationField a problem) come from the field defaults of its table (a required lookup
' left empty, a value outside the lookup group, text longer than its format allows).
Imports System.Runtime.CompilerServices

Namespace FENRIZA.Court.Business

    Public Enum eValidationLevel
        [Error] = 0
        Warning = 1
        Information = 2
    End Enum

    ''' <summary>One problem of an item: the field, its kind, how serious, and the text shown.</summary>
    Public Class cValidationField
        Public Property FieldName As String = ""
        Public Property Type As String = ""
        Public Property ValidationLevel As eValidationLevel = eValidationLevel.Error
        Public Property Message As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal pFieldName As String, ByVal pType As String, ByVal pMessage As String, Optional ByVal pLevel As eValidationLevel = eValidationLevel.Error)
            FieldName = pFieldName : Type = pType : Message = pMessage : ValidationLevel = pLevel
        End Sub
    End Class

    ''' <summary>The problems of one item; Key names the item in the message lists.</summary>
    Public Class cValidation
        Public Property Key As String = ""
        Public Property Item As FENRIZABaseClassItem
        Public ReadOnly Property Validations As New List(Of cValidationField)

        Public ReadOnly Property HasErrors As Boolean
            Get
                Return Validations.Any(Function(v) v.ValidationLevel = eValidationLevel.Error)
            End Get
        End Property

        Public Sub Add(ByVal pFieldName As String, ByVal pType As String, ByVal pMessage As String, Optional ByVal pLevel As eValidationLevel = eValidationLevel.Error)
            Validations.Add(New cValidationField(pFieldName, pType, pMessage, pLevel))
        End Sub

        Public Overrides Function ToString() As String
            Return Key & If(Validations.Count = 0, "", ": " & String.Join("; ", Validations.Select(Function(v) v.Message)))
        End Function
    End Class

    Public Module ValidationExtensions

        ''' <summary>
        ''' The item's problems against its table's field defaults. pParent and pPrefix name it in
        ''' the key (e.g. the case and "Charge 2"); pWarningsOnly reports problems as warnings.
        ''' </summary>
        <Extension>
        Public Function Validate(ByVal pItem As FENRIZABaseClassItem, ByVal pParent As Object, Optional ByVal pPrefix As String = "", Optional ByVal pWarningsOnly As Boolean = False, Optional ByVal pGlobals As cGlobal = Nothing) As cValidation
            Dim lResult As New cValidation With {.Item = pItem, .Key = If(String.IsNullOrEmpty(pPrefix), "", pPrefix & " ") & pItem.GetTableName.Substring(3) & If(pItem.IsNew, " (new)", " " & pItem.ID)}
            Dim lGlobals As cGlobal = If(pGlobals, CourtDataLayer.GlobalsShared)
            If lGlobals Is Nothing Then Return lResult
            Dim lLevel As eValidationLevel = If(pWarningsOnly, eValidationLevel.Warning, eValidationLevel.Error)
            For Each lDefault As cFieldDefault In lGlobals.FieldDefaults_GetByTablename(pItem.GetTableName)
                Dim lProperty As Reflection.PropertyInfo = pItem.GetType.GetProperty(lDefault.FieldName)
                If lProperty Is Nothing OrElse lProperty.GetIndexParameters.Length > 0 Then Continue For
                Dim lValue As Object = lProperty.GetValue(pItem, Nothing)
                Dim lText As String = If(lValue Is Nothing, "", CStr(lValue)).Trim
                Dim lEmpty As Boolean = lText = "" OrElse (TypeOf lValue Is Integer AndAlso CInt(lValue) = 0) OrElse (TypeOf lValue Is Date AndAlso CDate(lValue) = Date.MinValue)
                Dim lCaption As String = If(String.IsNullOrEmpty(lDefault.LookupCaption), lDefault.FieldName, lDefault.LookupCaption)
                If lDefault.IsRequired AndAlso lEmpty Then
                    lResult.Add(lDefault.FieldName, "Required", lCaption & " is required.", lLevel)
                ElseIf Not lEmpty AndAlso TypeOf lValue Is String AndAlso Not String.IsNullOrEmpty(lDefault.LookupGroup) AndAlso lGlobals.Lookups.LookupGroupExists(lDefault.LookupGroup) Then
                    If lGlobals.Lookups.GetByCode(lText, lDefault.LookupGroup) Is Nothing Then lResult.Add(lDefault.FieldName, "Lookup", lCaption & " '" & lText & "' is not in " & lDefault.LookupGroup & ".", lLevel)
                ElseIf Not lEmpty AndAlso TypeOf lValue Is String AndAlso Not String.IsNullOrEmpty(lDefault.FieldFormat) AndAlso lDefault.FieldFormat.Trim.All(Function(c) c = ">"c OrElse c = "&"c OrElse c = "#"c OrElse c = "A"c OrElse c = "9"c) Then
                    If lText.Length > lDefault.FieldFormat.Trim.Count(Function(c) c <> ">"c) Then lResult.Add(lDefault.FieldName, "Length", lCaption & " is longer than " & lDefault.FieldFormat.Trim.Count(Function(c) c <> ">"c) & " characters.", lLevel)
                End If
            Next
            Return lResult
        End Function

        ''' <summary>The problems of the collection's items (those with none left out).</summary>
        <Extension>
        Public Function Validate(ByVal pItems As IPTGBaseClassCollection, ByVal pParent As Object, Optional ByVal pPrefix As String = "", Optional ByVal pWarningsOnly As Boolean = False, Optional ByVal pGlobals As cGlobal = Nothing) As List(Of cValidation)
            Dim lResult As New List(Of cValidation)
            Dim n As Integer = 0
            For Each lItem As FENRIZABaseClassItem In CType(pItems, IEnumerable)
                n += 1
                If lItem.IsDeleted Then Continue For
                Dim lOne As cValidation = lItem.Validate(pParent, If(String.IsNullOrEmpty(pPrefix), "", pPrefix & " ") & "#" & n, pWarningsOnly, pGlobals)
                If lOne.Validations.Count > 0 Then lResult.Add(lOne)
            Next
            Return lResult
        End Function

    End Module

End Namespace
