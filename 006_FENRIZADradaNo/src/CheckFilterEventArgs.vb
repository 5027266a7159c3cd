Imports System
Imports System.ComponentModel

''' <summary>
''' Passed to handlers that decide whether one value, shown as Text, is kept by a list filter.
''' </summary>
<Description("Event fired to check a filter value")> _
Public Class CheckFilterEventArgs
    Inherits EventArgs

    Private _Value As Object
    Private _Text As String
    ''' <summary>
    ''' Defaults to True, so an item stays included unless a handler sets Include to False.
    ''' </summary>
    Private _Include As Boolean = True

    ''' <summary>
    ''' Determine the value of the object to check to see if it is included or not
    ''' </summary>
    <Description("Determine the value of the object to check to see if it is included or not")> _
    Public ReadOnly Property Value() As Object
        Get
            Return _Value
        End Get
    End Property

    ''' <summary>
    ''' Text to Display
    ''' </summary>
    <Description("Text to Display")> _
    Public ReadOnly Property Text As String
        Get
            Return _Text
        End Get
    End Property

    ''' <summary>
    ''' Determine if this should be included or not
    ''' </summary>
    <Description("Determine if this should be included or not")> _
    Public Property Include() As Boolean
        Get
            Return _Include
        End Get
        Set(ByVal Value As Boolean)
            _Include = Value
        End Set
    End Property

    ''' <summary>
    ''' Value and Text are fixed here; handlers can only change Include.
    ''' </summary>
    Public Sub New(ByVal pValue As Object, ByVal psDisplayText As String)
        MyBase.New()
        _Value = pValue
        _Text = psDisplayText
    End Sub
End Class
