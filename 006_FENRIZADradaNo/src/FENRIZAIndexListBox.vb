' Extends the WinForms ListBox as an owner-drawn, single-selection list that paints each item's
' zero-based position in a raised box to the left of its text. Add, Remove and InsertAt change the
' items and then call RefreshSizeCalculations. That method measures every item to set a shared
' index-column size, the item height and the horizontal extent. OnDrawItem paints with that shared
' size, so the index column has the same width on every row. MoveSelectedUp and MoveSelectedDown
' swap the selected item with a neighbour and reselect it.
Imports System.ComponentModel
Imports System.Drawing
Imports Infragistics.Win

''' <summary>
''' Similar to the standard Windows.Forms.Listbox,
''' with the exception that it displays the ItemIndex
''' to the left of each item in the listbox
''' </summary>
''' <remarks></remarks>
<Description("Index based listbox (Has number to left of each item), and supports selectedmoveup and down"), _
ToolboxBitmap(GetType(FENRIZAIndexListBox), "FENRIZAIndexlistbox.bmp")> _
Public Class FENRIZAIndexListBox
    Inherits ListBox

    ''' <summary>
    ''' Returned by Add and by the move methods when nothing could be done.
    ''' </summary>
    Private Const ActionFailed As Integer = -1
    Private Const BorderWidth As Integer = 2
    Private Const Padding As Integer = 2

    ''' <summary>
    ''' Size at the previous resize; OnResize compares against it to detect shrinking.
    ''' </summary>
    Private lastSize As New Size(0, 0)
    ''' <summary>
    ''' Largest index box over all items, including GetItemSize's 4-pixel margin; every row is drawn
    ''' with it.
    ''' </summary>
    Private indexAreaSize As New Size(0, 0)

    Public Sub New()
        MyBase.new()
        MyBase.IntegralHeight = False
        ' OwnerDrawFixed gives every row the ItemHeight set in RefreshSizeCalculations and routes
        ' painting through OnDrawItem.
        MyBase.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        MyBase.SelectionMode = Windows.Forms.SelectionMode.One  ' only single selection supported
    End Sub

    Public Overloads Function Add(ByVal obj As Object) As Integer
        ' A Nothing item is not added; the caller gets ActionFailed.
        If obj Is Nothing Then Return ActionFailed
        Return InternalInsertItem(MyBase.Items.Count, obj)
    End Function

    Public Overloads Sub Remove(ByVal obj As Object)
        MyBase.Items.Remove(obj)
        RefreshSizeCalculations()
    End Sub

    Public Overloads Sub Remove(ByVal index As Integer)
        ' The valid range is 0 to Count - 1, so an empty list rejects every index.
        If (index < 0 OrElse index > MyBase.Items.Count - 1) Then
            Throw New ArgumentOutOfRangeException
        End If
        MyBase.Items.RemoveAt(index)
        RefreshSizeCalculations()
    End Sub

    Public Sub InsertAt(ByVal index As Integer, ByVal obj As Object)
        InternalInsertItem(index, obj)
    End Sub

    ''' <summary>
    ''' Any index at or past the end appends, so inserting at 100 into a three-item list places the
    ''' item at 3; otherwise later items shift down. The requested index is returned for inserts and
    ''' the appended position for appends.
    ''' </summary>
    Private Function InternalInsertItem(ByVal index As Integer, ByVal obj As Object) As Integer
        Dim retIndex As Integer = index
        If index >= MyBase.Items.Count Then
            retIndex = MyBase.Items.Add(obj)
        Else
            MyBase.Items.Insert(index, obj)
        End If
        RefreshSizeCalculations()

        Return retIndex
    End Function

    ''' <summary>
    ''' Places the index box and the text side by side: width is their sum and height is the taller
    ''' one. For example, if "12" measures 14 by 13 and the text 60 by 15, the box becomes 18 by 17
    ''' and the item 78 by 17. With no Graphics or Font, both sizes are zero.
    ''' </summary>
    Private Function GetItemSize(ByVal text As String, ByVal index As Integer, ByVal g As Graphics, ByVal f As Font, ByRef indexAreaSize As Size) As Size
        If g Is Nothing OrElse f Is Nothing Then
            indexAreaSize = New Size(0, 0)
            Return New Size(0, 0)
        End If

        ' first, measure the size of the index
        Dim indexSize As Size = Size.Ceiling(DrawUtility.MeasureString(g, index.ToString(), f))
        ' add a little margin around index
        indexSize.Height += 4
        indexSize.Width += 4
        indexAreaSize = indexSize

        Dim textSize As Size = Size.Ceiling(DrawUtility.MeasureString(g, text, f))

        ' calculate and return total size of item
        Return New Size(textSize.Width + indexSize.Width, Math.Max(indexSize.Height, textSize.Height))
    End Function

    ''' <summary>
    ''' An empty list returns early, keeping the previous ItemHeight and HorizontalExtent.
    ''' </summary>
    Private Sub RefreshSizeCalculations()
        If Items.Count = 0 Then
            Return
        End If

        Dim g As Graphics = DrawUtility.GetCachedGraphics(Me)
        Dim maxHeight As Integer = 0
        Dim maxWidth As Integer = 0
        ' This local shadows the field, so the field is written through Me.
        Dim indexAreaSize As Size
        ' Reset before the loop so the index column can also shrink after removals.
        Me.indexAreaSize = New Size(0, 0)
        Try
            Dim index As Integer
            Dim itemSize As Size
            For index = 0 To MyBase.Items.Count - 1
                itemSize = GetItemSize(MyBase.Items(index).ToString(), index, g, Me.Font, indexAreaSize)
                ' Width and height are maximised separately, so they may come from different
                ' items.
                Me.indexAreaSize = New Size(Math.Max(indexAreaSize.Width, Me.indexAreaSize.Width), Math.Max(indexAreaSize.Height, Me.indexAreaSize.Height))
                maxHeight = Math.Max(maxHeight, itemSize.Height)
                maxWidth = Math.Max(maxWidth, itemSize.Width)
            Next
        Finally
            ' Releases the cached Graphics even if measuring an item throws.
            DrawUtility.ReleaseCachedGraphics(g)
        End Try

        ' Kept at least 1 when every measurement was zero.
        MyBase.ItemHeight = Math.Max(maxHeight, 1)
        MyBase.HorizontalExtent = maxWidth + Padding
    End Sub

    Private Sub InternalDrawItem(ByVal e As Windows.Forms.DrawItemEventArgs)
        If Items.Count = 0 Then
            Return
        End If

        ' draw the background box
        Dim bounds As Rectangle = e.Bounds
        ' Uses the shared size rather than this item's own, so the column lines up across rows.
        Dim indexBounds As New Rectangle(bounds.Location, indexAreaSize)
        e.Graphics.FillRectangle(SystemBrushes.Control, indexBounds)
        ControlPaint.DrawBorder3D(e.Graphics, indexBounds, Border3DStyle.Raised)

        '' add a little margin 
        indexBounds.X += Padding
        indexBounds.Y += Padding
        ' Insets both sides: an 18 by 17 box at (0,0) becomes 14 by 13 at (2,2).
        indexBounds.Width -= 2 * Padding
        indexBounds.Height -= 2 * Padding

        ' One StringFormat serves both the index and the item text; the Using block also disposes
        ' it on the early return below.
        Using stringFormat As New StringFormat(StringFormatFlags.FitBlackBox Or StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        stringFormat.Alignment = StringAlignment.Center
        ' draw the index
        Using textBrush As New SolidBrush(SystemColors.ControlText)
            DrawUtility.DrawString(e.Graphics, e.Index.ToString(), e.Font, textBrush, indexBounds, stringFormat)
        End Using

        bounds.Width = bounds.Width - indexAreaSize.Width
        bounds.X = bounds.X + indexAreaSize.Width

        ' after letting GDI+ auto format the string for us, if it's multi-line
        ' and the string doesn't fit horizontally vertically center it
        ' so that it looks nicer
        Dim textBackBound As Rectangle = bounds
        textBackBound.Width = textBackBound.Width - BorderWidth
        textBackBound.X = textBackBound.X + BorderWidth

        Dim itemText As String = MyBase.Items(e.Index).ToString()
        Dim textSize As Size = Size.Ceiling(DrawUtility.MeasureString(e.Graphics, itemText, e.Font, itemText.Length, stringFormat))
        ' Centres the text vertically: with a 17-pixel row and 13-pixel text, the top moves down
        ' by 2.
        textBackBound.Y = CInt(textBackBound.Y + ((textBackBound.Height - textSize.Height) / 2))
        ' Empty text leaves the area right of the index box unpainted, with no focus rectangle.
        If itemText Is Nothing OrElse itemText.Length = 0 Then
            Return
        End If
        ' These helper-made brushes are not in a Using block, so they are disposed by hand below.
        Dim foreBrush As SolidBrush = Utilities.CreateSolidBrush(e.ForeColor)
        Dim backBrush As SolidBrush = Utilities.CreateSolidBrush(e.BackColor)
        e.Graphics.FillRectangle(backBrush, bounds)
        stringFormat.Alignment = StringAlignment.Near
        stringFormat.Trimming = StringTrimming.None
        DrawUtility.DrawString(e.Graphics, itemText, e.Font, foreBrush, textBackBound, stringFormat)
        ' clean up our brushes
        foreBrush.Dispose()
        backBrush.Dispose()

        ' draw the little focus rect here 
        If (e.State And DrawItemState.Focus) = DrawItemState.Focus Then
            ControlPaint.DrawFocusRectangle(e.Graphics, bounds, e.ForeColor, e.BackColor)
        End If
        End Using
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' Custom painting runs only while DrawMode stays OwnerDrawFixed; the DrawItem event is
        ' raised either way.
        If MyBase.DrawMode = DrawMode.OwnerDrawFixed Then
            InternalDrawItem(e)
        End If
        ' plus raise draw item event
        MyBase.OnDrawItem(e)
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        ' A new font changes every measurement, so sizes are recomputed before FontChanged is
        ' raised.
        RefreshSizeCalculations()
        MyBase.OnFontChanged(e)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' in case the user scrolls to the rightmost position then reduces
        ' the size of the listbox, we need to refresh our horizontal extent 
        ' scrollbar and item height
        If MyBase.Width < lastSize.Width Then
            RefreshSizeCalculations()
        End If
        ' Stored after the comparison so the next resize compares against this size.
        lastSize = MyBase.Size
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    ''' Moves selected item up one position
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MoveSelectedUp() As Integer
        If Me.SelectedItems.Count() < 1 Then
            Return ActionFailed
        End If

        Dim selectedObject = Me.SelectedItem
        Dim selectedIndex = Me.SelectedIndex
        ' The first item cannot move up; 0 is returned and nothing changes.
        If selectedIndex < 1 Then
            Return 0
        End If
        ' Removing and reinserting one place earlier swaps the item with its predecessor (3 goes
        ' to 2, the old 2 to 3), then reselects it.
        Me.Items.RemoveAt(selectedIndex)
        Me.Items.Insert(selectedIndex - 1, selectedObject)
        Me.SelectedIndex = selectedIndex - 1
        Return selectedIndex - 1

    End Function
    ''' <summary>
    ''' Moves selected item down one position
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MoveSelectedDown() As Integer
        If Me.SelectedItems.Count() < 1 Then
            Return ActionFailed
        End If

        Dim selectedObject = Me.SelectedItem
        Dim selectedIndex = Me.SelectedIndex
        ' The last item stays put and its index, Count - 1, is returned.
        If selectedIndex >= (Me.Items.Count() - 1) Then
            Return Me.Items.Count - 1
        End If
        Me.Items.RemoveAt(selectedIndex)
        Me.Items.Insert(selectedIndex + 1, selectedObject)
        Me.SelectedIndex = selectedIndex + 1
        Return selectedIndex + 1


    End Function
End Class
