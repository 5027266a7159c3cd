Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports Infragistics.Win.UltraWinGrid
Imports C1.Win.C1FlexGrid
Imports Aspose.Words
Imports System.Collections.ObjectModel
Partial Public Class frmCashier2
	Inherits FENRIZA.DradaNo.FENRIZAForm

	Public Sub PostTransaction()
		'we want to loop through all the cases and add the transaction for each.
		If ValidateTransaction() Then
			Using frmP As New frmProgress
				Try

					' Every early Exit Sub below still runs the Finally. That is the only place
					' that can set ThisFormEnabled back to True.
					ThisFormEnabled = False
					AddHandler UpdateMessage, AddressOf frmP.ChangeMessage
					AddHandler UpdateProgress, AddressOf frmP.Increment
					AddHandler RestartProgress, AddressOf frmP.StartProgress
					Dim cntr As Integer
					Dim cntrEcheck As Integer
					Dim cDoc As cDocument
					Dim cDocket As cCaseDocket
					' The check uses the database clock, not the workstation clock, so a wrong
					' local date cannot post into a closed day.
					If Not Globals.AccountingDateIsOpen(Database.GetCurrentDateTime) Then
						Dim msg As New Text.StringBuilder
						With msg
							.AppendLine(String.Format("Accounting date {0} is closed and no receipts may be posted.", Database.GetCurrentDateTime.ToShortDateString))
						End With
						If Not _PostSilent Then MessageBox.Show(msg.ToString, "Accounting Date Is Closed", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Exit Sub
					End If
					If Not _PostSilent Then
						If MessageBox.Show("Ready To Post?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
					End If

					'check to make sure charges are not disposed
					If Not CheckForDisposedCharges(True, "posted") Then Exit Sub
					'check to make sure payment amounts are current before save
					If Not CheckPaymentAmountForSavedTransaction() Then Exit Sub
					If Not CheckForInvalidRestitution() Then Exit Sub

					'eventually we want to handle an unbalanced transaction and allow the user to click post anyway, (zero out non applied)
					If _transaction IsNot Nothing Then
						With _transaction
							'on 4/17/2009 and again on 06/28/2011 added the following bracket line to protect against the close button on receipts causing null reference
							' on payment posting at end of day, this was seen when immediately attempting to close the receipt with the close button before loading the control is finished
							.TransactionName = txtReceiptName.Text
							.Address1 = txtAddress1.Text
							.Address2 = txtAddress2.Text
							.City = txtCity.Text
							.State = txtState.Text
							.Zip = txtZip.Text
							' The container's transaction overrides the location and refund
							' reason. _paymentLocation is only a fallback for a blank location.
							If MainFenrizaContainerControl.ClassObject IsNot Nothing Then
								.PaymentLocation = CType(MainFenrizaContainerControl.ClassObject, cTransaction).PaymentLocation
								.RefundReason = CType(MainFenrizaContainerControl.ClassObject, cTransaction).RefundReason
							End If
							If .PaymentLocation.Trim.Length = 0 AndAlso _paymentLocation.Trim.Length > 0 Then
								.PaymentLocation = _paymentLocation
							End If


						End With
					End If


					' A failed party check stops the post only when not silent. In silent mode
					' posting continues with whatever receipt details are present.
					If Not ValidateParty() Then
						'cursor cleanup on return
						Application.UseWaitCursor = False
						'first we need to check on some new information, the civil party, address and phone info.
						If Not _PostSilent Then
							MessageBox.Show("Please enter all receipt information before posting the receipt", "Receipt Information Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
							Exit Sub
						End If
					End If
					'now we want to create a transaction record, then loop through each selected case in the grid and save the transaction cases
					'  then save the transaction record
					'now loop through the entries and update the fields for the master financial records

					If _transaction Is Nothing Then
						'this next method will handle loop through all the entities to create transactions and transaction cases
						'   however, it will NOT create the transaction payments..we need to do this in the loop directly below
						' we cannot save the transaction record until after we have at least one transaction case, the save will fail
						' notice we are passing the comment field here
						_transaction = New cTransaction(Database, Globals, _
							txtReceiptName.Text, txtAddress1.Text, txtAddress2.Text, txtCity.Text, _
							txtState.Text, txtZip.Text, Globals.Database.CurrentUser.PartyID, False)
						_transaction.Comment = _Comment
						If MainFenrizaContainerControl.ClassObject IsNot Nothing Then
							_transaction.PaymentLocation = CType(MainFenrizaContainerControl.ClassObject, cTransaction).PaymentLocation
							_transaction.RefundReason = CType(MainFenrizaContainerControl.ClassObject, cTransaction).RefundReason
						End If
						If _transaction.PaymentLocation.Trim.Length = 0 AndAlso _paymentLocation.Trim.Length > 0 Then
							_transaction.PaymentLocation = _paymentLocation
						End If


						' The plan is taken from the first case in _transactionCases that carries
						' it. cMF gets the same plan object so the financial records and the
						' transaction agree.
						If PaymentPlanID > 0 Then
							_transaction.PaymentPlanID = PaymentPlanID
							For Each pCase As cCase In _transactionCases
								If pCase.PaymentPlans.Contains(PaymentPlanID) Then
									_transaction.SetPaymentPlan(pCase.PaymentPlans(PaymentPlanID))
									cMF.PaymentPlan = _transaction.PaymentPlan
									Exit For
								End If
							Next
						End If
					Else
						'for taking payments entered on a new receipt and updating the existing one...
						UpdateExistingData()

					End If

					'we attempt to set the OBO CasePartyID right here because it can be lost if after the user
					'  selects the expense category, they then select party2name, do NOT select a civil party name
					'  then return to the first dropdown list and RE-select the expense category in question
					'the result is that the civil party name that is shown in the second dropdown is blanked out
					'this segment of code readjusts the OBO CasePartyID after all citation information is entered and the
					'  user attempts to Save the Transaction
					If _transaction.OBOCasePartyID = 0 AndAlso cboOBOCasePartyID.SelectedItem IsNot Nothing Then
						' OBO party selected....saving for all items
						_transaction.OBOCasePartyID = DirectCast(cboOBOCasePartyID.SelectedItem, cCashierParty).CasePartyID
						' This is copied to cMF as well so the master financial records carry the
						' same OBO party.
						cMF.OBOCasePartyID = _transaction.OBOCasePartyID
					End If

					' The escrow account must be set on the transaction and the non-case fees
					' before the charges and PostCMF run.
					If CIntFromObj(pittEscrowAccount.Value) > 0 Then
						_transaction.EscrowAccountID = CIntFromObj(pittEscrowAccount.Value)
						cMF.SetEscrowAccountIDsOnNonCaseFees(CIntFromObj(pittEscrowAccount.Value), Globals)
					End If

					' Cards are charged before PostCMF saves anything. If a charge fails, the sub
					' exits with nothing posted, and the user may post again.
					cntr = cMF.NumberCreditCardPayments(Globals)
					If cntr > 0 Then
						Try
							AddHandler _transaction.GoToPaymentWebsite, AddressOf ShowPaymentPortal

							RaiseEvent RestartProgress(String.Format("Processing Credit Card Payments ({0}).", cntr), cntr, 0)
							frmP.Show()
							Application.DoEvents()

							' The prior status is saved and put back only after the charges come
							' back without an error.
							Dim status As eTransactionStatus = _transaction.eStatus
							_transaction.eStatus = eTransactionStatus.Processing

							Me.Cursor = Cursors.WaitCursor
							Dim myResMsg As Text.StringBuilder = _transaction.ProcessCreditCardPayments(cMF, True)
							' Failure is found only by searching the returned text for "Error
							' Processing Charge". Any other result counts as success.
							If myResMsg.ToString.Contains("Error Processing Charge") Then
								Me.Cursor = Cursors.Default
								myResMsg.Append("You may try to post the transaction again." & vbLf)
								If Not _PostSilent Then MessageBox.Show(myResMsg.ToString, "ERROR Processing Credit Card(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
								Exit Sub
							End If
							_transaction.eStatus = status
							RaiseEvent UpdateProgress(cntr)
							frmP.Hide()
						Catch ex As Exception
							'an error here stops the post before anything is saved....pre 1.2 this was in the subs but now uses functions to get
							' the number of charges
							Me.Cursor = Cursors.Default
							If Not _PostSilent Then ShowError(ex, "")
							Exit Sub
						Finally
							' The portal handler is attached only for the card run. It is removed
							' here even when the Catch above handles an exception and the sub
							' exits.
							RemoveHandler _transaction.GoToPaymentWebsite, AddressOf ShowPaymentPortal
						End Try
					End If

					cntrEcheck = cMF.NumberECHECKPayments(Globals)
					If cntrEcheck > 0 Then
						RaiseEvent RestartProgress(String.Format("Processing E-Check Payments ({0}).", cntrEcheck), cntrEcheck, 0)
						frmP.Show()
						Application.DoEvents()

						Dim status As eTransactionStatus = _transaction.eStatus
						_transaction.eStatus = eTransactionStatus.Processing

						Me.Cursor = Cursors.WaitCursor
						' The same method handles e-checks when its second argument is False. The
						' error check works the same way as for cards.
						Dim myResMsg As Text.StringBuilder = _transaction.ProcessCreditCardPayments(cMF, False)
						If myResMsg.ToString.Contains("Error Processing Charge") Then
							Me.Cursor = Cursors.Default
							myResMsg.Append("You may try to post the transaction again." & vbLf)
							If Not _PostSilent Then MessageBox.Show(myResMsg.ToString, "ERROR Processing E-Check(s)", MessageBoxButtons.OK, MessageBoxIcon.Error)
							Exit Sub
						End If
						_transaction.eStatus = status
						RaiseEvent UpdateProgress(cntrEcheck)
						frmP.Hide()
					End If

					_transaction.RefundAmount = cMF.TotalRefund
					' Refresh stays suppressed until the outer Finally resets it, whichever way
					' the sub exits.
					Globals.SuppressRefresh = True
					Try
						RaiseEvent RestartProgress("Creating Transaction...", _transactionCases.Count - 1, 0)
						frmP.Show()
						AddHandler _transaction.UpdateMessage, AddressOf frmP.ChangeMessage
						AddHandler _transaction.UpdateProgress, AddressOf frmP.Increment
						AddHandler _transaction.RestartProgress, AddressOf frmP.StartProgress
						_transaction.PostCMF(cMF)
						frmP.Hide()
					Catch ex As Exception
						ShowError(ex, "")
						' A transaction created in one of these modes is disposed and cleared. The
						' Finally then re-enables the form and the next post builds a new one. An
						' existing transaction object is kept.
						If Mode = ReceiptMode.NewTransaction OrElse Mode = ReceiptMode.FromPaymentPlan OrElse Mode = ReceiptMode.FromEarlyPaidInFull OrElse Mode = ReceiptMode.FullCitation Then
							RemoveHandler _transaction.UpdateMessage, AddressOf frmP.ChangeMessage
							RemoveHandler _transaction.UpdateProgress, AddressOf frmP.Increment
							RemoveHandler _transaction.RestartProgress, AddressOf frmP.StartProgress
							_transaction.Dispose()
							_transaction = Nothing
						End If
						Exit Sub
					Finally
						frmP.Hide()
						If _transaction IsNot Nothing Then
							RemoveHandler _transaction.UpdateMessage, AddressOf frmP.ChangeMessage
							RemoveHandler _transaction.UpdateProgress, AddressOf frmP.Increment
							RemoveHandler _transaction.RestartProgress, AddressOf frmP.StartProgress
						End If
					End Try
					If _UpdateTableName.Trim.Length > 0 AndAlso _UpdateFieldName.Trim.Length > 0 AndAlso _UpdateTableID > 0 Then
						' The table and field names are joined straight into the SQL text, so both
						' must contain only word characters, dots and square brackets. A name with
						' spaces, quotes or any other character skips the update without notice.
						If System.Text.RegularExpressions.Regex.IsMatch(_UpdateTableName.Trim, "^[\w\.\[\]]+$") AndAlso System.Text.RegularExpressions.Regex.IsMatch(_UpdateFieldName.Trim, "^[\w\.\[\]]+$") Then
							' This needs the TransactionID assigned by PostCMF, so it must stay
							' after the post succeeds.
							Dim sql As String = "UPDATE " & _UpdateTableName & " SET TransactionID=" & _transaction.TransactionID.ToString & " WHERE " & _UpdateFieldName & "=" & CLng(_UpdateTableID).ToString
							Globals.Database.ExecuteNonQuery(sql)
						End If
					End If
					cDoc = Nothing
					'   now we want to create multiple receipts at time of posting
					'   one receipt per case (cDocument and cDocumentPage records)
					'   and then we need cCaseDocket records so we attach the receipt image(s) to the appropriate docket
					'    i could do the docket but i do not want to goof up the autonumbering sequence of docket codes used for the dockets
					'    for this case
					'   each docket has a receipt record and the docket links the receipt and the document....
					'here is the deal:
					'  we need a receipt for each case
					'  we need to add the receipts to those cases

					'we create the Cross reference collection of cDocuments and cDocket records
					' i am doing this in order to create the Receipt documents in one discrete process
					'this will allow me to combine the individual multiple receipts into a single PDF and avoid the Main Class large
					' memory overhead that occurs if the main class holds ALL of the document images BEFORE the user actually saves them
					' i will go one step deeper and add the Current CaseCharges that are attached to payments and store the count
					' if the case has a single CaseCharge then the receipt is attached to that CaseCharge....this saves a single docket
					' if the Case has multiple CaseCharges received payments, then we will add a docket to the receipts
					'  this ensures that XML Export properly handles all receipts including those generated on the FRONT END 
					cDocket = Nothing
					Dim cnt As Integer = _transactionCases.Count - 1
					Dim listCaseDockets As New List(Of cCaseDocket)
					Dim colCases As New List(Of Integer)
					' colCases holds each case ID once and leaves out ID 0 (non-case fees). That
					' way each case gets one docket and one receipt image.
					For Each mf As cCaseMasterFinancial In cMF
						If mf.CaseID > 0 AndAlso Not colCases.Contains(mf.CaseID) Then colCases.Add(mf.CaseID)
					Next

					' Bond cases are added too, so a case with only a bond payment still gets its
					' receipt docket.
					For Each cbcase As cCase In listCaseBondCases
						If cbcase.CaseID > 0 AndAlso Not colCases.Contains(cbcase.CaseID) Then colCases.Add(cbcase.CaseID)
					Next

					CreateCaseDockets(colCases, listCaseDockets, frmP)
					frmP.Hide()

					cDocket = Nothing
					Dim errCreatingReceipt As Boolean = False
					Try
						If Not _PostSilent Then
							If MessageBox.Show("Print Receipt?", "Print Receipt?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
								RaiseEvent RestartProgress("Creating Transaction Receipt....", 1, 0)
								frmP.Show()
								Me.CreateReceipt(_transaction, True)
							Else
								RaiseEvent RestartProgress("Creating Transaction Receipt....", 1, 0)
								frmP.Show()
								Me.CreateReceipt(_transaction, False)
							End If
						Else
							RaiseEvent RestartProgress("Creating Transaction Receipt....", 1, 0)
							frmP.Show()
							Me.CreateReceipt(_transaction, False)
						End If
						RaiseEvent UpdateProgress(1)
						frmP.Hide()
					Catch ex As Exception
						If Not _PostSilent Then MessageBox.Show("Failed to create the receipt report.  No image was saved to the transaction. " & ex.Message, "Failed to Create Receipt", MessageBoxButtons.OK, MessageBoxIcon.Information)
						errCreatingReceipt = True
					End Try
					' If receipt creation failed, no image is attached to any docket or to the
					' transaction. The posted transaction itself stays saved.
					If Not errCreatingReceipt Then
						'   now we create the document records
						Try
							If listCaseDockets.Count > 0 Then
								cnt = listCaseDockets.Count
								Dim cntc As Integer = 0
								RaiseEvent RestartProgress(String.Format("Creating Receipts For {0} Cases...", cnt), cnt + 1, 0)
								frmP.Show()
								For Each cd As cCaseDocket In listCaseDockets
									cntc += 1
									cDocket = cd
									RaiseEvent UpdateProgress(1)
									RaiseEvent UpdateMessage(String.Format("Creating Receipt For Case# {0} ({1} of {2})...", cd.ParentCaseDockets.ParentCase.CaseNumber, cntc, cnt))
									With cd
										.DocumentCount += 1
										.DocketIcon = 2
										cDoc = cd.Documents(0).CreateNew
										cDoc.Save()
										cDoc.SourceTableName = "tblCaseDocket"
										cDoc.SourceTableID = .CaseDocketID
										cDoc.DocumentExtension = "pdf"
										cDoc.DocumentSequence = 1
										cDoc.PageSequence = cd.Documents(0).Count(1) 'the method on the cDocument class filters by [Active] state
										If _reportStream IsNot Nothing Then
											' The same _reportStream is saved to every docket and
											' to the transaction, so it must be rewound before
											' each save.
											_reportStream.Position = 0
											cDoc.SaveImage(_reportStream, True, 0, False, "", True, True)
										End If
										cDoc.Save()
										cd.UpdateDocketIcon()
										cd.Save()
									End With
								Next
								cDocket = Nothing
							Else
								RaiseEvent RestartProgress(String.Format("Creating Receipt For Transaction...", cnt), 1, 0)
								frmP.Show()
							End If
						Catch ex As Exception
							' An error stops the remaining dockets. cDocket names the case that
							' failed, and it is cleared after the loop so a later error cannot
							' name a stale case.
							If Not _PostSilent AndAlso cDocket IsNot Nothing AndAlso cDocket.ParentCaseDockets IsNot Nothing AndAlso cDocket.ParentCaseDockets.ParentCase IsNot Nothing Then
								DisplayCourtException("Failed to link receipt to docket", "Failed to attach the receipt image to docket on case # " & cDocket.ParentCaseDockets.ParentCase.CaseNumber, CourtException.MessageType.Warning)
							End If
							LogMessage(ex.Message, ex, TraceEventType.Error, False)
						End Try

						' with the receipts created and the case record update done
						' and all receipts attached....we now create the document linked to the Transaction
						Try
							RaiseEvent UpdateMessage("Saving Receipt to Transaction...")
							With _transaction
								' Documents are reloaded so the page count below includes
								' documents saved during the post.
								.ReloadDocuments()
								cDoc = .Documents(0).CreateNew
								cDoc.Save()
								cDoc.SourceTableName = "tblTransaction"
								cDoc.SourceTableID = .TransactionID
								cDoc.DocumentExtension = "pdf"
								cDoc.DocumentSequence = 1
								cDoc.PageSequence = .Documents(0).Count
								If _reportStream IsNot Nothing Then
									_reportStream.Position = 0
									cDoc.SaveImage(_reportStream, True, 0, True, "", True, True)
								End If
								cDoc.Save()
							End With
						Catch ex As Exception
							If Not _PostSilent Then DisplayCourtException("Failed to link receipt to transaction", "Failed to create a receipt for transaction " & _transaction.TransactionID, CourtException.MessageType.Warning)
							LogMessage(ex.Message, ex, TraceEventType.Error, False)
						End Try
					End If
					RaiseEvent UpdateProgress(1)
					frmP.Hide()

					If ImportFile IsNot Nothing Then
						Dim cDelim As String
						Dim currentRow As Integer
						Dim line As Text.StringBuilder
						Dim importLine As Text.StringBuilder
						Dim status As String
						' Only payments whose case has a row in fgCases2 are written. Others are
						' dropped from the stored file.
						Dim cntRows As Integer = ImportFile.ImportPaymentRecords.Count
						Dim cntLine As Integer = 0
						RaiseEvent RestartProgress(String.Format("Saving Import File ({0} Lines)", cntRows), cntRows, 0)
						frmP.Show()
						cDelim = ImportFile.Delimeter
						currentRow = 1
						line = New Text.StringBuilder
						importLine = New Text.StringBuilder
						status = String.Empty
						For Each pay As cImportPaymentRecord In ImportFile.ImportPaymentRecords
							RaiseEvent UpdateProgress(1)
							cntLine += 1
							RaiseEvent UpdateMessage(String.Format("Now Saving Line {0} of {1}", cntLine, cntRows))
							'eventually we may want to check the cases that already exist....if not on the grid then we want
							' to insert them here.
							currentRow = FindfgCases2RowIndex(pay.CaseID)
							If currentRow > 0 Then
								'this was originally csv based and we left some commas in for potentially step documents
								line.Length = 0
								line.Append(pay.FileLine.Replace(vbCr, "").Replace(vbLf, "").Replace(vbCrLf, "").Replace(vbLf, ""))
								' Six grid columns are appended with CaseID last. For example,
								' with delimiter "," the line "A,B" becomes
								' "A,B,<NonCase>,<Amount>,<NotApplied>,<Total>,<PPFeeAdded>,<CaseID>".
								line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("NonCase").ToString))
								line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("Amount").ToString))
								line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("NotApplied").ToString))
								line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("Total").ToString))
								line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("PPFeeAdded").ToString))
								line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("CaseID").ToString))
								importLine.AppendLine(line.ToString)
							End If
						Next
						'replace the cPeople entries with the updated csv file
						Dim cPayStrm As New IO.MemoryStream
						' Disposing the StreamWriter also closes cPayStrm. The rewind and
						' SaveImage must therefore stay inside this Using.
						Using writer As IO.StreamWriter = New IO.StreamWriter(cPayStrm)
							writer.Write(importLine.ToString)
							writer.Flush()
							cDoc = _transaction.Documents(0).CreateNew
							cDoc.Save()
							cDoc.SourceTableName = "tblTransaction"
							cDoc.SourceTableID = _transaction.TransactionID
							' Here the extension field carries the setting key and file name. For
							' example, key 5 and file "pay.txt" give
							' "tblSetting.SettingKey.5.pay.txt " with a trailing space.
							cDoc.DocumentExtension = String.Format("tblSetting.SettingKey.{0}.{1} ", ImportFile.SettingKey, ImportFile.FileName)
							cDoc.DocumentSequence = 1
							cDoc.ImageAccessType = eImageAccessType.FENRIZADocumentManagement
							cDoc.PageSequence = _transaction.Documents(0).Count
							' with the new image control from infragistics loaded on the user control, we have to now reset the memory stream to position of 0 or vbEmpty
							If cPayStrm IsNot Nothing Then
								cPayStrm.Position = 0
								cDoc.SaveImage(cPayStrm, True, 0, True, "", True, True)
							End If
							cDoc.Save()
							cDoc = Nothing
							frmP.Hide()
						End Using
					ElseIf ImportDocument IsNot Nothing Then
						Dim cDelim As String
						Dim currentRow As Integer
						Dim tRows As Integer = fgCases2.Rows.Count
						RaiseEvent RestartProgress(String.Format("Saving Import File ({0} Lines)", tRows), tRows, 0)
						frmP.Show()
						cDelim = ImportDocument.ImportFileDelimeter
						Dim importPerson As Integer = 0
						Dim status As String = String.Empty
						Dim line As Text.StringBuilder = New Text.StringBuilder
						Dim importLine As Text.StringBuilder = New Text.StringBuilder
						Dim cntRow As Integer = 0
						' read the entry from the stream to insert data to the related row
						Using readerP As IO.StreamReader = New IO.StreamReader(ImportDocument.ImageStream)
							While Not readerP.EndOfStream
								cntRow += 1
								RaiseEvent UpdateProgress(1)
								RaiseEvent UpdateMessage(String.Format("Now Saving Line {0} of {1}", cntRow, tRows))
								status = readerP.ReadLine
								Dim sParts() As String = Split(status, cDelim)
								' The last field of each line is the ID passed to
								' FindfgCases2RowIndex. For example, with delimiter "," the line
								' "A,B,42" looks up 42.
								importPerson = CIntFromString(sParts(sParts.GetUpperBound(0)))
								currentRow = FindfgCases2RowIndex(importPerson)
								If currentRow > 0 Then
									'this was originally csv based and we left some commas in for potentially step documents
									line.Length = 0
									line.Append(status.Replace(vbCr, "").Replace(vbLf, "").Replace(vbCrLf, "").Replace(vbLf, ""))
									line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("NonCase").ToString))
									line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("Amount").ToString))
									line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("NotApplied").ToString))
									line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("Total").ToString))
									line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("PPFeeAdded").ToString))
									line.Append(String.Format("{0}{1}", cDelim, fgCases2.Rows(currentRow).Item("CaseID").ToString))
									importLine.AppendLine(line.ToString)
								End If
							End While
						End Using

						'replace the cPeople entries with the updated csv file
						Dim cPayStrm As New IO.MemoryStream
						Using writer As IO.StreamWriter = New IO.StreamWriter(cPayStrm)
							writer.Write(importLine.ToString)
							writer.Flush()
							With ImportDocument
								If cPayStrm IsNot Nothing Then
									cPayStrm.Position = 0
									.SaveImage(cPayStrm, True, 0, True, "", True, True)
								End If
								.Save()
							End With
						End Using
						frmP.Hide()

					End If
					frmP.Hide()
					If Not _PostSilent Then
						NotifyUserComplete(_transaction.ReceiptNumber, _transaction.TransactionID)

						' The drawer opens only when not silent and at least one payment type uses
						' the cash drawer.
						If _transaction.TransactionPayments.Any(Function(x) x.PaymentType.UseCashDrawer = True) Then
							Dim result = FENRIZA.Shared.Misc.CashDrawerHelper.OpenCashDrawer()
							' A message appears only when Success is False and a message text
							' exists. A Nothing result shows nothing.
							If result?.Success = False AndAlso Not String.IsNullOrWhiteSpace(result.Message) Then
								MessageBox.Show(
										$"{result.Message}{Environment.NewLine}{Environment.NewLine}Please ensure all connections are secure and the cash drawer is operational.",
										"Cash Drawer Error!",
										MessageBoxButtons.OK,
										MessageBoxIcon.Error)
							End If
						End If

					End If
					'we used to take the cCaseMasterFinancial.CasePartyID and compare it to the _OpenCaseParties.Keys() 
					'   because cCasePartyMaster.Parties relies on lazy loading and may not yet be loaded.  this should not be a problem
					'   since the case will have already been loaded by the time a person pays on the case.  the constructor will have 
					'   loaded all of the parties
					'if there is a multiple payment plan, add the payment to each selected payment plan for the associated cases
					'   only look for a payment case in the cases where the PaymentPlanID is not zero
					'in a Mult case, every case will have the same Plan...however, for a payment on two cases associated with [Account] = [District]
					'  we may have to be careful and force the payment to sync with the case that has never had a payment applied...
					'  something it is easy for the user to forget
					If _transaction.PaymentPlanID > 0 Then
						Dim cTCase As cTransactionCase = Nothing
						Dim cCase As cCase = Nothing
						' cntr is reused here. Cases not in Globals.OpenCases are skipped, and a
						' plan that already holds the transaction is not given a second copy.
						For cntr = 0 To _transaction.TransactionCases.Count - 1
							cTCase = _transaction.TransactionCases.Items(cntr)
							If Globals.OpenCases.Contains(cTCase.CaseID) Then
								cCase = CType(Globals.OpenCases(cTCase.CaseID), cGlobal.OpenCaseInfo).CaseObject
								If Not cCase.PaymentPlans(_transaction.PaymentPlanID).Transactions.Contains(_transaction) Then
									cCase.PaymentPlans(_transaction.PaymentPlanID).Transactions.Add(_transaction)
								End If
								cCase = Nothing
							End If
							cTCase = Nothing

						Next
					End If
					' The balance is shown only when the selected account is loaded in
					' Globals.EscrowAccounts.
					If CIntFromObj(pittEscrowAccount.Value) > 0 AndAlso Globals.EscrowAccounts.Contains(CIntFromObj(pittEscrowAccount.Value)) Then
						Dim cESA As cEscrowAccount = Globals.EscrowAccounts(CIntFromObj(pittEscrowAccount.Value))
						ShowEscrowBalance(cESA)
						cESA = Nothing
					End If
					CheckToPrintDelayedReports(frmP)

					' The cashier's location preference is saved only when the default payment
					' location setting is on.
					If Globals.Settings.DefaultPaymentLocation Then
						CreateOrUpdateCashierLocationPreference()
					End If

					Me.Cursor = Cursors.Default

				Finally
					' This Finally also runs after the early exits for a closed date, a declined
					' confirmation or a failed charge.
					Globals.SuppressRefresh = False
					If _reportStream IsNot Nothing Then
						_reportStream.Dispose()
						_reportStream = Nothing
					End If
					Me.Cursor = Cursors.Default
					' The form-level progress handlers are removed after frmP closes, so later
					' events do not reach a closed form.
					frmP.Close()
					RemoveHandler UpdateMessage, AddressOf frmP.ChangeMessage
					RemoveHandler UpdateProgress, AddressOf frmP.Increment
					RemoveHandler RestartProgress, AddressOf frmP.StartProgress
					'we do not change the toolbar until after the receipt is posted to keep it simple
					SetAfterPostTransactionToolbar()
					'dispose of the report stream if created
					If _reportStream IsNot Nothing Then
						_reportStream.Dispose()
						_reportStream = Nothing
					End If

					' The form was disabled at the start and is enabled again only here. That
					' happens when the transaction is missing, has receipt number 0, or was
					' disposed. After a successful post it stays disabled, so the same receipt
					' cannot be posted a second time from this form.
					If _transaction Is Nothing OrElse _transaction.ReceiptNumber = 0 OrElse _transaction.eStatus = eTransactionStatus.Disposed Then
						' test result shows on a call error, that the _Transaction objects ReverseCharges method sets the transaction to DISPOSED
						'if the transaction has to be reversed, the form will become inaccessible as ThisFormEnabled = FALSE at the beginning of the method
						' however, the charge reversal for a partial transaction stops and deletes the partial transaction and sets the status
						'	to disposed, and KILLS the current transaction object...therefore we must allow the user to return and RE-post the
						'	transaction...it is no longer available on this form.
						'the silver lining is that the reversal works correctly and the user must return to the MAIN TAB to pick up the transaction
						'	again...since re-posting is prohibited on a reversed transaction to protect the database integrity

						ThisFormEnabled = True
					End If
				End Try
			End Using
		End If
	End Sub

End Class
