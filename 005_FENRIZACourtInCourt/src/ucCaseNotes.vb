' Shows case notes in a grid, newest first, and edits the selected note's text in a text box.
' Assigning CaseNotes rebuilds the grid, and each row carries its note in UserData. Moving the
' grid's current row assigns that note to CurrentNote. The CurrentNote setter copies the text box
' into the outgoing note and saves it before loading the new one, so edits are written only when
' the selection changes.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports System.Linq
Public Class ucCaseNotes

    Private Enum fgCol
        NoteDate
        NoteText
    End Enum

    Dim _caseNotes As List(Of cCaseNote) = Nothing
    Public Property CaseNotes() As List(Of cCaseNote)
        Get
            Return _caseNotes
        End Get
        Set(value As List(Of cCaseNote))
            _caseNotes = value
            SetupDisplay()
        End Set
    End Property


    Private WithEvents _currentNote As cCaseNote = Nothing
    Public Property CurrentNote() As cCaseNote
        Get
            Return _currentNote
        End Get
        Set(value As cCaseNote)
            ' When the first note is assigned there is nothing to save, but setting CurrentNote to
            ' Nothing still saves the previous note.
            If Not _currentNote Is Nothing Then
                _currentNote.NoteText = txtNoteText.Text
                _currentNote.Save()
            End If

            _currentNote = value
            LoadNote()
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetupDisplay()
        CourtGlobals.SetGridColorsICP(fgNotes)
        Loadfg()
    End Sub

    Private Sub LoadNote()
        txtNoteText.Text = String.Empty
        If Not CurrentNote Is Nothing Then
            txtNoteText.Text = CurrentNote.NoteText
        End If

    End Sub

    Private Function Bugoff() As Boolean
        Return fgNotes Is Nothing OrElse fgNotes.IsDisposed OrElse fgNotes.Disposing
    End Function
    ''' <summary>
    ''' Only data rows are valid; with one fixed header row and three notes, indexes 1 to 3 pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse index < fgNotes.Rows.Fixed OrElse index >= fgNotes.Rows.Count
    End Function
    Private Sub ClearFG()
        If Bugoff() Then Exit Sub

        For ix As Integer = 0 To fgNotes.Rows.Count - 1
            fgNotes.Rows(ix).UserData = Nothing
        Next

        ' Cutting the count to Rows.Fixed drops every data row but keeps the header rows.
        fgNotes.Rows.Count = fgNotes.Rows.Fixed

    End Sub

    Private Sub Loadfg()
        If Bugoff() Then Exit Sub

        ClearFG()

        If CaseNotes Is Nothing Then Exit Sub
        Dim r As Row = Nothing
        For Each note As cCaseNote In CaseNotes.OrderByDescending(Function(x) x.NoteDate).ToList
            r = fgNotes.Rows.Add
            r.UserData = note
            RefreshRow(r.Index)
        Next
        ' Resetting to -1 first means moving to the first data row is a real change, so the newest
        ' note becomes CurrentNote; an empty list leaves no row selected.
        fgNotes.Row = -1
        If fgNotes.Rows.Count > fgNotes.Rows.Fixed Then fgNotes.Row = fgNotes.Rows.Fixed

    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Exit Sub

        Dim r As Row = fgNotes.Rows(index)
        If Not r Is Nothing Then
            Dim note As cCaseNote = TryCast(r.UserData, cCaseNote)
            If Not note Is Nothing Then
                ' A date not after Date.MinValue shows as a blank cell.
                If note.NoteDate > Date.MinValue Then
                    r(fgCol.NoteDate) = note.NoteDate
                Else
                    r(fgCol.NoteDate) = String.Empty
                End If
                r(fgCol.NoteText) = note.NoteText
            End If
        End If
    End Sub

    Private Sub fgNotes_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgNotes.AfterRowColChange
        If IndexOutOfRange(e.NewRange.r1) Then Exit Sub
        Me.CurrentNote = TryCast(fgNotes.Rows(e.NewRange.r1).UserData, cCaseNote)
    End Sub
End Class
