' Lists every scan batch that is not yet complete in a grid and lets the user pick one by
' double-clicking it, returning its ID through ScanBatchID with an OK dialog result. The
' constructor fills the grid first and then adds two named cell styles. Each grid row carries its
' batch object, which the double-click handler reads back to check court-type access before
' closing.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Public Class frmOpenBatch

	Private _loading As Boolean
	Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		SetupDisplay()
	End Sub

	Private _okStyle As CellStyle
	Private _updateStyle As CellStyle
	Private _scanBatch As Integer
	Public ReadOnly Property ScanBatchID As Integer
		Get
			Return _scanBatch
		End Get
	End Property
	Private Sub SetupDisplay()
		LoadGrid()
		SetupGridStyles()
	End Sub

	Private Sub SetupGridStyles()
		_okStyle = fg.Styles.Add("OkStyle")
		_okStyle.ForeColor = System.Drawing.Color.Black
		_okStyle.Font = New Font(fg.Font, FontStyle.Regular)

		_updateStyle = fg.Styles.Add("UpdateStyle")
		_updateStyle.ForeColor = System.Drawing.Color.Silver
		_updateStyle.Font = New Font(fg.Font, FontStyle.Regular)
	End Sub

	Private Sub LoadGrid()
		_loading = True

		Application.UseWaitCursor = True
		fg.Visible = False
		' Keeps only row 0, the header, so batches fill rows 1 and up; the double-click handler
		' ignores row 0 for this reason.
		fg.Rows.Count = 1

		Dim scanbatches As cScanBatches = cScanBatch.GetBatchesNotComplete()
		Dim Row As Row
		Dim CourtType As String = "NONE"

		For Each sb As cScanBatch In scanbatches
			Row = Me.fg.Rows.Add
			' If the court type ID is not found in the global list, the cell shows "NONE" and the
			' batch is still listed.
			Try
				CourtType = Globals.CourtTypes(sb.CourtTypeID).CourtType
			Catch ex As Exception
				CourtType = "NONE"
			End Try
			With sb
				' The batch object rides on the row so the double-click handler can reach its ID
				' and court type without a reload.
				Row.UserData = sb
				Row.Item(eCol.ScanBatchID) = .ScanBatchID
				Row.Item(eCol.CourtType) = CourtType
				Row.Item(eCol.FileDate) = .FileDate
				' The creator name is loaded only for a positive user ID; otherwise that cell
				' stays empty.
				If .CreateByUserID > 0 Then
					Using u As New cParty(Nothing, Nothing)
						u.Load(.CreateByUserID)
						Row.Item(eCol.CreateUser) = u.DisplayName
					End Using
				End If
				Row.Item(eCol.Comments) = .Comments
				Row.Item(eCol.BadImages) = .BadImageCount
			End With
		Next

		fg.Visible = True
		Application.UseWaitCursor = False

		_loading = False
	End Sub

	Private Enum eCol
		ScanBatchID
		CourtType
		FileDate
		CreateUser
		Comments
		BadImages
	End Enum

	Private Sub fg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
		If fg.Row > 0 Then
			Dim cts As cCourtTypes = Globals.CourtTypes.GetCollectionByCreatePermissions(False)
               Dim sb As cScanBatch = DirectCast(fg.Rows(fg.Row).UserData, cScanBatch)
               With sb
                   ' A batch with no court type (ID of zero or less) opens without a check;
                   ' otherwise its court type must be in the collection returned for create
                   ' permissions.
                   If .CourtTypeID > 0 Then
                       If cts.Contains(.CourtTypeID) Then
						_scanBatch = .ID
						Me.DialogResult = DialogResult.OK
						Me.Close()
					Else
						MessageBox.Show("You do not have access to this Court Type.", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
                   Else
                       _scanBatch = .ID
                       Me.DialogResult = DialogResult.OK
                       Me.Close()
                   End If
               End With
		End If
	End Sub
End Class
