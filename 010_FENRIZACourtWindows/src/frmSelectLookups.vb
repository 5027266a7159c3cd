' A dialog lists the lookups of one lookup group in a grid with a tick column and turns the ticked
' codes into a comma-separated string. The constructor fills the grid once, sorted by display
' order and then code. A caller can pre-tick codes through the SelectedCodes setter, show the
' dialog, and read SelectedCodes back after OK or Cancel has set DialogResult.
Imports FENRIZALib.Conversion

Public Class frmSelectLookups
    Private Enum fgCol
        [Select]
        Code
        Description
    End Enum
    Public Sub New(ByVal pLookupGroup As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.LoadGrid(pLookupGroup)
        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' True once the grid is disposed or is being disposed, so callers can skip touching it.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return Me.fg.IsDisposed OrElse Me.fg.Disposing
    End Function
    ''' <summary>
    ''' True when the index is below the fixed rows, past the last row, or the grid is gone.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal pindex As Integer) As Boolean
        Return (Me.Bugoff) OrElse pindex < Me.fg.Rows.Fixed OrElse pindex > Me.fg.Rows.Count - 1
    End Function
    Private Sub LoadGrid(ByVal plookupGroup As String)
        Dim laLookups As Business.cLookups
        Dim lrow As C1.Win.C1FlexGrid.Row
        laLookups = CourtGlobal.Globals.Lookups.GetLookups(plookupGroup, "", "")
        laLookups.Sort("DisplayOrder,Code")
        For Each llookup As Business.cLookup In laLookups
            lrow = Me.fg.Rows.Add
            lrow.Item(fgCol.Code) = llookup.Code
            lrow.Item(fgCol.Description) = llookup.Description
        Next
        ' Clears the grid's current row after loading, so no row starts out current.
        Me.fg.Row = -1
    End Sub
    ''' <summary>
    ''' The getter joins trimmed codes of ticked rows in grid order, e.g. ticked rows A and C give
    ''' "A,C".
    ''' </summary>
    Public Property SelectedCodes() As String
        Get
            Dim llIndex As Integer
            Dim lSB As New Text.StringBuilder
            For llIndex = 0 To Me.fg.Rows.Count - 1
                If CBoolFromObj(Me.fg.Rows(llIndex).Item(fgCol.Select)) Then
                    lSB.AppendFormat("{0}{1}", IIf(lSB.Length > 0, ",", ""), StringFromObject(Me.fg.Rows(llIndex).Item(fgCol.Code)).Trim)
                End If
            Next
            Return lSB.ToString
        End Get
        Set(ByVal Value As String)
            Dim lasOldCodes() As String
            Dim lsOldCode As String
            Dim llIndex As Integer
            ' A blank value leaves the grid as it is; existing ticks are never cleared here, only
            ' added.
            If Value.Trim.Length > 0 Then
                lasOldCodes = Split(Value, ",")
                For Each lsOldCode In lasOldCodes
                    For llIndex = 0 To Me.fg.Rows.Count - 1
                        ' Matching ignores case and surrounding spaces, so " a" ticks row A; codes
                        ' with no matching row are ignored, and only the first matching row is
                        ' ticked.
                        If String.Compare(StringFromObject(Me.fg.Rows(llIndex).Item(fgCol.Code)).Trim, lsOldCode.Trim, True) = 0 Then
                            Me.fg.Rows(llIndex).Item(fgCol.Select) = True
                            Exit For
                        End If
                    Next
                Next
            End If

        End Set

    End Property
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
