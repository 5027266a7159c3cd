' FENRIZALib: the object-as-text helpers that the
' court controls call without a class name (a type's field check, an object saved to text and
' read back, as the template objects store their filters and lookup columns).
Imports System.Reflection

Namespace FENRIZALib

    <HideModuleName()>
    Public Module ObjectTextFunctions

        ''' <summary>True when the type has a public property or field of that name, in any case.</summary>
        Public Function FieldExists(ByVal pType As Type, ByVal pFieldName As String) As Boolean
            If pType Is Nothing OrElse String.IsNullOrEmpty(pFieldName) Then Return False
            Dim lFlags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.IgnoreCase
            Return pType.GetProperties(lFlags).Any(Function(p) String.Equals(p.Name, pFieldName, StringComparison.OrdinalIgnoreCase)) OrElse
                pType.GetField(pFieldName, lFlags) IsNot Nothing
        End Function

        ''' <summary>The object as XML text.</summary>
        Public Function SerializeObjectToText(ByVal pObject As Object) As String
            Return [Shared].SerializeObjectToXML(pObject)
        End Function

        ''' <summary>The object that XML text holds; Nothing for empty text.</summary>
        Public Function DeserializeObject(ByVal pText As String, ByVal pType As Type) As Object
            Return [Shared].DeserializeXMLToObject(pText, pType)
        End Function

    End Module

End Namespace
