' Keeps a most-recently-opened list of cases. MROCases.AddCase takes a cCase and either refreshes
' the matching MROCase or builds a new one. It then trims the list to MaxSize, sorts it newest
' first through MROCase.CompareTo, and writes the whole list as XML into the user's MRO
' preference. ColorData holds each entry's tab color both as a Color and as an integer, because
' the Color property is ignored in XML.
Option Strict On
Option Explicit On

Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
Public Class MROCase
	Implements IComparable
	
#Region " Declarations "

	''' <summary>
	''' Runtime serialization skips these NonSerialized fields; _TabColor is not marked and starts
	''' as a new ColorData.
	''' </summary>
	<NonSerialized()> Private _CaseID As Integer
	<NonSerialized()> Private _CaseNumber As String = ""
	<NonSerialized()> Private _CaseVS As String = ""
	<NonSerialized()> Private _LastOpened As Date = Now()
    Private _TabColor As New ColorData
	<NonSerialized()> Private _judge As String = String.Empty
	<NonSerialized()> Private _activeProcess As Boolean = False
    ''' <summary>
    ''' Current status, used only for Docket Entry
    ''' </summary>
    ''' <remarks></remarks>
    <NonSerialized()> Private _status As String = String.Empty

#End Region

#Region " ICompare Interface "

	Public Function CompareTo(ByVal Obj As Object) As Integer Implements IComparable.CompareTo

		If TypeOf Obj Is MROCase Then
            ' Sorting is descending by LastOpened. When this entry is newer, the base comparison
            ' gives 1, negated to -1, so it sorts ahead. Any other object type throws, so sorting
            ' requires every item to be an MROCase.
            Return LastOpened.CompareTo(DirectCast(Obj, MROCase).LastOpened) * -1
        Else
            Throw New ArgumentException("Object passed in comparsion is not a MROCase Object")
		End If

	End Function

#End Region

#Region " Public Properties "

	Public Property CaseID As Integer
		Get
			Return _CaseID
		End Get
		Set(value As Integer)
            _CaseID = value
        End Set
	End Property

	Public Property CaseNumber As String
		Get
			Return _CaseNumber
		End Get
		Set(ByVal Value As String)
			_CaseNumber = Value
		End Set
	End Property

	Public Property CaseVS As String
		Get
			Return _CaseVS
		End Get
        Set(ByVal value As String)
			_CaseVS = value
		End Set
	End Property

	Public Property LastOpened As Date
		Get
			Return _LastOpened
		End Get
		Set(ByVal Value As Date)
			_LastOpened = Value
		End Set
	End Property

	Public Property TabColor As ColorData
		Get
            Return _TabColor
        End Get
        Set(ByVal value As ColorData)
            _TabColor = value
        End Set
	End Property

	Public Property Judge As String
		Get
			Return _judge
		End Get
		Set(ByVal Value As String)
			_judge = Value
		End Set
	End Property

	Public Property ActiveProcess As Boolean
		Get
			Return _activeProcess
		End Get
		Set(ByVal Value As Boolean)
			_activeProcess = Value
		End Set
	End Property

    Public Property CaseStatus As String
        Get
            Return _status
        End Get
        Set(ByVal Value As String)
            _status = Value
        End Set
    End Property

#End Region

End Class

<Serializable(), XmlInclude(GetType(MROCase))> _
Public Class MROCases
    Inherits ArrayList

#Region "Delcare events "

    ''' <summary>
    ''' Raised only when a new entry is added, not when an existing one is refreshed.
    ''' </summary>
    Public Event Changed(sender As Object, e As EventArgs)

#End Region


    ''' <summary>
    ''' The field initializer, not the DefaultValue attribute, is what makes a new list start at 10.
    ''' </summary>
    Private _MaxSize As Integer = 10

    Public Function AddCase(tCase As cCase) As Boolean
        If tCase Is Nothing Then
            Return False
        End If

        Dim p As MROCase = Nothing
        Dim Exists As Boolean = False

        For Each p In Me
            ' A matching entry gets a new time, number and style, plus a color when a court type
            ' is set. Its judge, status and ActiveProcess keep their old values.
            If p.CaseID = tCase.CaseID Then
                Exists = True
                p.LastOpened = tCase.GlobalClass.Database.GetCurrentDateTime()
                p.CaseNumber = tCase.CaseNumber
                p.CaseVS = tCase.CaseStyle
                ' A missing court type skips only the color; Exists is already True, so no new
                ' entry is made.
                If tCase.CourtType Is Nothing Then Exit For
                p.TabColor.Color = Color.FromArgb(tCase.CourtType.TabColorArgb)
                Exit For
            End If
        Next

        If Not Exists Then
            ' A full list drops its last item, which is the oldest because every call ends sorted.
            ' With 10 of 10 entries, index 9 goes and the new case restores 10. Only one item is
            ' removed per call, so a list already above MaxSize keeps its size.
            If Count >= MaxSize Then
                RemoveAt(Count - 1)
            End If
            p = New MROCase
            p.CaseID = tCase.ID
            p.CaseNumber = tCase.CaseNumber
            p.CaseVS = tCase.CaseStyle
            p.LastOpened = tCase.GlobalClass.Database.GetCurrentDateTime()


            If Not tCase.CourtType Is Nothing Then
                p.TabColor.Color = Color.FromArgb(tCase.CourtType.TabColorArgb)
            Else
                ' The entry keeps ColorData's default white, and a warning is logged instead of
                ' failing.
                CourtGlobal.LogMessage("Case " & tCase.CaseID.ToString() & " (" & tCase.ToString() & ") has invalid Court Type ID# " & tCase.CourtTypeID, Nothing, TraceEventType.Warning, False)
            End If

            ' Judge label: an ID of zero or less gives "JUDGE NOT SET", and an ID missing from
            ' PartyJudges gives, for example, "Invalid JudgeID: 7".
            If tCase.JudgeID > 0 Then
                If CourtGlobal.Globals.PartyJudges.Contains(tCase.JudgeID) Then
                    p.Judge = CourtGlobal.Globals.PartyJudges.GetByID(tCase.JudgeID).DisplayName
                Else
                    p.Judge = "Invalid JudgeID: " & tCase.JudgeID.ToString()
                End If

            Else
                p.Judge = "JUDGE NOT SET"
            End If
            p.CaseStatus = tCase.CaseStatus
            p.ActiveProcess = tCase.ActiveProcess
            Add(p)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End If
        Sort()

        ' Saved on every call, whether refresh or insert, after sorting so the stored order
        ' matches the list; Using disposes the preference.
        Using p2 As cUserPreference = CourtGlobal.Globals.UserPreferences.GetMROCases()
            p2.ElementData = FENRIZALib.Shared.SerializeObjectToXML(Me, Me.GetType())
            p2.Save()
        End Using
        Return True

    End Function

    <DefaultValue(10)> _
    Public Property MaxSize As Integer
        Get
            Return _MaxSize
        End Get
        Set(ByVal Value As Integer)
            _MaxSize = Value
        End Set
    End Property

End Class

<Serializable()> _
Public Class ColorData


    Private _color As Color
    Private _colorInt As Integer
    <XmlIgnore()> _
    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
            ' Setting Color also stores its ARGB integer, and the ColorInt setter does the
            ' reverse, so the two fields stay in step.
            _colorInt = value.ToArgb
        End Set
    End Property

    Public Property ColorInt() As Integer
        Get
            Return _colorInt
        End Get
        Set(ByVal value As Integer)
            _color = Color.FromArgb(value)
            _colorInt = value
        End Set
    End Property

    Public Sub New()
        _color = Color.FromKnownColor(KnownColor.White)
    End Sub


End Class
