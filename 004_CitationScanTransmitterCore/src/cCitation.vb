''' <summary>
''' Holds one citation record: a list of byte arrays plus its page count, case and citation numbers,
''' defendant and violation details, template ids and status flags. It also works out the
''' defendant's age at the violation date and compares it with a minimum age. Five of the properties
''' raise events through the shared ClassHandler delegate, and the rest are plain fields with no
''' notification. Dispose drops the reference to the byte-array list. cCitationSummary pairs a
''' citation number with an upload flag and has no link to cCitation.
''' </summary>
Public Class cCitation
    Implements IDisposable
    Private _citationId As Integer
    ''' <summary>
    ''' Starts as an empty list. After Dispose it is Nothing, so the Citation getter returns Nothing
    ''' from then on.
    ''' </summary>
    Private _citation As New List(Of Byte())
    Private _citationNumber As String = String.Empty
    Private _caseNumber As String = String.Empty
    Private _pageCount As Integer
    Private disposedValue As Boolean = False
    Private _valid As Boolean = False
    Private _uploaded As Boolean = False
    Private _defendant As String = String.Empty
    Private _charge As String = String.Empty
    ''' <summary>
    ''' Left unset, this is Date.MinValue, which Age treats as unknown and answers with 0.
    ''' </summary>
    Private _violationdate As Date
    Private _CompanionCitation As Boolean = False
    Private _Crash As Boolean = False
    Private _statute As String = String.Empty
    ''' <summary>
    ''' With the default of 0, UnderStatuteAge is True only when Age is negative, which happens when
    ''' DOB falls after the violation date.
    ''' </summary>
    Private _minAgeRequired As Integer = 0
    Private _dob As Date
    Private _jurisdiction As String = String.Empty
    Private _officer As String = String.Empty
    Private _violationLocation As String = String.Empty
    Private _eCitationSkip As Boolean = False
    Private _skipReason As String = String.Empty
    Private _templateID As Integer = 0
    ''' <summary>
    ''' Keeps its spelling as it stands and backs TemplateHighlightID.
    ''' </summary>
    Private _templateHightlightID As Integer = 0
    Private _IsPDF As Boolean
    Public Property TemplateID As Integer
        Get
            Return _templateID
        End Get
        Set(value As Integer)
            _templateID = value
        End Set
    End Property
    Public Property TemplateHighlightID As Integer
        Get
            Return _templateHightlightID
        End Get
        Set(value As Integer)
            _templateHightlightID = value
        End Set
    End Property
    Public Property SkipReason As String
        Get
            Return _skipReason
        End Get
        Set(ByVal value As String)
            ' These setters raise no event, so the comparison only skips an assignment of the same
            ' value. Callers get no notice of changes to these properties.
            If _skipReason <> value Then
                _skipReason = value
            End If
        End Set
    End Property
    Public Property ECitationSkip As Boolean
        Get
            Return _eCitationSkip
        End Get
        Set(ByVal value As Boolean)
            If _eCitationSkip <> value Then
                _eCitationSkip = value
            End If
        End Set
    End Property
    Public Property ViolationLocation As String
        Get
            Return _violationLocation
        End Get
        Set(ByVal value As String)
            If _violationLocation <> value Then
                _violationLocation = value
            End If
        End Set
    End Property
    Public Property Officer As String
        Get
            Return _officer
        End Get
        Set(ByVal value As String)
            If _officer <> value Then
                _officer = value
            End If
        End Set
    End Property
    Public Property Jurisdiction As String
        Get
            Return _jurisdiction
        End Get
        Set(ByVal value As String)
            If _jurisdiction <> value Then
                _jurisdiction = value
            End If
        End Set
    End Property
    Public Property DOB As Date
        Get
            Return _dob
        End Get
        Set(ByVal value As Date)
            If _dob <> value Then
                _dob = value
            End If
        End Set
    End Property
    Public Property MinAgeRequired As Integer
        Get
            Return _minAgeRequired
        End Get
        Set(ByVal value As Integer)
            If _minAgeRequired <> value Then
                _minAgeRequired = value
            End If
        End Set
    End Property
    Public Property Statute As String
        Get
            Return _statute
        End Get
        Set(ByVal value As String)
            If _statute <> value Then
                _statute = value
            End If
        End Set
    End Property
    Public Property Defendant As String
        Get
            Return _defendant
        End Get
        Set(ByVal value As String)
            If _defendant <> value Then
                _defendant = value
            End If
        End Set
    End Property
    Public Property Charge As String
        Get
            Return _charge
        End Get
        Set(ByVal value As String)
            If _charge <> value Then
                _charge = value
            End If
        End Set
    End Property
    Public Property CitationID As Integer
        Get
            Return _citationId
        End Get
        Set(ByVal value As Integer)
            If _citationId <> value Then
                _citationId = value
            End If
        End Set
    End Property
    Public Property ViolationDate As Date
        Get
            Return _violationdate
        End Get
        Set(ByVal value As Date)
            If _violationdate <> value Then
                _violationdate = value
            End If
        End Set
    End Property
    Public Property IsPDF As Boolean
        Get
            Return _IsPDF
        End Get
        Set(value As Boolean)
            _IsPDF = value
        End Set
    End Property

    ''' <summary>
    ''' The sender is typed as cCitation, so handlers of the five change events below get the record
    ''' itself without a cast.
    ''' </summary>
    Public Delegate Sub ClassHandler(sender As cCitation, e As EventArgs)

    Public Event CitationChanged As ClassHandler
    Public Property Citation As List(Of Byte())
        Get
            Return _citation
        End Get
        Set(value As List(Of Byte()))
            ' Raises CitationChanged on every assignment, even when the same list or Nothing is
            ' assigned. Adding or removing items through the getter raises nothing.
            _citation = value
            RaiseEvent CitationChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Event PageCountChanged As ClassHandler
    Public Property PageCount As Integer
        Get
            Return _pageCount
        End Get
        Set(ByVal value As Integer)
            If _pageCount <> value Then
                _pageCount = value
                ' Fires only when the count actually differs from the stored one.
                RaiseEvent PageCountChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Event CitationNumberChanged As ClassHandler
    Public Property CitationNumber As String
        Get
            Return _citationNumber
        End Get
        Set(ByVal value As String)
            ' The comparison ignores case, so changing "ab12" to "AB12" keeps the old casing and
            ' raises no CitationNumberChanged.
            If String.Compare(_citationNumber, value, True) <> 0 Then
                _citationNumber = value
                RaiseEvent CitationNumberChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Event CaseNumberChanged As ClassHandler
    Public Property CaseNumber As String
        Get
            Return _caseNumber
        End Get
        Set(ByVal value As String)
            ' Uses the same case-insensitive rule as CitationNumber, so a change in casing alone
            ' is neither stored nor reported.
            If String.Compare(_caseNumber, value, True) <> 0 Then
                _caseNumber = value
                RaiseEvent CaseNumberChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Event ValidChanged As ClassHandler
    Public Property Valid As Boolean
        Get
            Return _valid
        End Get
        Set(ByVal value As Boolean)
            ' ValidChanged fires only when the flag flips, not on a repeated assignment of the
            ' same value.
            If _valid <> value Then
                _valid = value
                RaiseEvent ValidChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Property Uploaded As Boolean
        Get
            Return _uploaded
        End Get
        Set(ByVal value As Boolean)
            ' Unlike Valid, setting this raises no event.
            _uploaded = value
        End Set
    End Property
    ''' <summary>
    ''' Declared with no As clause, so the property type is Object. The setter converts the value
    ''' into the Boolean field, and a value that cannot convert throws at assignment.
    ''' </summary>
    Public Property CompanionCitation
        Get
            Return _CompanionCitation
        End Get
        Set(ByVal value)
            _CompanionCitation = value
        End Set
    End Property
    ''' <summary>
    ''' Also typed as Object, with the same conversion into the Boolean field on set.
    ''' </summary>
    Public Property Crash
        Get
            Return _Crash
        End Get
        Set(ByVal value)
            _Crash = value
        End Set
    End Property

    ' Returns the age of the defendant at the violation date
    Public Function Age() As Integer
        ' Worked case: a birthday on 15 June and a violation on 1 March, 18 calendar years later.
        ' DateDiff gives 18, and DOB plus 18 years lands after the violation, so the result is 17.
        Dim years As Integer

        ' Either date left at its default makes the age 0 rather than a huge figure counted from
        ' year 1.
        If _violationdate = Date.MinValue OrElse _dob = Date.MinValue Then
            years = 0
        Else
            ' DateDiff by year counts only changes of the year number, so one year is taken off
            ' when the birthday has not yet come in the violation year. A DOB after the violation
            ' date gives a negative age.
            years = CInt(DateDiff(DateInterval.Year, _dob, _violationdate))
            ' AddYears on a 29 February birth date gives 28 February in a non-leap year, so such a
            ' defendant counts as a year older from 28 February.
            If _dob.AddYears(years) > _violationdate Then years -= 1
        End If

        Return years
    End Function

    Public Function UnderStatuteAge() As Boolean
        ' The test is strictly less than. With MinAgeRequired 21, an Age of 20 gives True and 21
        ' gives False. When either date is unset, Age is 0, so any positive minimum gives True.
        Return Me.Age < _minAgeRequired
    End Function

#Region "IDisposable Support"

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the first call does work. The flag is set even when disposing is False, so a later
        ' Dispose(True) no longer clears the list.
        If Not Me.disposedValue Then
            If disposing Then
                If _citation IsNot Nothing Then
                    ' Only this object's reference is dropped; the list itself is not emptied, so
                    ' any other holder of it still sees its byte arrays.
                    _citation = Nothing
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class

''' <summary>
''' Carries just a citation number and an upload flag, for listing citations without their byte
''' data.
''' </summary>
Public Class cCitationSummary
    Private _citationNumber As String
    Private _uploaded As Boolean
    ''' <summary>
    ''' Leaves the number as Nothing rather than String.Empty, unlike cCitation, which starts its
    ''' strings as empty.
    ''' </summary>
    Sub New()

    End Sub
    Sub New(ByVal number As String, ByVal upload As Boolean)
        _citationNumber = number
        _uploaded = upload
    End Sub
    Public Property CitationNumber As String
        Get
            Return _citationNumber
        End Get
        Set(value As String)
            _citationNumber = value
        End Set
    End Property

    Public Property Uploaded As Boolean
        Get
            Return _uploaded
        End Get
        Set(value As Boolean)
            Me._uploaded = value
        End Set
    End Property
End Class
