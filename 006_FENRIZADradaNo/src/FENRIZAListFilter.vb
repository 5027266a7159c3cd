' Holds zero or more FENRIZAFilterValue entries and renders them as text.
Imports FENRIZA.SharedRemoting
Imports System.Text

Public Class FENRIZAListFilter

    ''' <summary>
    ''' Backing array for FilterFields; it is stored and returned as is and may be Nothing.
    ''' </summary>
    Private _FitlerValues() As FENRIZAFilterValue

    ''' <summary>
    ''' Joins entries as Field=Value with commas between them. For example, fields A and B with
    ''' values 1 and x give "A=1,B=x". A Nothing or empty array yields "(Empty)".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder
        If Me.FilterFields IsNot Nothing Then
            For Each val As FENRIZA.SharedRemoting.FENRIZAFilterValue In Me.FilterFields
                If sb.Length > 0 Then
                    sb.Append(",")
                End If
                sb.Append(val.Field)
                sb.Append("=")
                sb.Append(val.Value)
            Next
        End If
        If sb.Length = 0 Then
            sb.Append("(Empty)")
        End If
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Zero or more filters
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FilterFields() As FENRIZA.SharedRemoting.FENRIZAFilterValue()
        Get
            Return _FitlerValues
        End Get
        Set(ByVal value As FENRIZA.SharedRemoting.FENRIZAFilterValue())
            _FitlerValues = value
        End Set
    End Property


End Class
