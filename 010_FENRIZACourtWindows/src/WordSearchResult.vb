' Holds the data for one text match: a start position and length, a highlight colour, and the TX
' Text Control TextFrame it belongs to. The class stores these values and has no behaviour of its
' own.
Imports TXTextControl

Public Class WordSearchResult
    ''' <summary>
    ''' Start and Length are stored as given, with no check that they are non-negative or fit the
    ''' text.
    ''' </summary>
    Private _Start As Integer
    Private _Length As Integer
    ''' <summary>
    ''' Highlight stays Color.Empty until it is assigned.
    ''' </summary>
    Private _Highlight As System.Drawing.Color
    ''' <summary>
    ''' Frame stays Nothing unless a caller sets it.
    ''' </summary>
    Private _Frame As TextFrame


    Public Property Start() As Integer
        Get
            Return _Start
        End Get
        Set(ByVal value As Integer)
            _Start = value
        End Set
    End Property
    Public Property Length() As Integer
        Get
            Return _Length
        End Get
        Set(ByVal value As Integer)
            _Length = value
        End Set
    End Property

    Public Property Highlight() As System.Drawing.Color
        Get
            Return _Highlight
        End Get
        Set(ByVal value As System.Drawing.Color)
            _Highlight = value
        End Set
    End Property

    Public Property Frame() As TextFrame
        Get
            Return _Frame
        End Get
        Set(ByVal value As TextFrame)
            _Frame = value
        End Set
    End Property


End Class
