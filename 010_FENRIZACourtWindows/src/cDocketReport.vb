' Records a supplied PDF as a docket entry. It picks a docket code, creates and saves a docket on
' the case, or a standalone docket when no case ID is given, and attaches the bytes as a single
' PDF document. It then optionally stamps the pages and runs an alternate e-record stored
' procedure. StampTiffs handles the non-PDF/A route by converting the PDF to TIFF pages and
' applying either the global normal endorsements or a top stamp and a main stamp per page. The
' opened case is closed in a Finally block whatever happens.
Imports FENRIZALib
Imports System.IO
Imports FENRIZA.Court.Business
Imports System.Collections.Generic
Imports System.Linq

Public NotInheritable Class cDocketReport
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Returns True only when the document image was stored; stamping and e-recording after that do
    ''' not change the result.
    ''' </summary>
    Public Shared Function DocketWordReport(ByVal document() As Byte, ByVal caseID As Integer, ByVal docketCodeId As Integer, ByVal description As String, Optional activeProcess As FENRIZA.Court.Business.cCaseProcessAction = Nothing) As Boolean
        Dim success As Boolean = False
        Dim cd As FENRIZA.Court.Business.cCaseDocket = Nothing
        Dim c As FENRIZA.Court.Business.cCase = Nothing
        Try

            'First record to docket
            If caseID > 0 Then
                c = Globals.OpenGlobalCase(caseID)
            Else
                c = Nothing
            End If

            Dim dc As FENRIZA.Court.Business.cDocketCode = Nothing
            ' Code selection: an explicit ID wins; ID 0 with a case tries the court type's default
            ' for "undefinedwordreport"; anything still unresolved falls back to the FREETYPE
            ' code.
            If docketCodeId = 0 Then
                If c IsNot Nothing Then
                    dc = FENRIZA.Court.Windows.Globals.DocketCodes.GetByDefaultImage("undefinedwordreport", c.CourtTypeCode)
                End If
            Else
                dc = FENRIZA.Court.Windows.Globals.DocketCodes(docketCodeId)
            End If
            If dc Is Nothing Then
                dc = FENRIZA.Court.Windows.Globals.DocketCodes.GetByDocketCode("FREETYPE")
            End If

            Dim cdock As FENRIZA.Court.Business.cCaseDocket = Nothing
            If c Is Nothing Then
                cdock = New FENRIZA.Court.Business.cCaseDocket(FENRIZA.Court.Windows.Globals.Database, FENRIZA.Court.Windows.Globals)
            Else
                cdock = c.CaseDockets.CreateNew
            End If
            ' A given process action is recorded as the docket's source in preference to the case;
            ' with neither, the source fields stay unset.
            If activeProcess IsNot Nothing Then
                cdock.SourceTableID = activeProcess.CaseProcessActionID
                cdock.SourceTableName = activeProcess.GetTableName
            ElseIf c IsNot Nothing Then
                cdock.SourceTableID = c.CaseID
                cdock.SourceTableName = c.GetTableName
            End If

            cdock.DocketCodeObject = dc
            cdock.HideCode = dc.DefaultHideCode
            ' HideFromWeb takes the code's default only when there is no active process.
            If activeProcess IsNot Nothing AndAlso activeProcess.ActiveProcess = True Then
                'even the ones that process finished. Don't want it showing up on the future events service due to a remove process code that finished it
                cdock.HideCode = FENRIZA.Court.Business.eHideCode.NotUsed
            Else
                cdock.HideFromWeb = CInt(dc.DefaultHideFromWeb)
            End If


            ' The docket date comes from the database clock, not the workstation's.
            cdock.DocketDate = FENRIZA.Court.Windows.Globals.Database.GetCurrentDateTime

            ' Trim and ToLower make the FREETYPE check ignore case and surrounding spaces; only
            ' that code uses the caller's description, while other codes build text from their
            ' template against the case.
            If dc.DocketCode.Trim.ToLower = "freetype" Then
                cdock.DocketText = description
            Else
                cdock.DocketText = dc.Parse(c)
                dc.ParseDate(c, cdock.DocketDate)
            End If

            If c IsNot Nothing AndAlso c.CourtType.AssignReferenceNumbers = True Then
                cdock.AssignReferenceNumber = True
            End If

            ' The docket is saved before its document is created, so that cdock.ID, used as the
            ' document's SourceTableID, refers to a saved record.
            cdock.Save()

            ' Create a new document and save it.
            Dim d As FENRIZA.Court.Business.cDocument = cdock.Documents.CreateNew()
            d.DocumentSequence = 1
            d.SourceTableID = cdock.ID
            d.PageSequence = 1
            d.SourceTableName = "tblCaseDocket"
            d.DocumentExtension = "PDF"
            d.Save()

            ' Only a successful image save marks the docket as holding one document with an icon
            ' and sets the return value.
            Using byteStream = New MemoryStream(document)
                If d.SaveImage(byteStream) Then
                    success = True

                    ' Update the docket record
                    cdock.DocumentCount = 1
                    cdock.DocketIcon = 1
                    cdock.Save()
                End If
            End Using

            ' With stamping turned off, the method ends here and the e-record step is skipped as
            ' well.
            If Not Globals.Settings.StampWordDocuments Then
                Return success
            End If
            Dim errors As String = String.Empty
            ' PDF/A storage stamps through the documents collection; otherwise the pages are
            ' converted to TIFF and stamped by StampTiffs.
            If Globals.Settings.StoreDocumentsAsPdfA = True Then
                cdock.Documents.StampImagesAsync(Globals.Database.GetCurrentDateTime)
            Else
                ' StampTiffs returns False on every path, so the e-record check below follows TIFF
                ' stamping.
                If StampTiffs(cdock, errors) Then
                    Return success
                End If
            End If

            If Globals.AlternateErecordStoredProcedure_1.Trim.Length > 0 Then
                If cdock.DocketCodeObject Is Nothing = False Then
                    If cdock.DocketCodeObject.ERecord = True OrElse cdock.DocketCodeObject.ERecordWithCertification = True Then
                        Dim result As String = cdock.RecordDocumentUsingAlternateStoredProcedure(Globals.AlternateErecordStoredProcedure_1)
                        If result.Length > 0 Then
                            ' errors holds any text left by the PDF-to-TIFF conversion and stays
                            ' empty on the PDF/A route.
                            MessageBox.Show("Could not record document using stored procedure " & Globals.AlternateErecordStoredProcedure_1 & "." & Environment.NewLine & errors, "Could not record", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If
        Finally
            ' CloseGlobalCase runs even when a step throws, pairing with OpenGlobalCase above.
            If c Is Nothing = False Then
                Globals.CloseGlobalCase(c, False)
            End If
        End Try

        Return success


    End Function

    Private Shared Function StampTiffs(ByVal cd As FENRIZA.Court.Business.cCaseDocket, ByRef errors As String) As Boolean
        ' A conversion that reports failure or leaves any error text stops stamping before any
        ' page is touched.
        If cd.Documents.ConvertPDFToTiffSynchronous(errors) = False Then
            Return False
        ElseIf errors.Length > 0 Then
            Return False
        End If

        Dim endorsements As List(Of FENRIZA.Court.Business.cEndorsement) = Globals.NormalEndorsements
        For Each d In cd.Documents.ToList
            ' Global normal endorsements, when defined, replace the per-document stamp settings
            ' entirely.
            If endorsements IsNot Nothing Then
                d.ApplyNormalEndorsements(endorsements)
            Else
                Dim stampSettings As List(Of FENRIZALib.TiffUtilities.StampSettings) = Nothing
                stampSettings = d.GetStampSettings(d.PDFPageCount.ToString)
                If stampSettings IsNot Nothing Then
                    ' Only a pair of settings is used, the first as the top stamp and the second
                    ' as the main stamp; any other count leaves the page unstamped but still saves
                    ' it.
                    If stampSettings.Count = 2 Then
                        Dim topStamp As FENRIZALib.TiffUtilities.StampSettings = stampSettings(0)
                        Dim stamp As FENRIZALib.TiffUtilities.StampSettings = stampSettings(1)
                        Dim topStampLocationName As String = Globals.Settings.CustomTopStampLocation
                        If String.IsNullOrEmpty(topStampLocationName) = False Then
                            Dim location As FENRIZALib.TiffUtilities.StampLocation = 0
                            ' Enum.Parse throws if the configured name is not a StampLocation
                            ' member, and the exception propagates out through DocketWordReport's
                            ' Finally.
                            location = CType([Enum].Parse(GetType(FENRIZALib.TiffUtilities.StampLocation), topStampLocationName), FENRIZALib.TiffUtilities.StampLocation)
                            topStamp.Location = location
                        End If

                        ' Every page is stamped unless first-page-only is set, in which case only
                        ' PageSequence 1 is stamped.
                        If (Globals.Settings.ImprintStampFirstPageOnly = True AndAlso d.PageSequence = 1) OrElse Globals.Settings.ImprintStampFirstPageOnly = False Then
                            ' The chain formats the page, applies the top stamp, then the main
                            ' stamp, and saves the result back as the document image; each Using
                            ' disposes its bitmap once the next stage is done.
                            Using originalBitmap As Drawing.Bitmap = FENRIZALib.TiffUtilities.FormatOriginalImage(topStamp, stamp, d.ImageStream)
                                Using bm2 As Drawing.Bitmap = FENRIZALib.TiffUtilities.ApplyStamp(originalBitmap, topStamp, True)
                                    Using bm3 As Drawing.Bitmap = FENRIZALib.TiffUtilities.ApplyStamp(bm2, stamp, False)
                                        Using ms As MemoryStream = FENRIZALib.TiffUtilities.SaveBitmapAsStreamwithCCITT4Compression_AsyncSafe(bm3)
                                            d.ImageStamped = True
                                            d.SaveImage(ms)
                                        End Using
                                    End Using
                                End Using
                            End Using
                        End If
                        topStamp = Nothing
                        stamp = Nothing
                        stampSettings.Clear()
                        stampSettings = Nothing
                    End If
                End If

                ' Only documents on the stamp-settings branch are saved here; endorsed documents
                ' are not.
                d.Save()
            End If


        Next
        Return False
    End Function

End Class
