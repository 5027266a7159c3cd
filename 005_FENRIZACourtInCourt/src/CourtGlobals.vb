' Holds application-wide state and helpers for the in-court module: a shared cGlobal instance, a
' pluggable keybinding lookup and two styling routines for C1FlexGrid grids. Globals is read
' elsewhere in this code, for instance to register background workers, so it must be assigned
' before such callers run. The keybinding lookup depends on delGetKeybindByName being set by other
' code, and until then it answers with no key.
Imports FENRIZA.Court.Business

Public Module CourtGlobals

  Public Globals As cGlobal = Nothing

  'Code smell, but, will need to be replaced by dialog refactor
  Public delGetKeybindByName As DelegateTypeGetKeybindByName = Nothing
  Public Delegate Function DelegateTypeGetKeybindByName(ByVal psCommandName As String) As Windows.Forms.Keys
  ''' <summary>
  ''' Returns Keys.None while no delegate is assigned, so callers get the same answer whether a
  ''' command has no binding or the lookup is not yet wired.
  ''' </summary>
  Public Function GetKeybindByName(ByVal psCommandName As String) As Windows.Forms.Keys
    If delGetKeybindByName IsNot Nothing Then
      Return delGetKeybindByName(psCommandName)
    Else
      Return Windows.Forms.Keys.None
    End If
  End Function

  ''' <summary>
  ''' Applies the standard court palette, flat borders and a 10 pt Microsoft Sans Serif font to the
  ''' grid's alternate, empty-area, fixed, editor and normal styles.
  ''' </summary>
  Public Sub SetGridColors(ByRef pFG As C1.Win.C1FlexGrid.C1FlexGrid)
    ' Any exception is swallowed, and styles set before the failing one stay applied.
    Try
      With pFG.Styles
        .Alternate.BackColor = Color.AliceBlue
        .Alternate.Border.Color = CourtConstants.Colors.FlexGridCellBorder
        .Alternate.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .EmptyArea.BackColor = Color.AliceBlue
        .EmptyArea.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        .Fixed.BackColor = CourtConstants.Colors.FlexGridFixedBackground
        .Fixed.Border.Color = CourtConstants.Colors.FlexGridCellBorder
        .Fixed.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .Fixed.Font = New Font("Microsoft Sans Serif", 10)
        .Editor.Border.Color = CourtConstants.Colors.FlexGridCellBorder
        .Editor.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .Normal.Border.Color = CourtConstants.Colors.FlexGridCellBorder
        .Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .Normal.Font = New Font("Microsoft Sans Serif", 10)
      End With
    Catch ex As Exception

    End Try

  End Sub

  'ICP backcolor
  <System.Runtime.CompilerServices.Extension()> Public Sub SetGridColorsICP(ByRef pFG As C1.Win.C1FlexGrid.C1FlexGrid)
    ' Extension variant for ICP grids, with a gray palette, black fixed text and fixed cells that
    ' show only images (DisplayEnum.ImageOnly); errors are swallowed here as well, keeping
    ' whatever styles were already set.
    Try
      With pFG.Styles
        .Alternate.BackColor = Color.Gainsboro
        .Alternate.Border.Color = Color.Gray
        .Alternate.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .EmptyArea.BackColor = Color.Gainsboro
        .EmptyArea.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        .Fixed.BackColor = Color.DarkGray
        .Fixed.ForeColor = Color.Black
        .Fixed.Border.Color = Color.Gray
        .Fixed.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .Fixed.Font = New Font("Microsoft Sans Serif", 10)
        .Fixed.Display = C1.Win.C1FlexGrid.DisplayEnum.ImageOnly
        .Editor.Border.Color = Color.Gray
        .Editor.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .Normal.Border.Color = Color.Gray
        .Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
        .Normal.Font = New Font("Microsoft Sans Serif", 10)
        ' An alpha of 175 out of 255 makes the highlight and focus fill partly transparent.
        .Highlight.BackColor = Color.FromArgb(175, 255, 192, 128)
        .Highlight.ForeColor = Color.Black
        .Highlight.Border.Color = Color.Gray
        .Focus.BackColor = Color.FromArgb(175, 255, 192, 128)
        .Focus.ForeColor = Color.Black
        .Focus.Border.Color = Color.Gray
      End With
    Catch ex As Exception

    End Try

  End Sub
End Module
