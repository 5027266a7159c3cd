' Shows a new e-filing beside earlier cases that may be duplicates of it. The constructor opens
' the filing's case, takes its first parcel and the first party whose type contains "GRANTOR", and
' goes on only if such a party exists. It then fills the left-side fields and runs a stored
' duplicate search on that grantor's name and address. Each result row is copied into the grid,
' and selecting a grid row opens that case and fills the right-side fields.
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)>
Public Class ucDuplicateCaseValidation

	Private _CaseObject As cCase = Nothing
	Private _Grantor As cEfileParty = Nothing
	Private _eFileParcel As cEFileParcel = Nothing
	Private _eFileObject As cEfile = Nothing

	Sub New(ByRef pceFile As cEfile)

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

		Me.Dock = DockStyle.Fill
		_CaseObject = CourtGlobal.Globals.OpenGlobalCase(pceFile.CaseID)
		_eFileParcel = pceFile.EFileParcels.FirstOrDefault
		_eFileObject = pceFile

		For Each Party As cEfileParty In pceFile.EfilePartys
			' Contains is a substring match, so any party type that includes "GRANTOR" qualifies,
			' and the first in list order wins.
			If Party.PartyType.Contains("GRANTOR") Then
				_Grantor = Party
				Exit For
			End If
		Next
		If _Grantor IsNot Nothing Then SetupDisplay()
	End Sub

	Private Sub SetupDisplay()
		LoadNewCaseInformation()
		LoadDuplicates()
		' The grid's row count includes its header row, so a count above one means the search
		' added at least one row.
		If fgDuplicates.Rows.Count > 1 Then
			fgDuplicates_AfterSelChange(Me, Nothing)
		End If
	End Sub
	Private Sub LoadNewCaseInformation()
		txtCaseNumber1.Text = _CaseObject.CaseNumber
		txtCaseStatus1.Text = _CaseObject.CaseStatus
		txtLoanType1.Text = _eFileParcel.LoanType
		txtLoanNumber1.Text = _eFileParcel.LoanNumber
		txtGrantorName1.Text = _Grantor.DisplayName
		txtGrantorAddress1.Text = _Grantor.DisplayAddress
		txtAttorneyFileNumber1.Text = _eFileParcel.AttorneyFileNumber
	End Sub
	Private Sub LoadDuplicates()
		' The search text comes from a stored query record; if that record is missing, no search
		' runs and PotentialDuplicateCount is left unchanged.
		Dim Query As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("PotentialDuplicateFilings", "Case.General")
		If Query IsNot Nothing Then
			Dim Cmd = CourtGlobal.Database.GetCommand(Query.QueryText)
			With Cmd.Parameters
				.Add(CourtGlobal.Database.Param("LastOrBusinessName", _Grantor.LastOrBusinessName))
				.Add(CourtGlobal.Database.Param("FirstName", _Grantor.FirstName))
				.Add(CourtGlobal.Database.Param("MiddleName", _Grantor.MiddleName))
				.Add(CourtGlobal.Database.Param("Address1", _Grantor.Address1))
				.Add(CourtGlobal.Database.Param("Address2", _Grantor.Address2))
				.Add(CourtGlobal.Database.Param("City", _Grantor.City))
				.Add(CourtGlobal.Database.Param("State", _Grantor.State))
				.Add(CourtGlobal.Database.Param("Zip", _Grantor.Zip))
			End With

			Dim ds As DataSet = Nothing

			' Any exception from the search is swallowed here; Finally disposes the command
			' whether or not the search succeeded.
			Try
				ds = CourtGlobal.Database.GetDataSet(Cmd, False)
			Catch ex As Exception
			Finally
				Cmd.Dispose()
			End Try
			' A failed search leaves no data set, and the duplicates grid stays empty.
			If ds Is Nothing Then Exit Sub
			Dim dt As DataTable = ds.Tables(0)

			' An empty result table records zero.
			_eFileObject.PotentialDuplicateCount = dt.Rows.Count

			For Each row As DataRow In dt.Rows
				fgDuplicates.Rows.Add()
				For Each column As DataColumn In dt.Columns
					' Values are copied by column name, so each column the query returns must
					' exist in the grid under the same name, including CaseNumber, which the
					' selection handler reads.
					fgDuplicates.Rows(fgDuplicates.Rows.Count - 1)(column.ColumnName) = row(column.ColumnName)
				Next
			Next
		End If
	End Sub

	Private Sub fgDuplicates_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgDuplicates.AfterSelChange
		' Reads the top row of the current selection; SetupDisplay calls this with Nothing for the
		' event args.
		Dim CaseNumber As Object = fgDuplicates.Rows(fgDuplicates.Selection.TopRow)("CaseNumber")

		If CaseNumber IsNot Nothing Then

			Dim DupCase As cCase = CourtGlobal.Globals.OpenGlobalCase(CaseNumber.ToString)
			' Unlike the constructor's Contains test, this needs the party type to equal "GRANTOR"
			' exactly.
			Dim DupGrantor As cCaseParty = (From x As cCaseParty In DupCase.CaseParties Where x.CasePartyType = "GRANTOR").FirstOrDefault

			txtCaseNumber2.Text = DupCase.CaseNumber
			txtCaseStatus2.Text = DupCase.CaseStatus
			txtLoanType2.Text = DupCase.FirstCaseForeclosure.LoanType
			txtLoanNumber2.Text = DupCase.FirstCaseForeclosure.LoanNumber
			txtGrantorName2.Text = DupGrantor.DisplayName
			txtGrantorAddress2.Text = DupGrantor.DisplayAddress
			txtAttorneyFileNumber2.Text = DupCase.FirstCaseForeclosure.AttorneyFileNumber
		End If
	End Sub
End Class
