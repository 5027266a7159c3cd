''' <summary>
''' Edits the conditions of a case motion in a ucMotionConditionEditor. OK stores the edited list
''' ("|"-joined) in the motion's Conditions and saves the motion.
''' </summary>
Public Class frmEditMotionConditions

    Private _motion As cCaseMotion

    Public Sub New(ByVal motion As cCaseMotion)
        InitializeComponent()

        _motion = motion
        ucConditions = New ucMotionConditionEditor(motion) With {.Dock = DockStyle.Fill}
        Me.Controls.Add(ucConditions)
        ucConditions.BringToFront()
        If motion IsNot Nothing Then Me.Text = String.Format("Conditions - {0}", motion.MotionTypeDescription)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If _motion IsNot Nothing Then
            _motion.Conditions = ucConditions.NewConditions
            _motion.Save()
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
