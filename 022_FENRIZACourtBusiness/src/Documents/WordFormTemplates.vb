' The Word forms of the main program (010): a template version's fields read from its document
' and filled from the record it is made for, kept as JSON, written into the document («Field» or {Field}
' marks of the RTF text), and the version queued, signed and completed as a docket's document.
Imports System.Drawing
Imports System.Runtime.Serialization.Json
Imports System.Text
Imports DocumentFormat.OpenXml.Packaging

Namespace FENRIZA.Court.Business

    Public NotInheritable Class BaseDocumentTemplate

        Private Shared ReadOnly FieldMark As New RegularExpressions.Regex("«([^«»]+)»|\\'ab(.+?)\\'bb|MERGEFIELD\s+""?([\w\.]+)|\\\{([^{}\\]+)\\\}")

        Private Shared Function Serializer() As DataContractJsonSerializer
            Return New DataContractJsonSerializer(GetType(DocumentTemplateInformation), New DataContractJsonSerializerSettings With {.UseSimpleDictionaryFormat = True})
        End Function

        ''' <summary>The fields and lists with their values as JSON (the version's FieldList).</summary>
        Public Shared Function GetJson(ByVal pData As DocumentTemplateInformation) As String
            Using lStream As New IO.MemoryStream
                Serializer.WriteObject(lStream, If(pData, New DocumentTemplateInformation))
                Return Encoding.UTF8.GetString(lStream.ToArray)
            End Using
        End Function

        Public Shared Function FromJson(ByVal pJson As String) As DocumentTemplateInformation
            If String.IsNullOrWhiteSpace(pJson) Then Return New DocumentTemplateInformation
            Using lStream As New IO.MemoryStream(Encoding.UTF8.GetBytes(pJson))
                Return CType(Serializer.ReadObject(lStream), DocumentTemplateInformation)
            End Using
        End Function

        ''' <summary>The document's text: the version keeps the file as Base64 (or as text itself).</summary>
        Friend Shared Function ContentText(ByVal pFileContent As String) As String
            If String.IsNullOrEmpty(pFileContent) Then Return ""
            Try
                Dim lBytes As Byte() = Convert.FromBase64String(pFileContent)
                ' A .docx (a zip, as the template editor saves it) is read as RTF of its paragraphs.
                If lBytes.Length > 1 AndAlso lBytes(0) = &H50 AndAlso lBytes(1) = &H4B Then
                    Using lDoc As WordprocessingDocument = WordprocessingDocument.Open(New IO.MemoryStream(lBytes), False)
                        Return "{\rtf1 " & String.Join("\par" & vbLf, lDoc.MainDocumentPart.Document.Body.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph).Select(Function(p) String.Concat(p.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Text).Select(Function(t) t.Text)).Replace("\", "\\").Replace("{", "\{").Replace("}", "\}"))) & "}"
                    End Using
                End If
                Return Encoding.UTF8.GetString(lBytes)
            Catch ex As FormatException
                Return pFileContent
            End Try
        End Function

        ''' <summary>The fields the document marks («Field»), each once, as the JSON of a version's FieldList.</summary>
        Public Shared Function GetFieldListFromWord(ByVal pFileContent As Object, ByVal pTemplate As Object) As String
            Dim lData As New DocumentTemplateInformation
            For Each lMatch As RegularExpressions.Match In FieldMark.Matches(ContentText(If(TypeOf pFileContent Is Byte(), Convert.ToBase64String(DirectCast(pFileContent, Byte())), CStrFromObj(pFileContent))))
                Dim lName As String = FieldName(lMatch)
                If lName.Length = 0 OrElse lData.SingleValues.Any(Function(v) v.Field = lName) Then Continue For
                lData.SingleValues.Add(New DocumentTemplateFieldAndValue With {.Field = lName, .Display = lName, .Value = "", .TemplateField = New DocumentTemplateField With {.FieldName = lName, .FieldType = FieldTypeOf(lName).ToString}})
            Next
            Return GetJson(lData)
        End Function

        Private Shared Function FieldName(ByVal pMatch As RegularExpressions.Match) As String
            Return (pMatch.Groups(1).Value & pMatch.Groups(2).Value & pMatch.Groups(3).Value & pMatch.Groups(4).Value).Trim
        End Function

        Private Shared Function FieldTypeOf(ByVal pName As String) As FieldType
            If pName.IndexOf("Date", StringComparison.OrdinalIgnoreCase) >= 0 Then Return FieldType.Date
            If pName.IndexOf("Amount", StringComparison.OrdinalIgnoreCase) >= 0 Then Return FieldType.Money
            Return FieldType.Text
        End Function

        ''' <summary>
        ''' The version's fields (its FieldList) with the values of the record of type pType and ID
        ''' pID for those not yet filled: a field "Object.Field" or "Field" takes the record's field
        ''' of that name.
        ''' </summary>
        Public Shared Function GetFields(ByVal pID As Integer, ByVal pTemplate As cDocumentTemplateVersion, ByVal pType As Type) As DocumentTemplateInformation
            Dim lData As DocumentTemplateInformation = FromJson(pTemplate.FieldList)
            Dim lItem As FENRIZABaseClassItem = Nothing
            If pType IsNot Nothing AndAlso GetType(FENRIZABaseClassItem).IsAssignableFrom(pType) AndAlso pID > 0 Then
                lItem = CType(Activator.CreateInstance(pType), FENRIZABaseClassItem)
                lItem._DB = pTemplate._DB
                If lItem.Load(pID) = 0 Then lItem = Nothing
            End If
            If lItem IsNot Nothing Then
                For Each lValue As DocumentTemplateFieldAndValue In lData.SingleValues.Where(Function(v) String.IsNullOrEmpty(v.Value))
                    Dim lName As String = RegularExpressions.Regex.Replace(If(lValue.Field, ""), "\.ToString\(.*\)$", "")
                    lName = lName.Substring(lName.LastIndexOf("."c) + 1)
                    If lName.Length > 0 AndAlso lItem.FieldExists(lName) Then lValue.Value = CStrFromObj(lItem.FieldByName(lName))
                Next
            End If
            Return lData
        End Function

        ''' <summary>Lists the rows of each prompt of the version's template for the case, for the form to choose from.</summary>
        Public Shared Sub LoadPrompts(ByVal pTemplate As cDocumentTemplateVersion, ByVal pCase As cCase)
            pTemplate.TemplateCase = If(pTemplate.TemplateCase, pCase)
            If pTemplate.Prompts Is Nothing Then Exit Sub
            For Each lPrompt As cDocumentTemplatePrompt In pTemplate.Prompts
                lPrompt.LoadRows(pCase)
            Next
        End Sub

        ''' <summary>The document (RTF, UTF-8) with each «Field» replaced by its value in pJson; pHighlight marks the values.</summary>
        Public Shared Function GetWordFromTemplate(ByVal pTemplate As cDocumentTemplateVersion, ByVal pCase As cCase, ByVal pFileContent As String, ByVal pJson As String, ByVal pCaseNumber As String, ByVal pHighlight As Boolean) As Byte()
            Dim lData As DocumentTemplateInformation = FromJson(If(String.IsNullOrWhiteSpace(pJson), pTemplate.FieldList, pJson))
            Dim lText As String = FieldMark.Replace(ContentText(pFileContent), Function(m)
                                                                                    Dim lName As String = FieldName(m)
                                                                                    If lName = "CaseNumber" AndAlso Not String.IsNullOrEmpty(pCaseNumber) Then Return pCaseNumber
                                                                                    Dim lValue As DocumentTemplateFieldAndValue = lData.SingleValues.FirstOrDefault(Function(v) v.Field = lName)
                                                                                    If lValue Is Nothing Then Return m.Value
                                                                                    Dim lEscaped As String = If(lValue.Value, "").Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
                                                                                    Return If(pHighlight, "{\highlight7 " & lEscaped & "}", lEscaped)
                                                                                End Function)
            Return Encoding.UTF8.GetBytes(lText)
        End Function

        ''' <summary>
        ''' The filled document: a PDF template's own file; a Word template filled (pReturnWord), else
        ''' its text on PDF pages with the signature, when given, under it.
        ''' </summary>
        Public Shared Function GetPDFFromTemplate(ByVal pTemplate As cDocumentTemplateVersion, ByVal pCase As cCase, ByVal pID As Integer, ByVal pFileContent As String, ByVal pFieldList As String, ByVal pHighlight As Boolean, ByVal pFlatten As Boolean, ByVal pReserved As Object, ByVal pDocumentType As DocumentType, ByVal pCaseNumber As String, ByVal pSignature As Bitmap, ByVal pReturnWord As Boolean) As Byte()
            If pDocumentType = DocumentType.PDF Then Return Convert.FromBase64String(pFileContent)
            Dim lWord As Byte() = GetWordFromTemplate(pTemplate, pCase, pFileContent, pFieldList, pCaseNumber, pHighlight)
            If pReturnWord Then Return lWord
            Dim lText As String
            Using lRtf As New Global.System.Windows.Forms.RichTextBox
                Dim lContent As String = Encoding.UTF8.GetString(lWord)
                If lContent.StartsWith("{\rtf") Then lRtf.Rtf = lContent Else lRtf.Text = lContent
                lText = lRtf.Text
            End Using
            Return PlainPdf.FromText(lText, pSignature)
        End Function

    End Class

    ''' <summary>Plain text on letter pages as a PDF (PDFsharp), with a font found among the system's fonts.</summary>
    Friend NotInheritable Class PlainPdf
        Implements PdfSharp.Fonts.IFontResolver

        Private Shared ReadOnly FontFile As String = {IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"), "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"}.
            Concat(If(IO.Directory.Exists("/usr/share/fonts"), IO.Directory.GetFiles("/usr/share/fonts", "*.ttf", IO.SearchOption.AllDirectories), New String() {})).FirstOrDefault(Function(f) IO.File.Exists(f))

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Return New PdfSharp.Fonts.FontResolverInfo("Plain")
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            Return IO.File.ReadAllBytes(FontFile)
        End Function

        Private Shared Sub UseSystemFont()
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing AndAlso FontFile IsNot Nothing Then
                Try
                    PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PlainPdf
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub

        ''' <summary>The PDF with pText printed at the top of its first page (a filing stamp).</summary>
        Public Shared Function Stamp(ByVal pPdf As Byte(), ByVal pText As String) As Byte()
            UseSystemFont()
            Using lDoc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(New IO.MemoryStream(pPdf), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
                Using g As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(lDoc.Pages(0), PdfSharp.Drawing.XGraphicsPdfPageOptions.Append)
                    g.DrawString(pText, New PdfSharp.Drawing.XFont("Plain", 10), PdfSharp.Drawing.XBrushes.Black, 10, 20)
                End Using
                Return cDocuments.ToBytes(lDoc)
            End Using
        End Function

        Public Shared Function FromText(ByVal pText As String, ByVal pSignature As Bitmap) As Byte()
            UseSystemFont()
            Using lDoc As New PdfSharp.Pdf.PdfDocument
                Dim lFont As New PdfSharp.Drawing.XFont("Plain", 10)
                Dim lLines As String() = If(pText, "").Replace(vbCr, "").Split(ControlChars.Lf)
                Const LinesPerPage As Integer = 60
                For lStart As Integer = 0 To Math.Max(lLines.Length - 1, 0) Step LinesPerPage
                    Dim lPage As PdfSharp.Pdf.PdfPage = lDoc.AddPage
                    Using g As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(lPage)
                        For i As Integer = lStart To Math.Min(lStart + LinesPerPage, lLines.Length) - 1
                            g.DrawString(lLines(i), lFont, PdfSharp.Drawing.XBrushes.Black, 54, 54 + (i - lStart) * 12)
                        Next
                        If pSignature IsNot Nothing AndAlso lStart + LinesPerPage >= lLines.Length Then
                            Using lPng As New IO.MemoryStream
                                pSignature.Save(lPng, Imaging.ImageFormat.Png)
                                lPng.Position = 0
                                Using lImage As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(lPng)
                                    g.DrawImage(lImage, 54, 54 + (lLines.Length - lStart + 1) * 12, 180, 60)
                                End Using
                            End Using
                        End If
                    End Using
                Next
                Return cDocuments.ToBytes(lDoc)
            End Using
        End Function
    End Class

    ''' <summary>A row a template prompt offers: the ID of its item and the values shown.</summary>
    Public Class DocumentTemplatePromptRow
        Public Property ID As Integer
        Public Property Values As New List(Of String)
    End Class

    Partial Public Class cDocumentTemplatePrompt

        ''' <summary>The heads of the rows' values.</summary>
        Public Property ColumnList As New List(Of String)
        ''' <summary>The rows LoadRows listed; Nothing before.</summary>
        Public Property Rows As List(Of DocumentTemplatePromptRow)

        ''' <summary>
        ''' Lists the prompt's rows for the case: the rows of its query (ActionID names the query),
        ''' run with the case's values, the first column each row's ID and the others its values.
        ''' </summary>
        Public Sub LoadRows(ByVal pCase As cCase)
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Dim lQuery As cQuery = If(lGlobals Is Nothing OrElse ActionID <= 0, Nothing, lGlobals.Queries.GetByID(ActionID))
            If lQuery Is Nothing Then Exit Sub
            lQuery.ClearQueryFieldValues()
            If pCase IsNot Nothing Then lQuery.LoadQueryFieldsFromItem(pCase)
            Dim lTable As DataTable = lQuery.RunQuery.Tables(0)
            ColumnList = lTable.Columns.Cast(Of DataColumn).Skip(1).Select(Function(c) c.ColumnName).ToList
            Rows = lTable.Rows.Cast(Of DataRow).Select(Function(r) New DocumentTemplatePromptRow With {.ID = CIntFromObj(r(0)), .Values = r.ItemArray.Skip(1).Select(Function(v) CStrFromObj(v)).ToList}).ToList
        End Sub

    End Class

    ''' <summary>Puts the items chosen at a template version's prompts into its fields, as lists.</summary>
    Public NotInheritable Class AsposeWordsProcessor

        ''' <summary>Adds to pData, for each prompt the version has choices of, a list "Prompt n" of the chosen rows' values (joined by ", ").</summary>
        Public Shared Sub AddPrompts(ByVal pData As DocumentTemplateInformation, ByVal pTemplate As cDocumentTemplateVersion, ByVal pCase As cCase)
            If pTemplate.Prompts Is Nothing Then Exit Sub
            For Each lSelection As DocumentTemplatePromptSelection In pTemplate.PromptSelections
                Dim lPrompt As cDocumentTemplatePrompt = pTemplate.Prompts.GetByID(lSelection.DocumentTemplatePromptID)
                If lPrompt Is Nothing Then Continue For
                If lPrompt.Rows Is Nothing Then lPrompt.LoadRows(pCase)
                Dim lName As String = "Prompt " & lPrompt.ID
                Dim lChosen As List(Of Integer) = If(lSelection.Selections, New List(Of Integer))
                pData.Lists.RemoveAll(Function(l) l.Field = lName)
                pData.Lists.Add(New DocumentTemplateList With {.Field = lName, .Display = lName, .TemplateField = New DocumentTemplateField With {.FieldName = lName, .Prompt = True},
                    .Values = If(lPrompt.Rows, New List(Of DocumentTemplatePromptRow)).Where(Function(r) lChosen.Contains(r.ID)).Select(Function(r) New DocumentTemplateListValue With {.Id = r.ID, .Value = String.Join(", ", r.Values)}).ToList})
            Next
        End Sub

    End Class

    Partial Public Class cDocumentTemplateVersion

        Private _Signatures As cQuerySaves

        ''' <summary>The signatures entered on the version (a query save a signed field, EnteredValue naming the field).</summary>
        Public ReadOnly Property Signatures As cQuerySaves
            Get
                If _Signatures Is Nothing Then LoadSignatures(Nothing)
                Return _Signatures
            End Get
        End Property

        Public Sub LoadSignatures(ByVal pQuery As cQuery)
            _Signatures = New cQuerySaves(_DB)
            If IsNew Then Exit Sub
            _Signatures.LoadBySQL("SELECT * FROM tblQuerySave WHERE SourceTableName = @Table AND SourceTableID = @ID" & If(pQuery Is Nothing, "", " AND QueryID = @QueryID"),
                                  _DB.Param("@Table", GetTableName), _DB.Param("@ID", ID), _DB.Param("@QueryID", If(pQuery Is Nothing, 0, pQuery.ID)))
        End Sub

        ''' <summary>Ties the version to the case's hearing of that event; stored.</summary>
        Public Sub SaveEvent(ByVal pEvent As cEvent)
            If pEvent Is Nothing Then Exit Sub
            CaseEventId = CIntFromObj(Scalar(_DB, "SELECT MAX(CaseEventID) FROM tblCaseEvent WHERE CaseID = @CaseID AND EventID = @EventID", "@CaseID", CaseId, "@EventID", pEvent.ID))
            Save()
        End Sub

        Public Sub UpdateDocumentTemplateVersionData(ByVal pData As DocumentTemplateInformation, ByVal pSave As Boolean)
            Data = pData
            FieldList = BaseDocumentTemplate.GetJson(pData)
            If pSave Then Save()
        End Sub

        ''' <summary>Puts the version in the queue of the party that is to sign it; stored.</summary>
        Public Sub QueueDocumentTemplateVersion(ByVal pToPartyID As Integer, ByVal pQuery As cQuery, ByVal pReserved As Object, ByVal pSave As Boolean)
            PartyId = pToPartyID
            IsQueued = True
            If pSave Then Save()
        End Sub

        ''' <summary>Records the party's signature of the field pIdentifier, then completes the version as a docket of the code.</summary>
        Public Sub SignDocumentTemplateVersion(ByVal pPartyID As Integer, ByVal pIdentifier As String, ByVal pQuery As cQuery, ByVal pDocketCodeID As Integer, ByVal pSignature As Bitmap)
            Dim lSave As cQuerySave = Signatures.CreateNew
            lSave.SourceTableName = GetTableName()
            lSave.SourceTableID = ID
            lSave.PartyID = pPartyID
            lSave.EnteredValue = pIdentifier
            lSave.QueryID = If(pQuery Is Nothing, 0, pQuery.ID)
            lSave.SignedDate = _DB.GetCurrentDateTime
            If pSignature IsNot Nothing Then
                Using lPng As New IO.MemoryStream
                    pSignature.Save(lPng, Imaging.ImageFormat.Png)
                    lSave.Signature = lPng.ToArray
                End Using
            End If
            lSave.Save()
            IsSigned = True
            CompleteDocumentTemplateVersion(pDocketCodeID)
        End Sub

        ''' <summary>Files the completed document (the version's PDF) as a new docket of the code on the version's case; the version leaves the queue.</summary>
        Public Sub CompleteDocumentTemplateVersion(ByVal pDocketCodeID As Integer)
            Dim lCase As cCase = TemplateCase
            If lCase Is Nothing AndAlso CaseId > 0 Then
                lCase = New cCase(_DB)
                If lCase.Load(CaseId) = 0 Then lCase = Nothing
            End If
            If lCase IsNot Nothing AndAlso pDocketCodeID > 0 AndAlso Not String.IsNullOrEmpty(FileContent) Then
                Dim lDocket As cCaseDocket = lCase.CaseDockets.AddDocketCodeWithParse(pDocketCodeID, _DB.GetCurrentDateTime, lCase)
                If Not String.IsNullOrWhiteSpace(Title) Then lDocket.DocketText = (If(lDocket.DocketText, "") & " " & Title.Trim).Trim
                lDocket.Save()
                Dim lBytes As Byte()
                Try
                    lBytes = Convert.FromBase64String(FileContent)
                Catch ex As FormatException
                    lBytes = Encoding.UTF8.GetBytes(FileContent)
                End Try
                lDocket.Documents.AddPDFStream(New IO.MemoryStream(lBytes), 1, True)
                lDocket.DocumentCount = lDocket.Documents.Count
                lDocket.Save()
            End If
            IsQueued = False
            Save()
        End Sub

    End Class

End Namespace
