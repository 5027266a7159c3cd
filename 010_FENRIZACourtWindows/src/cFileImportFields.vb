''' <summary>
''' Turns text field definitions into templates and uses them to pull field values out of lines of
''' an import file. cImportFieldTemplate splits a "~"-separated definition into a name, a position
''' or label text, and an optional format. It keeps a start and length for fixed-length layouts or a
''' label to search for in hunt-and-seek layouts. cImportFieldTemplates holds the templates keyed by
''' field name. For one raw line, cFileLineField reads the value by column index, character position
''' or label search, then optionally reshapes it as a number or date, and cFileLineFields collects
''' those values. Templates must be built first, since each line field reads Index, Start, Length,
''' KeyText and Format from its template.
''' </summary>
Public Class cImportFieldTemplate
    Implements IDisposable
    ''' <summary>
    ''' Raw definition in the form "name~text~format"; only the first part is required.
    ''' </summary>
    Private FieldDef As String
    Private FileLayout As eFileLayout = eFileLayout.NOTSET
    Public FieldName As String = String.Empty
    Public FieldText As String = String.Empty
    Public Start As Integer = 0 'for fixed length layout
    Public Length As Integer = 0 'for fixed length layout
    Public KeyText As String = String.Empty 'For hunt and seek layout
    Public Value As String
    ''' <summary>
    ''' Zero-based column position, used as the index into the split line when the layout is
    ''' delimited.
    ''' </summary>
    Public Index As Integer = 0
    Public Format As String = String.Empty

    Public Sub New(ByVal pIndex As Integer, ByVal pFieldDef As String, ByVal peFileLayout As eFileLayout)
        FieldDef = pFieldDef
        Index = pIndex
        FileLayout = peFileLayout

        SetUp()
    End Sub

    ''' <summary>
    ''' Example for FIXEDLENGTH: "CaseNo:~10-8~" splits into "CaseNo:", "10-8" and "", giving
    ''' FieldName "CaseNo", FieldText "10-8" and an empty Format, and the "10" and "8" pass through
    ''' CIntFromString into Start and Length.
    ''' </summary>
    Private Sub SetUp()
        Dim dataFields() As String
        dataFields = Split(FieldDef, "~")
        ' Colons are stripped anywhere in the name and it is trimmed, because this string becomes
        ' the collection key.
        FieldName = dataFields(0).Replace(":", "").Trim
        If dataFields.Length > 1 Then FieldText = dataFields(1)
        If dataFields.Length > 2 Then Format = dataFields(2)
        Select Case FileLayout
            Case eFileLayout.FIXEDLENGTH
                ' FieldText needs a "-" between start and length; without one there is no second
                ' element and positions(1) fails.
                Dim positions() As String = Split(FieldText, "-")
                Start = CIntFromString(positions(0))
                Length = CIntFromString(positions(1))
                Array.Clear(positions, 0, positions.Length)
                Array.Resize(positions, 0)
                positions = Nothing
            Case eFileLayout.HUNTANDSEEK
                ' Unlike FieldName, the label keeps its colon and spacing, so the search matches
                ' the text exactly as written in the definition, e.g. KeyText "Case:" while
                ' FieldName is "Case".
                KeyText = dataFields(0) 'The first argument carries the label to hunt for
            ' Delimited fields need nothing parsed here; they are located by Index alone.
            Case eFileLayout.DELIMITED
            Case eFileLayout.NOTSET
        End Select
        Array.Clear(dataFields, 0, dataFields.Length)
        Array.Resize(dataFields, 0)
        dataFields = Nothing
    End Sub


#Region "IDisposable Support"
    ' To detect redundant calls.
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' Keyed by each template's FieldName; the parameterless NameObjectCollectionBase constructor
''' compares keys without regard to case.
''' </summary>
Public Class cImportFieldTemplates
    Inherits Collections.Specialized.NameObjectCollectionBase
    Implements IDisposable

    ''' <summary>
    ''' Each template is disposed before the base storage is emptied, so callers should not keep
    ''' using templates after Clear.
    ''' </summary>
    Public Shadows Sub Clear()
        For Each f As cImportFieldTemplate In Me
            f.Dispose()
        Next
        MyBase.BaseClear()
    End Sub
    ''' <summary>
    ''' The base enumerator yields keys; this one yields the stored values, which is why For Each
    ''' over the collection gets template objects.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator
        Return MyBase.BaseGetAllValues().GetEnumerator
    End Function
    Public Function GetKey(ByVal Index As Integer) As String
        Return MyBase.BaseGetKey(Index)
    End Function
    Public Sub Remove(ByVal Key As String)
        MyBase.BaseRemove(Key)
    End Sub
    Public Sub Remove(ByVal Index As Integer)
        MyBase.BaseRemoveAt(Index)
    End Sub
    ''' <summary>
    ''' True only when a non-Nothing value is stored under the key.
    ''' </summary>
    Public Function Exists(ByVal Key As String) As Boolean
        Dim obj As New Object
        Exists = Not MyBase.BaseGet(Key) Is Nothing
    End Function
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' BaseAdd accepts duplicate keys, so a second template with the same name is stored, but
    ''' lookup by name returns the first one added.
    ''' </summary>
    Public Sub Add(ByVal pcImportField As cImportFieldTemplate)
        MyBase.BaseAdd(pcImportField.FieldName, pcImportField)
    End Sub
    Default Public ReadOnly Property Item(ByVal Key As String) As cImportFieldTemplate
        Get
            Return (CType(MyBase.BaseGet(Key), cImportFieldTemplate))
        End Get
    End Property
    ''' <summary>
    ''' Index follows insertion order.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As cImportFieldTemplate
        Get
            Return (CType(MyBase.BaseGet(Index), cImportFieldTemplate))
        End Get
    End Property

#Region "IDisposable Support"
    ' To detect redundant calls.
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' Holds one value extracted from one file line using one template.
''' </summary>
Public Class cFileLineField
    Implements IDisposable
    Public Value As String = String.Empty
    Public FieldName As String = String.Empty


    ''' <summary>
    ''' FieldName is copied before the value is found, so the object can be keyed even when the
    ''' value comes out empty.
    ''' </summary>
    Public Sub New(ByVal peFileLayout As eFileLayout, ByVal pDelimeter As String, pFieldTemplate As cImportFieldTemplate, ByVal pFileLine As String)
        FieldName = pFieldTemplate.FieldName
        FindValue(peFileLayout, pDelimeter, pFieldTemplate, pFileLine)
    End Sub

    Private Sub FindValue(ByVal peFileLayout As eFileLayout, ByVal pDelimeter As String, ByVal pTemplate As cImportFieldTemplate, ByVal pFileLine As String)
        Select Case peFileLayout
            Case eFileLayout.DELIMITED
                ' Example: line "A|B|C", delimiter "|" and Index 1 give "B"; an Index past the
                ' last column throws.
                Dim data() As String = Split(pFileLine, pDelimeter)
                Me.Value = data(pTemplate.Index).Trim
                Array.Clear(data, 0, data.Length)
                Array.Resize(data, 0)
                data = Nothing
            Case eFileLayout.FIXEDLENGTH
                ' Start is zero-based and the line must be at least Start + Length characters
                ' long, or Substring throws.
                Me.Value = pFileLine.Substring(pTemplate.Start, pTemplate.Length).Trim
            Case eFileLayout.HUNTANDSEEK
                ' Example: KeyText "Case:" on "Case:123 Filed" gives keyPos 0, startPos 5, the
                ' next space at 8, so length 3 and Value "123".
                Dim keyPos As Integer = pFileLine.IndexOf(pTemplate.KeyText)
                If keyPos < 0 Then
                    Me.Value = String.Empty
                Else
                    Dim startPos As Integer = keyPos + pTemplate.KeyText.Length
                    ' The value must be followed by a space; at the end of the line IndexOf
                    ' returns -1, the length goes negative and Substring throws.
                    Dim length As Integer = pFileLine.IndexOf(" ", startPos) - startPos
                    Me.Value = pFileLine.Substring(startPos, length).Trim
                End If
            ' With no layout, Value stays empty but formatting below still runs.
            Case eFileLayout.NOTSET
        End Select
        ' A format starting with "NUM" means a number; any other non-empty format is read as a
        ' date picture and must be at least three characters long for the Substring test.
        If pTemplate.Format.Length > 0 Then
            If pTemplate.Format.Substring(0, 3) = "NUM" Then
                Me.Value = CreateNumberFromFormat(pTemplate.Format)
            Else
                Me.Value = CreateDateFromFormat(pTemplate.Format)
            End If
        End If
    End Sub

    Private Function CreateDateFromFormat(ByVal pFormat As String) As String
        ' The picture is matched character by character, so it must be exactly as long as the
        ' value; otherwise the short date string of Date's default value is returned.
        If pFormat.Length <> Me.Value.Length Then Return CDate(Nothing).ToShortDateString
        Dim y As String = String.Empty 'Year
        Dim m As String = String.Empty 'Month
        Dim d As String = String.Empty 'Day
        Dim e As String = String.Empty 'Hour 12 or 24
        Dim mnt As String = String.Empty 'Minute
        Dim s As String = String.Empty 'Second
        Dim j As String = String.Empty 'Jargon AM or PM
        Dim t As String = String.Empty 'Military Time

        ' Each picture letter copies the value's character at the same position, so "mmDDYYYY"
        ' against eight digits sends the first two to month, the next two to day and the last four
        ' to year.
        For i As Integer = 0 To pFormat.Length - 1
            Select Case pFormat.Substring(i, 1)
                Case "Y", "y"
                    y &= Me.Value.Substring(i, 1)
                ' Case matters here: lower "m" is month while upper "M" is minute; the other
                ' letters accept either case.
                Case "m"
                    m &= Me.Value.Substring(i, 1)
                Case "D", "d"
                    d &= Me.Value.Substring(i, 1)
                Case "M"
                    mnt &= Me.Value.Substring(i, 1)
                Case "h", "H"
                    e &= Me.Value.Substring(i, 1)
                Case "s", "S"
                    s &= Me.Value.Substring(i, 1)
                Case "T"
                    t &= Me.Value.Substring(i, 1)
                Case "J"
                    j &= Me.Value.Substring(i, 1)
            End Select
        Next

        'Validate date
        If CIntFromString(y) = 0 Then Return CDate(Nothing).ToShortDateString
        ' Month must fall between 1 and 12 and day between 1 and 31, otherwise the default date
        ' string is returned.
        If CIntFromString(m) = 0 Then Return CDate(Nothing).ToShortDateString
        If CIntFromString(m) < 1 Or CIntFromString(m) > 12 Then Return CDate(Nothing).ToShortDateString
        If CIntFromString(d) = 0 Then Return CDate(Nothing).ToShortDateString
        If CIntFromString(d) < 1 Or CIntFromString(d) > 31 Then Return CDate(Nothing).ToShortDateString
        ' Zero hour, minute or second parts are emptied, which, together with the check below,
        ' drops the time for those values.
        If mnt.Length > 0 Then If CIntFromString(mnt) = 0 Then mnt = String.Empty
        If e.Length > 0 Then If CIntFromString(e) = 0 Then e = String.Empty
        If s.Length > 0 Then If CIntFromString(s) = 0 Then s = String.Empty
        ' The marker is kept only if it reads exactly "AM" or "PM".
        If t.Length > 0 Then If t <> "AM" AndAlso t <> "PM" Then t = String.Empty
        ' Time is written only when hour, minute and second all survive; otherwise every time
        ' part, including the AM/PM marker, is dropped.
        If (e.Length > 0 AndAlso mnt.Length > 0) AndAlso s.Length > 0 Then
            e &= ":"
            mnt &= ":"
        Else
            e = String.Empty
            mnt = String.Empty
            s = String.Empty
            t = String.Empty
        End If
        ' Produces "month/day/year hour:minute:second marker"; Trim removes the trailing spaces
        ' left when only the date remains.
        Return String.Format("{0}/{1}/{2} {3}{4}{5} {6}", m, d, y, e, mnt, s, t).Trim
    End Function

    ''' <summary>
    ''' Only the exact format "NUM" inserts a decimal point before the last two characters: "12345"
    ''' becomes "123.45", "12" becomes ".12", and "5" stays "5".
    ''' </summary>
    Private Function CreateNumberFromFormat(ByVal pformat As String) As String
        Dim result As String = String.Empty
        If pformat = "NUM" Then
            For i = 0 To Value.Length - 1
                If i = Value.Length - 2 Then
                    result &= "."
                End If
                result &= Value.Substring(i, 1)
            Next
        Else
            ' Longer NUM formats such as "NUM2" leave the value unchanged.
            result = Value
        End If
        Return result
    End Function

#Region "IDisposable Support"
    ' To detect redundant calls.
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' Holds the extracted values for one file line, keyed by field name without regard to case.
''' </summary>
Public Class cFileLineFields
    Inherits Collections.Specialized.NameObjectCollectionBase
    Implements IDisposable
    Public LineNumber As Integer = 0

    Public Shadows Sub Clear()
        For Each f As cFileLineField In Me
            f.Dispose()
        Next
        MyBase.BaseClear()
    End Sub
    Public Function GetEnumerator() As IEnumerator
        Return MyBase.BaseGetAllValues().GetEnumerator
    End Function
    Public Function GetKey(ByVal Index As Integer) As String
        Return MyBase.BaseGetKey(Index)
    End Function
    Public Sub Remove(ByVal Key As String)
        MyBase.BaseRemove(Key)
    End Sub
    Public Sub Remove(ByVal Index As Integer)
        MyBase.BaseRemoveAt(Index)
    End Sub
    Public Function Exists(ByVal Key As String) As Boolean
        Dim obj As New Object
        Exists = Not MyBase.BaseGet(Key) Is Nothing
    End Function
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub Add(ByVal pcFileLineField As cFileLineField)
        MyBase.BaseAdd(pcFileLineField.FieldName, pcFileLineField)
    End Sub
    Default Public ReadOnly Property Item(ByVal Key As String) As cFileLineField
        Get
            ' The key is upper-cased before the lookup, and the collection's default comparer
            ' ignores case anyway.
            Return (CType(MyBase.BaseGet(Key.ToUpper), cFileLineField))
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal Index As Integer) As cFileLineField
        Get
            Return (CType(MyBase.BaseGet(Index), cFileLineField))
        End Get
    End Property

#Region "IDisposable Support"
    ' To detect redundant calls.
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
