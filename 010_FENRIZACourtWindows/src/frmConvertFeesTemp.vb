' Converts legacy fee assessments from CourtDataBay..t_assess_header into tblCaseFee, reporting
' progress on the form. It first empties tblCaseFee and tblCaseFeeDisbursement and reseeds their
' identities, then walks the legacy case ids (gin) in blocks of 1000. For each legacy row it
' creates a blank tblCaseFee record and fills it with one UPDATE, linking the charge, fee type and
' the "admin" party as creator and modifier. Running it again replaces earlier results rather than
' adding to them.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Public Class frmConvertFeesTemp

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        lblDisplayStartTime.Text = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime().ToString()
        ' The min and max gin set the range the block loop walks, so gaps in the ids only produce
        ' empty blocks.
        Dim minCaseID As Integer = CInt(CourtGlobal.DataLayer.DataBase.ExecuteScalar("SELECT MIN(gin) FROM CourtDataBay..t_assess_header"))
        Dim maxCaseId As Integer = CInt(CourtGlobal.DataLayer.DataBase.ExecuteScalar("SELECT MAX(gin) FROM CourtDataBay..t_assess_header"))
        Dim numberOfRecordsToConvert As Integer = CInt(CourtGlobal.DataLayer.DataBase.ExecuteScalar("SELECT COUNT(*) FROM CourtDataBay..t_assess_header"))
        Dim totalConverted As Integer = 0
        ' The count sets the progress bar's maximum, and each converted row moves the bar up by
        ' one.
        pbar.Maximum = numberOfRecordsToConvert

        'Clear Temp Tables with Old Records and Reset Identity Counts to 0
        CourtGlobal.DataLayer.DataBase.ExecuteNonQuery("DELETE FROM tblCaseFee")
        ' Reseeding to 0 after the delete makes new CaseFeeID values start again at the bottom of
        ' the range.
        CourtGlobal.DataLayer.DataBase.ExecuteNonQuery("DBCC CHECKIDENT ('tblCaseFee',RESEED,0)")
        CourtGlobal.DataLayer.DataBase.ExecuteNonQuery("DELETE FROM tblCaseFeeDisbursement")
        CourtGlobal.DataLayer.DataBase.ExecuteNonQuery("DBCC CHECKIDENT ('tblCaseFeeDisbursement',RESEED,0)")


        'Populate our dataset of Current Fees
        Dim ds As DataSet = Nothing
        Dim r As DataRow = Nothing
        Dim CaseFeeID As Integer = 0
        Dim CaseChargeID As Integer = 0
        ' The "admin" party's ID is stamped as both creator and modifier on every converted fee.
        Dim UserPartyID As Integer = CInt(CourtGlobal.DataLayer.DataBase.ExecuteScalar("SELECT PartyID FROM tblParty WHERE UserLogin='admin'"))
        Dim sql As New System.Text.StringBuilder
        'Loop through 1000 at a time starting with our min case id
        For i As Integer = minCaseID To maxCaseId Step 1000
            'Query our current charge records for this slot
            ds = CourtGlobal.DataLayer.DataBase.GetDataSet("SELECT * FROM CourtDataBay..t_assess_header WHERE gin BETWEEN " & i.ToString & " AND " & (i + 999).ToString & " ORDER BY gin,iseqno,pay_priority", False)
            'Loop through current records
            For Each r In ds.Tables(0).Rows
                ' The new row's identity is used as the key in the UPDATE's WHERE clause below, so
                ' creating the row and filling it are two separate database calls.
                CaseFeeID = CourtGlobal.DataLayer.DataBase.CreateRecordReturnID("tblCaseFee")
                ' The charge is found by matching both the case id and the legacy initial sequence
                ' number (iseqno).
                CaseChargeID = CInt(CourtGlobal.DataLayer.DataBase.ExecuteScalar("SELECT CaseChargeID FROM tblCaseCharge WHERE CaseID=" & r("gin").ToString & " AND InitialSequenceNumber=" & FENRIZALib.Conversion.CIntFromObj(r("iseqno")).ToString))
                sql = New System.Text.StringBuilder
                sql.Append("UPDATE tblCaseFee SET ")
                sql.Append("CaseID=" & r("gin").ToString & ",")
                sql.Append("CaseChargeID=" & CaseChargeID.ToString & ",")
                sql.Append("SentenceID=0,")
                ' The trimmed legacy fee_group is looked up as a fee code in the global fee list,
                ' and that fee's FeeID is stored.
                sql.Append("FeeID=" & CType(CType(CourtGlobal.Globals.Fees, cBaseFees).GetByFeeCode(r("fee_group").ToString.Trim), cBaseFee).FeeID.ToString & ",")
                ' Invariant culture keeps '.' as the decimal separator in the SQL text whatever
                ' the machine's locale is.
                sql.Append("TotalFee=" & FENRIZALib.Conversion.CDecFromObj(r("assessment_total")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",")
                sql.Append("BaseFineAmount=0,")
                sql.Append("AmountPaid=" & FENRIZALib.Conversion.CDecFromObj(r("assessment_ptd")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",")
                ' Outstanding is total minus paid, so a total of 150.00 with 40.00 paid gives
                ' 110.00.
                sql.Append("AmountOutstanding=" & (FENRIZALib.Conversion.CDecFromObj(r("assessment_total")) - FENRIZALib.Conversion.CDecFromObj(r("assessment_ptd"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",")
                sql.Append("Assessed=1,")
                'assessment_date
                If FENRIZALib.Conversion.CDateFromObj(r("assessment_date")) = System.DateTime.MinValue Then
                    sql.Append("EffectiveDate=NULL,")
                Else
                    sql.Append("EffectiveDate='" & FENRIZALib.Conversion.CDateFromObj(r("assessment_date")).ToString("MM/dd/yyyy") & "',")
                End If
                If FENRIZALib.Conversion.CDateFromObj(r("due_date")) = System.DateTime.MinValue Then
                    sql.Append("DueDate=NULL,")
                Else
                    sql.Append("DueDate='" & FENRIZALib.Conversion.CDateFromObj(r("due_date")).ToString("MM/dd/yyyy") & "',")
                End If
                sql.Append("RestitutionID=0,")
                sql.Append("CreateByUserID=" & UserPartyID.ToString & ",")
                sql.Append("CreateDate = GETDATE(),")
                sql.Append("ModifyByUserID=" & UserPartyID.ToString & ",")
                sql.Append("ModifyDate = GETDATE()")
                sql.Append("WHERE CaseFeeID = " & CaseFeeID.ToString)
                CourtGlobal.DataLayer.DataBase.ExecuteNonQuery(sql.ToString)
                totalConverted += 1
                pbar.Value = totalConverted
            Next
            ds.Dispose()
            ds = Nothing
            ' The label and the screen refresh happen once per block of ids, not once per row.
            lblDisplayCountConverted.Text = totalConverted.ToString & " of " & numberOfRecordsToConvert
            ' The conversion runs on the UI thread, so DoEvents lets the label and progress bar
            ' repaint between blocks.
            System.Windows.Forms.Application.DoEvents()
        Next
        lblDisplayEndTime.Text = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime().ToString()



    End Sub
End Class
