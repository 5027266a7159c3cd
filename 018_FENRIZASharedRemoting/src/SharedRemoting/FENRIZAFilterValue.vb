' FENRIZA.SharedRemoting: the filter that lookup
' controls apply to a collection's items (Field, Value and how they compare). It is kept
' as XML in templates, so it serializes with XmlSerializer.
Imports System.ComponentModel
Imports FENRIZALib

Namespace FENRIZA.SharedRemoting

    ''' <summary>
    ''' The type converter lets a property grid show the filter as an expandable node, with Field,
    ''' Value, ComparisonType and CaseInsensitive beneath it.
    ''' </summary>
    <Serializable(), TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class FENRIZAFilterValue
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' Each setter below raises this event with its own property name on every assignment, even
        ''' when the new value equals the old one.
        ''' </summary>
        Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

        Private _Field As String
        Private _Value As String
        ''' <summary>
        ''' Starts at cEquals, which DoCompare handles in its Case Else branch, so a new filter
        ''' matches by exact ordinal equality.
        ''' </summary>
        Private _ComparisonType As ComparisonTypes = ComparisonTypes.cEquals
        Private _CaseInsensitive As Boolean

        Public Property Field As String
            Get
                Return _Field
            End Get
            Set(ByVal value As String)
                _Field = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Field"))
            End Set
        End Property

        Public Property Value As String
            Get
                Return _Value
            End Get
            Set(ByVal value As String)
                _Value = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
            End Set
        End Property

        Public Property ComparisonType As ComparisonTypes
            Get
                Return _ComparisonType
            End Get
            Set(ByVal value As ComparisonTypes)
                _ComparisonType = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("ComparisonType"))
            End Set
        End Property

        Public Property CaseInsensitive As Boolean
            Get
                Return _CaseInsensitive
            End Get
            Set(ByVal value As Boolean)
                _CaseInsensitive = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("CaseInsensitive"))
            End Set
        End Property

        ''' <summary>
        ''' Whether pValue passes the filter: it is compared with pCompareTo, or with Value when
        ''' pCompareTo is Nothing. Nothing and DBNull count as empty text.
        ''' </summary>
        Public Function DoCompare(ByVal pValue As Object, ByVal pCompareTo As Object) As Boolean
            Dim lLeft As String = Conversion.CStrFromObj(pValue)
            ' Only Nothing falls back to Value; a DBNull pCompareTo is not Nothing, so it is used
            ' as given and compares as empty text instead of as Value.
            Dim lRight As String = Conversion.CStrFromObj(If(pCompareTo, _Value))
            ' EqualsExact always compares case-sensitively, whatever CaseInsensitive says.
            Dim lIgnoreCase As Boolean = _CaseInsensitive AndAlso _ComparisonType <> ComparisonTypes.EqualsExact
            ' Upper-casing both sides with the invariant culture is what makes the Contains, Like
            ' and equality branches ignore case; for example, with Like and CaseInsensitive set,
            ' "smith" against "sm*" becomes "SMITH" Like "SM*", which is True.
            If lIgnoreCase Then
                lLeft = lLeft.ToUpperInvariant
                lRight = lRight.ToUpperInvariant
            End If
            Select Case _ComparisonType
                Case ComparisonTypes.ctNone
                    Return True
                Case ComparisonTypes.Contains
                    Return lLeft.Contains(lRight)
                Case ComparisonTypes.Like
                    ' lRight is the pattern here, so Value holds the wildcards of the Visual Basic
                    ' Like operator (* ? # and bracketed character lists).
                    Return lLeft Like lRight
                Case Else
                    Return String.Equals(lLeft, lRight, StringComparison.Ordinal)
            End Select
        End Function

        Public Overrides Function ToString() As String
            ' An empty Field gives empty text even when Value is set; otherwise, for example,
            ' Field "City", cEquals and Value "Oslo" give "City cEquals Oslo".
            Return If(String.IsNullOrEmpty(_Field), "", _Field & " " & _ComparisonType.ToString & " " & _Value)
        End Function

    End Class

End Namespace
