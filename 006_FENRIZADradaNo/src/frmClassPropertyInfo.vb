Imports FENRIZA.SharedRemoting

Public Class frmClassPropertyInfo

    Public ReadOnly Property ClassInfoControl As ucClassPropertyInfo
        Get
            Return ClassPropertyInfo
        End Get
    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Brings Up the audit for the current main table item that was passed to the ClassInfoControl
    ''' </summary>
    Private Sub btnShowAudit_Click(sender As System.Object, e As System.EventArgs) Handles btnShowAudit.Click
        ShowAudit()
    End Sub

    Private Sub frmClassPropertyInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set, so this shortcut works while a child control has focus, even when the
        ' button is hidden.
        If e.KeyData = StaticInfo.GetKeybindByName("ViewAudit") Then
            ShowAudit()
        End If
    End Sub

    Private Sub frmClassPropertyInfo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The button shows only when the object is a FENRIZABaseClassItem and an audit handler is
        ' registered.
        If TypeOf ClassPropertyInfo.SelectedObject Is FENRIZABaseClassItem AndAlso Not StaticInfo.delShowAudit Is Nothing Then
            btnShowAudit.Visible = True
        Else
            btnShowAudit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the object is not a FENRIZABaseClassItem or no audit handler is
    ''' registered.
    ''' </summary>
    Public Sub ShowAudit()
        If TypeOf ClassPropertyInfo.SelectedObject Is FENRIZABaseClassItem Then
            Dim vClass As FENRIZABaseClassItem
            vClass = DirectCast(ClassPropertyInfo.SelectedObject, SharedRemoting.FENRIZABaseClassItem)
            If Not StaticInfo.delShowAudit Is Nothing Then
                StaticInfo.delShowAudit.Invoke(vClass.GetTableName, ClassPropertyInfo.SelectedField, vClass.ID)
            End If
        End If
    End Sub
End Class
