''' <summary>
''' Dialog for choosing whether a payment is voided as NSF or as a plain VOID. Each radio handler
''' unchecks the other button and records its choice in VoidType, and OK closes with OK only once a
''' choice exists.
''' </summary>
Public Class frmVoidPayment

    ''' <summary>
    ''' Stays NONE until a radio button is checked, and no handler resets it afterward.
    ''' </summary>
    Public VoidType As eVoidType = eVoidType.NONE

    Private Sub radNSF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNSF.CheckedChanged
        If Me.radNSF.Checked Then
            Me.radVOID.Checked = False
            VoidType = eVoidType.NSF
        End If
    End Sub

    Private Sub radVOID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radVOID.CheckedChanged
        If Me.radVOID.Checked Then
            Me.radNSF.Checked = False
            VoidType = eVoidType.VOID
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing chosen, OK reports Cancel, the same result as the Cancel button.
        If VoidType <> eVoidType.NONE Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
