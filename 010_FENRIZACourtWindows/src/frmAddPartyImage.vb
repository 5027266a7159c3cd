''' <summary>
''' A dialog that lets the user load up to three JPEG files into three picture boxes and exposes
''' them through Image1 to Image3. Each Set button passes its slot number to SetImage, which loads
''' the file and sets that slot's flag. The properties return Nothing for any slot the user never
''' filled. OK and Cancel set DialogResult before closing.
''' </summary>
Public Class frmAddPartyImage

    ''' <summary>
    ''' Each flag turns True once its picture box holds a bitmap loaded by SetImage. Until then the
    ''' matching property returns Nothing, even if the box shows an image.
    ''' </summary>
    Private _img1 As Boolean
    Private _img2 As Boolean
    Private _img3 As Boolean

    Public ReadOnly Property Image1() As Image
        Get
            If Me._img1 Then
                Return Me.pic1.Image
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property Image2() As Image
        Get
            If Me._img2 Then
                Return Me.pic2.Image
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property Image3() As Image
        Get
            If Me._img3 Then
                Return Me.pic3.Image
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private Sub SetImage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetImage1.Click
        SetImage(1)
    End Sub

    Private Sub SetImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetImage2.Click
        SetImage(2)
    End Sub

    Private Sub SetImage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetImage3.Click
        SetImage(3)
    End Sub

    Private Sub SetImage(ByVal index As Integer)
        Using dlg As New OpenFileDialog()
            dlg.Filter = "Image Files|*.jpg"
            dlg.Multiselect = False
            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim previous As Image
                ' An index other than 1, 2 or 3 matches no case, so the chosen file is ignored.
                Select Case index
                    Case 1
                        previous = Me.pic1.Image
                        ' If the file cannot be read as a bitmap, this throws before the box or
                        ' flag changes, so the slot keeps its earlier state.
                        Me.pic1.Image = New System.Drawing.Bitmap(dlg.FileName)
                        ' The old image is disposed only after the box holds the new one, and only
                        ' if this form loaded it; an image shown before the first load is left
                        ' undisposed.
                        If Me._img1 AndAlso previous IsNot Nothing Then previous.Dispose()
                        Me._img1 = True
                    Case 2
                        previous = Me.pic2.Image
                        Me.pic2.Image = New System.Drawing.Bitmap(dlg.FileName)
                        If Me._img2 AndAlso previous IsNot Nothing Then previous.Dispose()
                        Me._img2 = True
                    Case 3
                        previous = Me.pic3.Image
                        Me.pic3.Image = New System.Drawing.Bitmap(dlg.FileName)
                        If Me._img3 AndAlso previous IsNot Nothing Then previous.Dispose()
                        Me._img3 = True
                End Select
            End If
        End Using
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
