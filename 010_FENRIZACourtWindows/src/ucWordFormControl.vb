' Wraps a TX Text Control document viewer with page navigation and an incremental find bar. Load
' fills the control and, for PDFs, also builds a list of text frames sorted top-to-bottom and
' left-to-right, plus a mirror of that list for reverse search. FindText walks the document or
' those frames, starting from the offset and frame index kept in shared fields. SearchFrame runs
' each find, saves the match range and its old background color, paints the match yellow and
' scrolls to it; ClearSelection restores that color before the next match is painted. Load and
' Clear call ClearSearch first, so the search state never outlives a document.
Option Explicit On
Option Strict On
Imports System.Linq
Imports System.Collections.Generic
Imports System.Drawing
Imports TXTextControl

Public Class ucWordFormControl
    ''' <summary>
    ''' Load reads this flag, so it has to be set before Load for the frame lists to be built.
    ''' </summary>
    Public Property IsPDF As Boolean
    ''' <summary>
    ''' When true, Ctrl+G and Ctrl+F are ignored.
    ''' </summary>
    Public Property IsImage As Boolean
    ''' <summary>
    ''' Scales PageSize when SearchFrame computes the scroll offset that places a match a quarter
    ''' page in.
    ''' </summary>
    Public Property Pixel As Double

    Public Delegate Sub PageChangedEventHandler(ByVal sender As Object, ByVal e As PageChangedEventArgs)

    ''' <summary>
    ''' Raised with the input position's page and the total page count.
    ''' </summary>
    Public Event PageChanged As PageChangedEventHandler

    Public Sub Load(path As String, streamType As StreamType)

        ClearSearch()
        TextControl1.Load(path, streamType)

        ' PDF frames are collected here because search runs per frame rather than over the body
        ' text.
        Me.frames.Clear()
        If Me.IsPDF Then
            For Each frame As TextFrame In TextControl1.TextFrames
                Me.frames.Add(frame)
            Next
            ' Sorting gives reading order, so forward search moves down the page; frames on the
            ' same Y are ordered by X.
            Me.frames = Me.frames.OrderBy(Function(x) x.Location.Y).ThenBy(Function(x) x.Location.X).ToList()
            Me.reversedFrames = Me.frames.OrderByDescending(Function(x) x.Location.Y).ThenByDescending(Function(x) x.Location.X).ToList()
        End If
    End Sub

    Private Function GetPageAtScrollPosition() As Integer
        ' Takes the line at the control's vertical midpoint as the visible page, rather than the
        ' caret's page.
        Return Me.TextControl1.Lines.GetItem(New Point(0, CInt(Me.TextControl1.Height / 2))).Page
    End Function

    Public Sub NextPage()
        Dim page As Integer = GetPageAtScrollPosition()
        ChangePage(page + 1)
    End Sub

    Public Sub PreviousPage()
        Dim page As Integer = GetPageAtScrollPosition()
        ChangePage(page - 1)
    End Sub

    Public Sub FirstPage()
        ChangePage(1)
    End Sub

    Public Sub LastPage()
        ChangePage(TextControl1.Pages)
    End Sub

    Private Sub ChangePage(targetPage As Integer)
        Dim currentPage As Integer = Me.TextControl1.InputPosition.Page
        ' Out-of-range targets are ignored, so NextPage on the last page and PreviousPage on page
        ' 1 do nothing.
        If targetPage >= 1 AndAlso targetPage <= Me.TextControl1.Pages AndAlso targetPage <> currentPage Then
            Me.TextControl1.InputPosition = New InputPosition(targetPage, 1, 1)
            Me.TextControl1.InputPosition.ScrollTo()
        End If
    End Sub

    Private Sub HandlePageChanged(sender As Object, e As EventArgs) Handles TextControl1.PageChanged
        Dim pageIndex As Integer = Me.TextControl1.InputPosition.Page
        RaiseEvent PageChanged(Me, New PageChangedEventArgs(pageIndex, TextControl1.Pages))
    End Sub

    Private Sub KeyHit(sender As Object, e As KeyEventArgs) Handles TextControl1.KeyDown, SearchText.KeyDown
        ' Modifiers must equal Control exactly, so Ctrl+Shift+G does not match.
        If e.KeyCode = Keys.G AndAlso e.Modifiers = Keys.Control AndAlso Not IsImage Then
            Dim gtd As New TXTextControl.GotoDialog(Me.TextControl1)
            gtd.Show()
            e.Handled = True
        End If
        If e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control AndAlso Not IsImage Then
            SearchPanel.Visible = Not SearchPanel.Visible
            If SearchPanel.Visible Then
                SearchText.Select()
            Else
                ' Emptying the box fires TextChanged, which runs FindText(True, ...) and clears
                ' the search state and highlight.
                SearchText.Text = ""
            End If
            e.Handled = True
        End If
    End Sub

    ' If we ever lost focus reselect text box
    Private Sub SearchText_Lost(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchText.LostFocus
        ' The check keeps focus from being pulled back once the panel has been hidden.
        If SearchText.Visible Then
            SearchText.Select()
        End If
    End Sub

    Private Sub CloseSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseSearch.Click
        SearchText.Text = ""
        ClearSearch()
        SearchPanel.Visible = False
    End Sub

    Private Sub NextResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NextResult.Click
        If selection IsNot Nothing Then
            ' Because SearchFrame searches from selectionIndex + 1, this makes the next search
            ' begin just past the match: a match at 10 with length 4 sets 13, so the search starts
            ' at 14.
            selectionIndex += selection.Length - 1
        End If
        ' Moves to the start of the next frame once the offset reaches the end of the current frame's text.
        If IsPDF AndAlso selectionFrameIndex >= 0 AndAlso selectionIndex + 1 >= frames(selectionFrameIndex).TextChars.Count Then
            selectionIndex = -1
            selectionFrameIndex += 1
            ' The reverse index is kept as the mirror of the forward one, so stepping forward one
            ' frame steps back one in reversedFrames.
            selectionFrameIndexReverse -= 1
        End If
        FindText(False, False)
    End Sub

    Private Sub PreviousResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviousResult.Click
        If selection IsNot Nothing Then
            ' A match at 10 with length 4 gives 6, so the reverse find starts from offset 7.
            selectionIndex -= selection.Length
        End If
        If IsPDF AndAlso selectionIndex < 0 Then
            selectionIndex = -1
        End If
        FindText(False, True)
    End Sub

    Private Sub SearchText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchText.TextChanged
        FindText(True, False)
    End Sub

    Private Function FindText(clear As Boolean, reverse As Boolean, Optional findAgain As Boolean = False) As Boolean
        If clear Then
            Me.ClearSearch()
        Else
            Me.ClearSelection()
        End If

        ' Single characters are not searched, so typing the first letter only clears the old
        ' result.
        If Me.SearchText.Text.Length < 2 Then
            Return False
        End If

        Dim found = False

        ' A value of -1 lets every frame pass the skip test below, which searches from the first
        ' frame.
        Dim searchFrameIndex As Integer = If(reverse, selectionFrameIndexReverse, selectionFrameIndex)
        If Me.IsPDF Then
            Dim frameIndex As Integer = -1
            For Each frame As TextFrame In If(reverse, reversedFrames, frames)
                frameIndex += 1
                If searchFrameIndex <= frameIndex Then
                    If SearchFrame(reverse, frame, frameIndex) Then
                        If reverse Then
                            ' Converts the reverse-list position to the forward one: with 5
                            ' frames, reverse index 1 is forward index 3.
                            selectionFrameIndex = frames.Count - frameIndex - 1
                            selectionFrameIndexReverse = frameIndex
                        Else
                            selectionFrameIndex = frameIndex
                            selectionFrameIndexReverse = frames.Count - frameIndex - 1
                        End If
                        found = True
                        Exit For
                    End If
                End If
            Next
            If Not found Then
                Me.SearchLabel.Text = "No Results"
            End If
        Else
            If Not SearchFrame(reverse, Nothing, 0) Then
                Me.SearchLabel.Text = "No Results"
            Else
                found = True
            End If
        End If

        If Not found Then
            ' Wraps around only if the search had moved past the start; otherwise a miss is final.
            If selectionIndex > 0 OrElse searchFrameIndex > 0 Then
                If Not findAgain Then
                    If reverse AndAlso Not IsPDF Then
                        ' A reverse wrap in plain documents restarts from the last character,
                        ' since the find starts at selectionIndex + 1.
                        selectionIndex = Me.TextControl1.TextChars.Count - 1
                    Else
                        selectionIndex = -1
                        selectionFrameIndex = -1
                        selectionFrameIndexReverse = -1
                    End If
                    ' findAgain limits the wrap to one retry, so a search with no match anywhere
                    ' cannot recurse endlessly.
                    FindText(False, reverse, True)
                End If
            End If
        End If

        Return found
    End Function

    Private Sub ClearSelection()
        Me.SearchLabel.Text = ""
        ' Reapplies the background color saved with the previous match, which removes the yellow
        ' highlight; selection itself is kept.
        If selection IsNot Nothing Then
            If selection.Frame IsNot Nothing Then
                selection.Frame.Selection.Start = selection.Start
                selection.Frame.Selection.Length = selection.Length
                selection.Frame.Selection.TextBackColor = selection.Highlight
            Else
                Me.TextControl1.Select(selection.Start, selection.Length)
                Me.TextControl1.Selection.TextBackColor = selection.Highlight
            End If
        End If
    End Sub

    Private Function SearchFrame(reverse As Boolean, frame As TextFrame, frameIndex As Integer) As Boolean
        Dim options As FindOptions = FindOptions.NoMessageBox
        If reverse Then options = options Or FindOptions.Reverse

        Dim location As Integer
        If frame IsNot Nothing Then
            ' Only the frame the stored index refers to in this direction resumes from
            ' selectionIndex + 1; other frames start at their end when reverse or at 0 otherwise.
            location = frame.Find(Me.SearchText.Text, If(frameIndex = (If(reverse, selectionFrameIndexReverse, selectionFrameIndex)), selectionIndex + 1, If(reverse, frame.TextChars.Count - 1, 0)), options)
        Else
            location = Me.TextControl1.Find(Me.SearchText.Text, selectionIndex + 1, options)
        End If
        ' Find returns -1 when nothing matches, which leaves selectionIndex unchanged.
        If location = -1 Then Return False
        selectionIndex = location

        Dim screenLocation As Point
        If frame IsNot Nothing Then
            ' The range and original color are captured before painting so ClearSelection can
            ' restore them.
            selection = New WordSearchResult() With {
                .Start = frame.Selection.Start,
                .Length = frame.Selection.Length,
                .Highlight = frame.Selection.TextBackColor,
                .Frame = frame
            }
            frame.Selection.TextBackColor = Color.Yellow
            Dim bounds As Rectangle = frame.TextChars(frame.Selection.Start + 1).Bounds
            ' Scrolls so the match sits a quarter page in from the top left. With PageSize.Height
            ' 1000 and Pixel 0.5, 125 is subtracted. Character bounds are within the frame, so the
            ' frame's offset is added.
            screenLocation = New Point(bounds.X + frame.Location.X - Convert.ToInt32(((Me.TextControl1.PageSize.Width * Pixel) / 4)), bounds.Y + frame.Location.Y - Convert.ToInt32(((Me.TextControl1.PageSize.Height * Pixel) / 4)))
        Else
            selection = New WordSearchResult() With {
                .Start = Me.TextControl1.Selection.Start,
                .Length = Me.TextControl1.Selection.Length,
                .Highlight = Me.TextControl1.Selection.TextBackColor
            }
            Me.TextControl1.Selection.TextBackColor = Color.Yellow
            ' Plain documents have no frame offset; with PageSize.Width 800 and Pixel 0.5, 100 is
            ' subtracted from X.
            Dim bounds As Rectangle = TextControl1.TextChars(TextControl1.Selection.Start).Bounds
            screenLocation = New Point(bounds.X - Convert.ToInt32((Me.TextControl1.PageSize.Width * Pixel) / 4),
                                       bounds.Y - Convert.ToInt32(((Me.TextControl1.PageSize.Height * Pixel) / 4)))
        End If

        TextControl1.ScrollLocation = screenLocation

        Return True
    End Function

    ' Perform Actions Based on Certain Key Presses
    Private Sub SearchText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchText.KeyPress
        ' Enter steps to the next match, and setting Handled keeps the key from reaching the text
        ' box.
        If e.KeyChar = Convert.ToChar(Keys.[Return]) Then
            e.Handled = True
            NextResult_Click(Nothing, Nothing)
        ElseIf e.KeyChar = Convert.ToChar(Keys.Escape) Then
            ClearSearch()
            SearchText.Text = ""
            SearchPanel.Visible = False
            e.Handled = True
        End If
    End Sub

    Friend Sub ClearSearch()
        ' Minus one means no current match, so the next search starts at offset 0 and the first
        ' frame.
        selectionIndex = -1
        selectionFrameIndex = -1
        selectionFrameIndexReverse = -1

        ' Restores the old highlight before the saved result is dropped; in the reverse order the
        ' color could not be restored.
        ClearSelection()
        selection = Nothing
    End Sub

    Public Sub Clear()
        IsImage = False
        IsPDF = False
        ClearSearch()
        SearchText.Text = ""
        SearchPanel.Visible = False
        ' ResetContents empties the control, but the frame lists are left as they are until the
        ' next Load.
        TextControl1.ResetContents()
    End Sub

    ''' <summary>
    ''' Offset of the last match inside the current frame, or inside the whole document when not a
    ''' PDF.
    ''' </summary>
    Private selectionIndex As Integer = -1
    ''' <summary>
    ''' Position of the matched frame in frames; selectionFrameIndexReverse holds the same frame's
    ''' position in reversedFrames.
    ''' </summary>
    Private selectionFrameIndex As Integer = -1
    Private selectionFrameIndexReverse As Integer = -1
    ''' <summary>
    ''' Range, frame and original background color of the highlighted match, or Nothing when there
    ''' is none.
    ''' </summary>
    Private selection As WordSearchResult
  
    Private frames As New List(Of TextFrame)
    Private reversedFrames As New List(Of TextFrame)

End Class
