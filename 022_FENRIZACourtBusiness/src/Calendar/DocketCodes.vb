' Docket codes (their texts and dates filled from a case's values, the right that shows them,
' their groups) and the order the docket grids show a case's dockets in.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocketCode

        <DBColumn("nvarchar")>
        Public Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DocketCodeGroup As String
            Get
                Return CStrFromObj(GetValue("DocketCodeGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketCodeGroup", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property RecordingDocTypeCode As String
            Get
                Return CStrFromObj(GetValue("RecordingDocTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("RecordingDocTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property TemplateKey As String
            Get
                Return CStrFromObj(GetValue("TemplateKey"))
            End Get
            Set(ByVal value As String)
                SetValue("TemplateKey", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ShortDescription As String
            Get
                Return CStrFromObj(GetValue("ShortDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ShortDescription", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DontSendToRedaction As Boolean
            Get
                Return CBoolFromObj(GetValue("DontSendToRedaction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DontSendToRedaction", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AssignReferenceNumbers As Boolean
            Get
                Return CBoolFromObj(GetValue("AssignReferenceNumbers"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AssignReferenceNumbers", value)
            End Set
        End Property

        Private _Parser As FENRIZALib.FENRIZAParser

        ''' <summary>The parser that fills the code's docket text.</summary>
        Public ReadOnly Property Parser As FENRIZALib.FENRIZAParser
            Get
                If _Parser Is Nothing Then _Parser = New FENRIZALib.FENRIZAParser(False, False)
                Return _Parser
            End Get
        End Property

        ''' <summary>The code's docket text with each [Name] filled from the object (a case, charge, action...).</summary>
        Public Function Parse(ByVal pObject As Object) As String
            Parser.Text = If(DocketText, "")
            Parser.OwnerObject = pObject
            Return Parser.Run()
        End Function

        ''' <summary>Sets pDate to the docket date the code's default date names on the object (e.g. [OffenseDate]), when it gives one; hands back the parser's message ("" when none).</summary>
        Public Function ParseDate(ByVal pObject As Object, ByRef pDate As Date) As String
            If String.IsNullOrEmpty(DocketDateDefault) Then Return ""
            Parser.Text = DocketDateDefault.Trim.Trim("["c, "]"c)
            Parser.OwnerObject = pObject
            Dim lMessage As String = ""
            Dim lValue As Object = Parser.Eval(False, lMessage, Nothing)
            Dim lDate As Date
            If lValue IsNot Nothing AndAlso Date.TryParse(lValue.ToString, lDate) AndAlso lDate > Date.MinValue Then pDate = lDate
            Return lMessage
        End Function

        ''' <summary>The code's entry in the docket code tree: "CODE - description".</summary>
        Public ReadOnly Property TreeViewEntry As String
            Get
                Return DocketCode & " - " & If(String.IsNullOrEmpty(ShortDescription), Description, ShortDescription)
            End Get
        End Property

    End Class

    ''' <summary>A docket moved in the sorted order: its grid rows before and after.</summary>
    Public Class CaseDocketMovedEventArgs
        Inherits EventArgs
        Public Property CaseDocket As cCaseDocket
        Public Property OldIndex As Integer
        Public Property NewIndex As Integer
    End Class

    Partial Public Class cDocketOrder

        ''' <summary>The sort field (the grids' enumDocketSortType: date and sequence, text, code, created, modified, assigned, filed by).</summary>
        Public Property DocketSortType As Integer
        ''' <summary>0 ascending, 1 descending (the newest first, as the grids open).</summary>
        Public Property DocketSortDirection As Integer = 1

        Public Event CaseDocketMoved(ByVal sender As Object, ByVal e As CaseDocketMovedEventArgs)

        Private ReadOnly _Sorted As New List(Of cCaseDocket)
        Private _Source As cCaseDockets

        Public ReadOnly Property Count As Integer
            Get
                Return _Sorted.Count
            End Get
        End Property

        ''' <summary>The ID of the docket at that place of the order, by which the grids read it from the case's dockets.</summary>
        Default Public ReadOnly Property Item(ByVal pPosition As Integer) As Integer
            Get
                If _Source Is Nothing Then Return pPosition
                Return _Sorted(pPosition).CaseDocketID
            End Get
        End Property

        Private Function SortKey(ByVal pDocket As cCaseDocket) As IComparable
            Select Case DocketSortType
                Case 1 : Return If(pDocket.DocketText, "")
                Case 2 : Return If(pDocket.DocketCodeObject Is Nothing, "", pDocket.DocketCodeObject.DocketCode)
                Case 3 : Return pDocket.CreateDate
                Case 4 : Return pDocket.ModifyDate
                Case 5 : Return pDocket.AssignedByUserID
                Case 6 : Return If(pDocket.FiledBy, "")
                Case Else : Return pDocket.DocketDate.Date
            End Select
        End Function

        ''' <summary>Orders two dockets: by the sort field, then the day's sequence, then ID.</summary>
        Private Function Compare(ByVal pA As cCaseDocket, ByVal pB As cCaseDocket) As Integer
            Dim lResult As Integer = SortKey(pA).CompareTo(SortKey(pB))
            If lResult = 0 Then lResult = pA.DocketSequenceNumber.CompareTo(pB.DocketSequenceNumber)
            If lResult = 0 Then lResult = pA.CaseDocketID.CompareTo(pB.CaseDocketID)
            Return If(DocketSortDirection = 1, -lResult, lResult)
        End Function

        ''' <summary>Takes the case's dockets (those not deleted) in the order of the sort.</summary>
        Public Sub InsertDockets(ByVal pDockets As cCaseDockets)
            _Source = pDockets
            _Sorted.Clear()
            _Sorted.AddRange(pDockets.Where(Function(d) Not d.IsDeleted))
            _Sorted.Sort(AddressOf Compare)
        End Sub

        Public Function IndexByCaseDocketID(ByVal pCaseDocketID As Integer) As Integer
            Return _Sorted.FindIndex(Function(d) d.CaseDocketID = pCaseDocketID)
        End Function

        ''' <summary>Puts the docket in its place of the order; its place is returned.</summary>
        Public Function AddCaseDocket(ByVal pDocket As cCaseDocket) As Integer
            Dim lPosition As Integer = _Sorted.FindIndex(Function(d) Compare(pDocket, d) < 0)
            If lPosition < 0 Then lPosition = _Sorted.Count
            _Sorted.Insert(lPosition, pDocket)
            Return lPosition
        End Function

        ''' <summary>Moves a changed docket to its new place, told as grid rows past the fixed ones.</summary>
        Public Sub ChangeCaseDocket(ByVal pDocket As cCaseDocket, ByVal pFixedRows As Integer)
            Dim lOld As Integer = _Sorted.IndexOf(pDocket)
            If lOld < 0 Then Exit Sub
            _Sorted.RemoveAt(lOld)
            Dim lNew As Integer = AddCaseDocket(pDocket)
            If lNew <> lOld Then RaiseEvent CaseDocketMoved(Me, New CaseDocketMovedEventArgs With {.CaseDocket = pDocket, .OldIndex = lOld + pFixedRows, .NewIndex = lNew + pFixedRows})
        End Sub

        Public Sub RemoveByCasedocketID(ByVal pCaseDocketID As Integer)
            _Sorted.RemoveAll(Function(d) d.CaseDocketID = pCaseDocketID)
        End Sub

    End Class

End Namespace
