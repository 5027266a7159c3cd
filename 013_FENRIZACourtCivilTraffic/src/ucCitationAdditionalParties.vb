''' <summary>
''' Holds a variable list of ucAdditionalParty rows inside pnlParties. btnAdd docks a new row and
''' subscribes to its RemoveMe event, which RemoveControl handles by unhooking, removing and
''' disposing that row. AdditionalParties and DataMissing both scan the panel's children: the first
''' collects ID and type from valid rows, and the second reports whether any row is invalid. F7 and
''' F8 raise the shared PreviousStep and NextStep events, so a handler attached once hears them from
''' every instance.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCitationAdditionalParties

    Public Shared Event NextStep(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shared Event PreviousStep(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "Properties"

    Public ReadOnly Property AdditionalParties() As List(Of cPartyInfo)
        Get
            Dim listParties As New List(Of cPartyInfo)
            Dim partyInfo As cPartyInfo = Nothing
            Dim uAddParty As ucAdditionalParty = Nothing

            For Each ctl As Control In pnlParties.Controls
                If TypeOf ctl Is ucAdditionalParty Then
                    uAddParty = TryCast(ctl, ucAdditionalParty)
                    If uAddParty IsNot Nothing Then
                        ' Invalid rows are skipped without notice, so the list can be shorter than
                        ' the row count, and an empty panel yields an empty list.
                        If uAddParty.ValidData Then
                            partyInfo = New cPartyInfo
                            partyInfo.PartyID = uAddParty.PartyID
                            partyInfo.CasePartyType = uAddParty.CasePartyType
                            listParties.Add(partyInfo)
                        End If
                    End If
                End If
            Next
            Return listParties
        End Get
    End Property

#End Region

#Region "Private Methods"

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim partyControl As New ucAdditionalParty
        partyControl.Dock = DockStyle.Top
        AddHandler partyControl.RemoveMe, AddressOf RemoveControl
        Me.pnlParties.Controls.Add(partyControl)
        ' Bringing the row to the front makes it dock last, so with DockStyle.Top each new row
        ' lands below the earlier ones.
        partyControl.BringToFront()
    End Sub

    Private Sub RemoveControl(sender As Object, e As System.EventArgs)
        ' Suspending layout lets the remaining docked rows re-flow once, after the removal.
        pnlParties.SuspendLayout()
        Dim removeCtl As ucAdditionalParty = TryCast(sender, ucAdditionalParty)
        If removeCtl IsNot Nothing Then
            RemoveHandler removeCtl.RemoveMe, AddressOf RemoveControl
            pnlParties.Controls.Remove(removeCtl)
            removeCtl.Dispose()
        End If
        pnlParties.ResumeLayout()
    End Sub

#End Region

#Region "Public Methods"

    Public Sub ClearParties()
        ' The loop runs backwards because disposing a child takes it out of Controls, and a
        ' forward index would then skip rows.
        For i As Integer = Me.pnlParties.Controls.Count - 1 To 0 Step -1
            Me.pnlParties.Controls(i).Dispose()
        Next
        Me.pnlParties.Controls.Clear()
    End Sub

    Public Function DataMissing() As Boolean
        For Each ctl As Control In pnlParties.Controls
            If TypeOf ctl Is ucAdditionalParty Then
                ' Returns at the first invalid row; with no rows it returns False, so an empty
                ' panel counts as complete.
                If Not (TryCast(ctl, ucAdditionalParty)).ValidData Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

#End Region

#Region "Control Events"

    Private Sub ucCitationAdditionalParties_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F7
                ' Me is passed as sender so handlers of the shared event can tell which instance
                ' raised it.
                RaiseEvent PreviousStep(Me, EventArgs.Empty)
            Case Keys.F8
                RaiseEvent NextStep(Me, EventArgs.Empty)
        End Select
    End Sub

#End Region

End Class
