' Asks the user to confirm, then calls Delete(False) on every entry in Documents and saves the
' collection once at the end. It then clears the page state and resets the viewer, with one path
' for PDF content and another for image content. It also declares the delegate types that this
' control's events use.
Imports System.Windows.Forms
Imports Drarivan.ImagXpressSdk
Imports System.Drawing.Imaging
Imports Drarivan.NotateXpressSdk
Imports System.Drawing
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Partial Public Class ImageViewer
	Inherits UserControl

	''' <summary>
	''' Deletes all pages
	''' </summary>
	Private Sub DeleteAllPages()
		If Documents Is Nothing Then Return
		Dim msg As String = "Are you sure you wish to delete all pages?"
		If MessageBox.Show(msg, "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
																	 = DialogResult.Yes Then

			' Walks from the last index down to 0, so if Delete removes an entry from Documents,
			' the indices still to be visited do not shift.
			For tmpIndex As Integer = Documents.count - 1 To 0 Step -1
				Documents.ElementAt(tmpIndex).Delete(False)
			Next tmpIndex
			Documents.Save()

			' Set to -1 because no pages remain, so no page can be current.
			PageNumber = -1
			SetPageCount()

			If IsPDF Then
				IXView.Visible = True
				IXView.BringToFront()
				_pdfBrowser.Visible = False
			Else
				If IXView.Image IsNot Nothing Then
					' Disposed before the reference is cleared, so the image's resources are
					' released now rather than left for garbage collection.
					IXView.Image.Dispose()
					IXView.Image = Nothing
				End If

				IXView.Refresh()
			End If

			ShowDeleteButtons = False
			ShowPrintButton = False
			_allPagesDeleted = True
		End If
	End Sub

	Public Delegate Sub BeforeImageDespeckled_DeskewedEventHandler(sender As cDocument, e As EventArgs)
	Public Delegate Sub FinishedRedactionEventHandler()
	Public Delegate Sub ImageChangedEventHandler(docID As Integer, e As EventArgs)
	Public Delegate Sub ImageDespeckled_DeskewedEventHandler(sender As cDocument, image As ImageX, e As EventArgs)
	Public Delegate Sub PageNumberChangedEventHandler(sender As Object, e As EventArgs)

End Class
