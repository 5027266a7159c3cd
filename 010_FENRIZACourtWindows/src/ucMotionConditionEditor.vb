' Edits a case motion's conditions, which arrive as one pipe-delimited string, as a list of
' separate entries. Assigning CaseMotion splits that string into _conditionList, and the
' constructor does this assignment. After that, every change goes to the list first and then
' lvConditions is rebuilt from it: text confirmed with Enter, picks from the quick-conditions
' dialog, and Delete on a selected row. The motion's own Conditions value is not written here; the
' edited set is read back through NewConditions, which joins the list with the same separator.
<System.ComponentModel.ToolboxItem(False)> Partial Public Class ucMotionConditionEditor
    Inherits System.Windows.Forms.UserControl

    Public Sub New(ByVal pcaseMotion As Business.cCaseMotion)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.CaseMotion = pcaseMotion
    End Sub

    Private _caseMotion As Business.cCaseMotion = Nothing
    Private _conditionList As New List(Of String)

    Public ReadOnly Property NewConditions() As String
        Get
            Dim lretString As String = String.Empty

            ' An empty list yields an empty string rather than a lone separator; entries "A" and
            ' "B" yield "A|B".
            If _conditionList.Count > 0 Then
                lretString = Join(_conditionList.ToArray, "|")
            End If
            Return lretString
        End Get
    End Property

    Public Property CaseMotion() As Business.cCaseMotion
        Get
            Return _caseMotion
        End Get
        Set(ByVal value As Business.cCaseMotion)
            _caseMotion = value
            ' Assigning a motion discards any list edits, because SetupDisplay clears the list and
            ' reloads it from the new motion.
            Me.SetupDisplay()
        End Set
    End Property

    Private Sub SetupDisplay()
        _conditionList.Clear()
        If Not (Me.CaseMotion Is Nothing) Then
            If Me.CaseMotion.Conditions.Length > 0 Then
                For Each lcondition As String In Split(Me.CaseMotion.Conditions, "|")
                    ' Blank or whitespace-only pieces, such as the empty one in "A||B", are
                    ' skipped. Kept pieces are stored untrimmed, and duplicates already in the
                    ' string are not removed.
                    If lcondition.Trim.Length > 0 Then _conditionList.Add(lcondition)
                Next
            End If
        End If
        Me.UpdateListView()
    End Sub

    Private Sub UpdateListView()
        Me.lvConditions.SuspendLayout()
        Me.lvConditions.Clear()
        Dim lvi As ListViewItem = Nothing
        For Each lcondition As String In _conditionList
            lvi = New ListViewItem(lcondition)
            Me.lvConditions.Items.Add(lvi)
        Next
        Me.lvConditions.ResumeLayout()
    End Sub

    Private Sub txtCondition_KeyDown( _
                ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtCondition.KeyDown
        If Me.txtCondition.Text.Trim.Length > 0 Then
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Contains is an exact, case-sensitive match, so "Bond" and "bond" can both be
                    ' added.
                    If Not _conditionList.Contains(Me.txtCondition.Text.Trim) Then
                        _conditionList.Add(Me.txtCondition.Text.Trim)
                        Me.UpdateListView()
                    End If
            End Select
        End If
    End Sub

    Private Sub btnQuickConditions_Click( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
            Handles btnQuickConditions.Click
        Using lfrm As New CourtControls.frmPopLookups("Motion Conditions", CourtGlobal.Globals.Lookups.GetLookups("MotionConditions", "", ""), True, False)
            If lfrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                For Each lkup As Business.cLookup In lfrm.SelectedItems
                    If Not _conditionList.Contains(lkup.Description) Then
                        _conditionList.Add(lkup.Description)
                    End If
                Next
                UpdateListView()
            End If
        End Using
    End Sub

    Private Function GetSelectedCondition() As String
        Dim lretString As String = String.Empty
        If Me.lvConditions.SelectedItems.Count > 0 Then
            lretString = Me.lvConditions.SelectedItems.Item(0).Text
        End If
        Return lretString
    End Function

    Private Sub lvConditions_KeyDown( _
                ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles lvConditions.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                ' With no row selected, the lookup is for an empty string, which matches no loaded
                ' or typed entry. Remove deletes only the first matching entry.
                If _conditionList.Contains(Me.GetSelectedCondition) Then
                    _conditionList.Remove(Me.GetSelectedCondition)
                    Me.UpdateListView()
                End If
        End Select
    End Sub

End Class
