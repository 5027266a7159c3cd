' Empties static, process-wide handler lists and dictionaries held by Infragistics types.
' ReleaserForm and ReleaserControl call InfragisticsCleaner.ClearEventBinding whenever a child
' control is added. That method asks each StaticPropertyHolder to remove the handlers stored in a
' private static event field. It then has AcessibleTextManagerCleaner empty three dictionaries of
' an internal singleton. The reflection lookups are done once, when the shared state initializes,
' and each clear reuses the cached FieldInfo, EventInfo and dictionary references.
Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Collections
Imports System.Collections.Specialized


Namespace CleaningServices
    ''' <summary>
    ''' Form counterpart of ReleaserControl: every control added directly to the form runs the full
    ''' static clearing in InfragisticsCleaner, so the cost grows with the number of children added.
    ''' </summary>
    Public Class ReleaserForm
        Inherits System.Windows.Forms.Form

        Public Sub New()
        End Sub

        Private Sub ReleaserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
            InfragisticsCleaner.ClearEventBinding()
        End Sub
    End Class

    ''' <summary>
    ''' Base of FENRIZAUserControl. Each added child control triggers a full clearing of static
    ''' bindings.
    ''' </summary>
    Public Class ReleaserControl
        Inherits System.Windows.Forms.UserControl
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Fires once for each direct child added, and the cleaner does its whole reflection pass
        ''' each time, so a control that receives five children clears the static bindings five
        ''' times.
        ''' </summary>
        Private Sub ReleaserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
            InfragisticsCleaner.ClearEventBinding()
        End Sub
    End Class


    Public Class InfragisticsCleaner

        ''' <summary>
        ''' Clears the ListDictionary instances exposed by the singleton behind the non-public
        ''' static Instance property of a type found by name. The dictionaries are fetched once and
        ''' held, so later clears empty the singleton's own collections in place.
        ''' </summary>
        Private Class AcessibleTextManagerCleaner

            Private Sub New(ByVal accessibleTextManagerType As Type, ByVal dictionaryPropertyNames As String())

                Dim instance As Object = accessibleTextManagerType.GetProperty("Instance", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing, Nothing)
                ' The upper bound is Length - 1, which gives one slot per name: the three names
                ' passed from the shared constructor give indices 0 to 2.
                dictionaries = New System.Collections.Specialized.ListDictionary(dictionaryPropertyNames.Length - 1) {}
                For i As Integer = 0 To dictionaryPropertyNames.Length - 1
                    dictionaries(i) = ReflectListDictionary(dictionaryPropertyNames(i), instance, accessibleTextManagerType)
                Next
            End Sub
            'specific code for cleaning acessible text manager
            Private Shared cleaner As AcessibleTextManagerCleaner
            Private dictionaries As ListDictionary()

            ''' <summary>
            ''' Runs before the first CleanDictionaries call, which comes from the first
            ''' ClearEventBinding, so the type search and the property reads happen only this once.
            ''' </summary>
            Shared Sub New()
                Dim stringProperties As String() = New String() {"SubclassList", "ControlList", "EditorList"}
                cleaner = New AcessibleTextManagerCleaner(GetAccesibleTextManagerType(), stringProperties)
            End Sub
            Public Shared Sub CleanDictionaries()

                For Each d As ListDictionary In cleaner.dictionaries
                    d.Clear()
                Next

            End Sub

            Private Shared Function ReflectListDictionary(ByVal propertyName As String, ByVal instance As Object, ByVal type As Type) As ListDictionary
                ' Reads a non-public instance property and returns it as a ListDictionary; the
                ' conversion from Object relies on the property holding that type.
                Return type.GetProperty(propertyName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(instance, Nothing)
            End Function


            ''' <summary>
            ''' Scans every type in the assembly that defines EditorWithMask and returns the first,
            ''' in GetTypes order, whose name contains AccessibleTextManager as a case-sensitive
            ''' substring; returns Nothing when none matches.
            ''' </summary>
            Private Shared Function GetAccesibleTextManagerType() As Type
                Dim asm As Assembly = Assembly.GetAssembly(GetType(Infragistics.Win.EditorWithMask))
                Dim types As Type() = asm.GetTypes()

                Dim accessibleTextManagerType As Type = Nothing
                For Each type As Type In types
                    If type.Name.IndexOf("AccessibleTextManager") <> -1 Then
                        accessibleTextManagerType = type
                        Exit For
                    End If
                Next
                Return accessibleTextManagerType
            End Function

        End Class

        'generic code for cleaning object that has a static constructor and doesn't release event codes
        Private Class StaticPropertyHolder
            ''' <summary>
            ''' field is the private static field behind the event. listFieldInfo is the "proxies"
            ''' instance field on the runtime type of that field's value, captured only if the value
            ''' was non-Nothing when the holder was built. eventInfo is the public event used to
            ''' remove handlers.
            ''' </summary>
            Private eventInfo As EventInfo
            Private field As FieldInfo
            Private listFieldInfo As FieldInfo

            Public Sub New(ByVal type As Type, ByVal delegateFieldName As String, ByVal eventName As String)
                field = type.GetField(delegateFieldName, BindingFlags.NonPublic Or BindingFlags.Static)
                If field.GetValue(Nothing) IsNot Nothing Then
                    listFieldInfo = field.GetValue(Nothing).[GetType]().GetField("proxies", BindingFlags.NonPublic Or BindingFlags.Instance)
                End If
                eventInfo = type.GetEvent(eventName)
            End Sub

            Public Sub ClearEvents()
                ' A stored Delegate is unwound one handler at a time through the event's remove
                ' accessor, with a Nothing target because the event is static; any other kind of
                ' value removes nothing here.
                Dim toReleaseDelegate As [Delegate] = TryCast(field.GetValue(Nothing), [Delegate])
                If toReleaseDelegate IsNot Nothing Then
                    For Each handler As [Delegate] In toReleaseDelegate.GetInvocationList()
                        eventInfo.RemoveEventHandler(Nothing, handler)
                    Next
                End If
                ' For a value whose type has a "proxies" list, each entry has its "method" and
                ' "targetRef" fields set to Nothing and its slot emptied, from the last index
                ' down, before the list is cleared.
                If listFieldInfo IsNot Nothing Then
                    Dim list As IList = TryCast(listFieldInfo.GetValue(Me.field.GetValue(Nothing)), IList)
                    For i As Integer = list.Count - 1 To 0 Step -1
                        list(i).[GetType]().GetField("method", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(list(i), Nothing)
                        list(i).[GetType]().GetField("targetRef", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(list(i), Nothing)
                        list(i) = Nothing
                    Next
                    list.Clear()
                End If
            End Sub
        End Class

        ''' <summary>
        ''' Built when InfragisticsCleaner's shared fields initialize: five holders, each pairing an
        ''' Infragistics type with the private static field behind one event and that event's public
        ''' name. The field, event and proxies lookups happen then, once.
        ''' </summary>
        Private Shared properyHolders As StaticPropertyHolder() = New StaticPropertyHolder() {New StaticPropertyHolder(GetType(Infragistics.Win.AppStyling.StyleManager), "styleChangedDelegate", "StyleChanged"),
                                    New StaticPropertyHolder(GetType(Infragistics.Win.Office2007ColorTable), "colorSchemeChanged", "ColorSchemeChanged"),
                                    New StaticPropertyHolder(GetType(Infragistics.Win.Office2007ColorSchemeChangedNotifier), "colorSchemeChanged", "ColorSchemeChanged"),
                                    New StaticPropertyHolder(GetType(Infragistics.Win.AppStyling.Runtime.RoleSelectionUI), "queryComponentRoleDelegate", "QueryComponentRole"),
                                    New StaticPropertyHolder(GetType(Infragistics.Win.XPThemes), "themeChangedDelegate", "ThemeChanged")
                                    }

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Clears each holder's event bindings in array order, then the accessible text manager
        ''' dictionaries.
        ''' </summary>
        Public Shared Sub ClearEventBinding()
            For Each holder As StaticPropertyHolder In properyHolders
                holder.ClearEvents()
            Next
            AcessibleTextManagerCleaner.CleanDictionaries()
        End Sub
    End Class
End Namespace
