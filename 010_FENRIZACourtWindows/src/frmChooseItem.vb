''' <summary>
''' A dialog for picking one object from a tree whose nodes carry the candidates in their Tag. The
''' caller reads SelectedItem once DialogResult is set. Single clicks store a node's Tag without any
''' check. OK passes the selected node's Tag through the SelectedItem setter, which applies the
''' SelectType check when a type is set. A double-click on a tagged node closes with OK without that
''' check, and Cancel clears the selection before closing.
''' </summary>
Public Class frmChooseItem

    Private mcSelectedItem As Object = Nothing
    ''' <summary>
    ''' Nothing means any type of item is accepted.
    ''' </summary>
    Private mcSelectType As Type = Nothing

    Public Property SelectedItem() As Object
        Get
            Return mcSelectedItem
        End Get
        Set(ByVal Value As Object)
            ' The type check is exact, so subclasses are rejected. The message drops the first
            ' character of the type name, e.g. "cCase" gives "Please choose a Case". Only this
            ' setter checks the type. The OK handler goes through it; the node click handlers assign the field directly.
            If mcSelectType Is Nothing = False AndAlso Value Is Nothing = False AndAlso Value.GetType.Equals(mcSelectType) = False Then
                MessageBox.Show("Please choose a " & mcSelectType.Name.Substring(1), "Incorrect Item", System.Windows.Forms.MessageBoxButtons.OK)
                mcSelectedItem = Nothing
            Else
                mcSelectedItem = Value
            End If
        End Set
    End Property

    Public Property SelectType() As Type
        Get
            Return mcSelectType
        End Get
        Set(ByVal value As Type)
            mcSelectType = value
        End Set
    End Property

#Region " Form Events "

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' With no selected node, the value stored by the last click is kept unchecked.
            If tvItems.SelectedNode Is Nothing = False Then Me.SelectedItem = tvItems.SelectedNode.Tag
            ' A value the setter rejected is Nothing here, so the dialog stays open for another
            ' choice.
            If mcSelectedItem Is Nothing = False Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Cleared so a caller that reads SelectedItem after cancelling gets Nothing.
            mcSelectedItem = Nothing
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub tvItems_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvItems.NodeMouseClick
        Try
            mcSelectedItem = e.Node.Tag
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub tvItems_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvItems.NodeMouseDoubleClick
        Try
            mcSelectedItem = e.Node.Tag
            ' A double-click on a node without a Tag sets no DialogResult, so the dialog stays
            ' open.
            If mcSelectedItem Is Nothing = False Then
                If e.Node.Tag Is Nothing = False Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

#End Region

End Class
