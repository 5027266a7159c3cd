' Part of FENRIZA.Shared that FENRIZA.DradaNo calls: cached property getters by name.
Imports System.Reflection

Namespace FENRIZA.Shared

    Public Delegate Function FastPropertyGetHandler(ByVal target As Object) As Object

    Public NotInheritable Class DynamicCalls
        ''' <summary>A getter for the property, called on the object handed to it.</summary>
        Public Shared Function GetPropertyGetter(ByVal pProperty As PropertyInfo) As FastPropertyGetHandler
            Return Function(target) pProperty.GetValue(target, Nothing)
        End Function
    End Class

End Namespace
