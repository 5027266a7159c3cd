' Lists the user's recently used cases in a grid and opens one when its row is double-clicked. The
' case list is deserialized once from the user preferences into a field, and each Changed event
' from that list clears and rebuilds every row. Each row keeps its case object in UserData, which
' both the row refresh and the double-click handler read back.
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Shared
Imports FENRIZA.CPI.Windows.Core
Imports FENRIZA.CPI.Windows.Classes
Imports FENRIZA.Court.Business

Public Class ucMyCases

  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    SetupDisplay()

  End Sub

#Region " Listeners "

  ''' <summary>
  ''' Stays Nothing until the first SetupDisplay call fills it, so later rebuilds reuse this list
  ''' and the preferences are read only once.
  ''' </summary>
  Private WithEvents _mroCases As MROCases = Nothing

#End Region

#Region " Setup Methods "

  Private Sub SetupDisplay()
    System.Windows.Forms.Application.UseWaitCursor = True
    fg.Rows.Count = 0

    If _mroCases Is Nothing Then
      Dim pref = CourtGlobal.Globals.UserPreferences.GetMROCases
      If pref.ElementData <> "" Then
        Try
          _mroCases = FENRIZALib.Shared.DeserializeXMLToObject(pref.ElementData, GetType(MROCases))
        Catch ex As Exception
          CourtGlobal.LogMessage("Could not Deserialize MRO Cases List: " & ex.Message, ex, TraceEventType.Warning, False)
        End Try
      End If
      ' An empty preference, or XML that fails to deserialize and is logged as a warning, falls
      ' back to an empty list, so the loop below adds no rows.
      If _mroCases Is Nothing Then
        _mroCases = New MROCases
      End If
    End If

    For Each caseItem As MROCase In _mroCases
      Dim row = fg.Rows.Add
      row.UserData = caseItem
      RefreshRow(row.Index)

    Next

    System.Windows.Forms.Application.UseWaitCursor = False
  End Sub

  Private Sub RefreshRow(ByVal i As Integer)
    Dim row = fg.Rows(i)
    Dim recentCase = CType(row.UserData, MROCase)

    ' The first column shows only a colored background and a folder icon, so its text is blanked.
    row("CaseColor") = ""

    Dim s = fg.Styles.Add(recentCase.TabColor.Color.ToString)
    s.BackColor = recentCase.TabColor.Color
    fg.SetCellStyle(i, 0, s)
    fg.SetCellImage(i, 0, My.Resources.Resources.Folder_16)

    row("CaseNumber") = recentCase.CaseNumber
    row("CaseStyle") = recentCase.CaseVS
  End Sub

#End Region

#Region " Listener Update Methods "

  Private Sub UpdateRecent(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mroCases.Changed
    SetupDisplay()
  End Sub

#End Region

#Region " Events "

  Private Sub fg_dblclick(ByVal sender As Object, ByVal e As EventArgs) Handles fg.DoubleClick
    ' r1 is negative when no row is selected, and then nothing is opened.
    If fg.Selection.r1 < 0 Then Exit Sub
    Dim row = fg.Rows(fg.Selection.r1)

    System.Windows.Forms.Application.UseWaitCursor = True
    CourtGlobal.HandleToMainForm.OpenSingleCase(CType(row.UserData, MROCase).CaseID)
    System.Windows.Forms.Application.UseWaitCursor = False
  End Sub

#End Region

End Class
