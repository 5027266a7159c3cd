' The record on appeal that the main program (010) builds: its index entries (headers, documents,
' docket entries, transcripts, volumes) with their pages, numbered by Paginate, and the progress
' dockets of its cases. The record is kept on its appeal as XML (tblAppeal.RecordXML); the
' entries' own scanned pages are tblAppealRecordEntry's documents.
Imports System.Xml.Linq

Namespace FENRIZA.Court.Business

    ''' <summary>One line of an appeal record's index, with the pages (record documents) it stands for.</summary>
    Public Class cIndexEntry

        Public Enum enumRecordEntryType
            None = -1
            ''' <summary>The index's lines of pages (0 and 6, which the screen's include-all and number-all boxes change): date, text and pages.</summary>
            Header = 0
            HeaderExtra = 6
            SubHeader = 3
            SubHeaderExtra = 4
            SubHeaderFirner = 5
            Footer = 2
            Report = 7
            Index = 8
            IndexWithDate = 9
            ''' <summary>An entry of a docket's documents, as the record builds it, or one inserted as Normal: a header of the index.</summary>
            Document = Header
            DocumentEntry = Header
            DocketEntry = 12
            ''' <summary>An entry inserted as a transcript, or a document entry marked as one.</summary>
            TranscriptDocket = HeaderExtra
            HearingTranscript = 14
            HearingTranscriptLine = 15
            Volume = 16
        End Enum

        Public Sub New(ByVal pEntryType As enumRecordEntryType, ByVal pUseArabicNumbersForVolumes As Boolean)
            EntryType = pEntryType
            UseArabicNumbersForVolumes = pUseArabicNumbersForVolumes
            Documents = New cRecordDocuments With {.Entry = Me}
        End Sub

        Public Property EntryType As enumRecordEntryType
        Public Property UseArabicNumbersForVolumes As Boolean
        ''' <summary>The entry's place in its record's index (0 is the first); -1 before it is added.</summary>
        Public Property Index As Integer = -1
        Public Property Record As cRecord
        Public ReadOnly Property Documents As cRecordDocuments

        Public Property AppealRecordEntryID As Integer
        Public Property Text As String = ""
        Public Property DateText As String = ""
        Public Property CaseNumber As String = ""
        Public Property ItemCaseNumber As String = ""
        Public Property CaseDocketID As Integer
        Public Property CaseDocketDate As Date
        Public Property CaseDocketText As String = ""
        Public Property CaseDocketSequence As Integer
        Public Property ItemDate As Date
        Public Property Confidential As Boolean
        Public Property NewItem As Boolean
        Public Property ManualAdd As Boolean
        Public Property IsEvidenceEntry As Boolean
        Public Property TranscriptPath As String = ""
        Public Property TranscriptPageCount As Integer
        ''' <summary>Whether Paginate numbers the entry's pages on from the entry before it.</summary>
        Public Property RenumberPages As Boolean = True
        ''' <summary>The first page; -1 for an entry whose page text is typed in.</summary>
        Public Property StartPage As Integer
        Public Property EndPage As Integer
        Public Property VolNumber As Integer
        Public Property PageText As String = ""

        Private _Hide As Boolean
        ''' <summary>A hidden entry stays in the index but adds no pages to the record.</summary>
        Public Property Hide As Boolean
            Get
                Return _Hide
            End Get
            Set(ByVal value As Boolean)
                _Hide = value
            End Set
        End Property

        ''' <summary>How many pages the entry adds to the record: a transcript's count, else its shown documents.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                If Hide Then Return 0
                If EntryType = enumRecordEntryType.TranscriptDocket OrElse EntryType = enumRecordEntryType.HearingTranscript Then Return TranscriptPageCount
                Return Documents.Count - Documents.CountHidden
            End Get
        End Property

        ''' <summary>Sets the entry's text from its docket text (a volume entry's from its number).</summary>
        Public Sub SetText(Optional ByVal pVolNumber As Integer = 0)
            If pVolNumber > 0 Then VolNumber = pVolNumber
            If EntryType = enumRecordEntryType.Volume Then
                Text = "VOLUME " & If(UseArabicNumbersForVolumes, VolNumber.ToString, Roman(VolNumber))
            ElseIf String.IsNullOrEmpty(Text) Then
                Text = CaseDocketText
            End If
        End Sub

        ''' <summary>Sets the page numbers and text; with all zero and empty, the text is made from StartPage and EndPage.</summary>
        Public Sub SetPageText(ByVal pStartPage As Integer, ByVal pEndPage As Integer, ByVal pVolNumber As Integer, ByVal pText As String)
            If pStartPage > 0 Then StartPage = pStartPage
            If pEndPage > 0 Then EndPage = pEndPage
            If pVolNumber > 0 Then VolNumber = pVolNumber
            If Not String.IsNullOrEmpty(pText) Then
                PageText = pText
            ElseIf StartPage > 0 AndAlso EndPage >= StartPage AndAlso PageCount > 0 Then
                PageText = If(EndPage > StartPage, StartPage & "-" & EndPage, StartPage.ToString)
            ElseIf StartPage <> -1 Then
                PageText = ""
            End If
        End Sub

        ''' <summary>The entry's pages begin at pStartPage, and the pages after it are numbered on from there.</summary>
        Public Sub SetManualStartPage(ByVal pStartPage As Integer)
            StartPage = pStartPage
            RenumberPages = False
        End Sub

        Public Sub AddDocument(ByVal pDocument As cRecordDocument)
            Documents.AddAnItem(pDocument, True)
            pDocument.Used = True
        End Sub

        ''' <summary>Takes the page (1 is the first) out of the entry; the document is free for another entry.</summary>
        Public Sub RemovePageNumber(ByVal pPageNumber As Integer)
            Dim lDocument As cRecordDocument = Documents.GetByPageNumber(pPageNumber)
            If lDocument Is Nothing Then Exit Sub
            Documents.RemovePageNumber(pPageNumber)
            lDocument.Used = False
        End Sub

        Friend Sub OnDocumentHiddenChanged()
            If Record IsNot Nothing Then Record.OnDocumentHiddenChanged(Me)
        End Sub

        Private Shared Function Roman(ByVal pNumber As Integer) As String
            Dim lValues() As Integer = {1000, 900, 500, 400, 100, 90, 50, 40, 10, 9, 5, 4, 1}
            Dim lSymbols() As String = {"M", "CM", "D", "CD", "C", "XC", "L", "XL", "X", "IX", "V", "IV", "I"}
            Dim lText As New Text.StringBuilder
            For i As Integer = 0 To lValues.Length - 1
                Do While pNumber >= lValues(i)
                    lText.Append(lSymbols(i))
                    pNumber -= lValues(i)
                Loop
            Next
            Return lText.ToString
        End Function

        Friend Function ToXml() As XElement
            Return New XElement("Entry",
                New XAttribute("Type", CInt(EntryType)), New XAttribute("AppealRecordEntryID", AppealRecordEntryID),
                New XAttribute("Text", Text), New XAttribute("DateText", DateText), New XAttribute("CaseNumber", CaseNumber),
                New XAttribute("ItemCaseNumber", ItemCaseNumber), New XAttribute("CaseDocketID", CaseDocketID),
                New XAttribute("CaseDocketDate", CaseDocketDate.ToString("o")), New XAttribute("CaseDocketText", CaseDocketText),
                New XAttribute("CaseDocketSequence", CaseDocketSequence), New XAttribute("ItemDate", ItemDate.ToString("o")),
                New XAttribute("Confidential", Confidential), New XAttribute("ManualAdd", ManualAdd), New XAttribute("Evidence", IsEvidenceEntry),
                New XAttribute("TranscriptPath", TranscriptPath), New XAttribute("TranscriptPageCount", TranscriptPageCount),
                New XAttribute("Renumber", RenumberPages), New XAttribute("StartPage", StartPage), New XAttribute("EndPage", EndPage),
                New XAttribute("VolNumber", VolNumber), New XAttribute("PageText", PageText), New XAttribute("Hide", Hide),
                Documents.Select(Function(d) d.ToXml))
        End Function

        Friend Shared Function FromXml(ByVal pElement As XElement, ByVal pUseArabicNumbersForVolumes As Boolean) As cIndexEntry
            Dim lEntry As New cIndexEntry(CType(CInt(pElement.@Type), enumRecordEntryType), pUseArabicNumbersForVolumes)
            With lEntry
                .AppealRecordEntryID = CInt(pElement.@AppealRecordEntryID)
                .Text = pElement.@Text : .DateText = pElement.@DateText : .CaseNumber = pElement.@CaseNumber
                .ItemCaseNumber = pElement.@ItemCaseNumber : .CaseDocketID = CInt(pElement.@CaseDocketID)
                .CaseDocketDate = Date.Parse(pElement.@CaseDocketDate, Nothing, Globalization.DateTimeStyles.RoundtripKind)
                .CaseDocketText = pElement.@CaseDocketText : .CaseDocketSequence = CInt(pElement.@CaseDocketSequence)
                .ItemDate = Date.Parse(pElement.@ItemDate, Nothing, Globalization.DateTimeStyles.RoundtripKind)
                .Confidential = CBool(pElement.@Confidential) : .ManualAdd = CBool(pElement.@ManualAdd) : .IsEvidenceEntry = CBool(pElement.@Evidence)
                .TranscriptPath = pElement.@TranscriptPath : .TranscriptPageCount = CInt(pElement.@TranscriptPageCount)
                .RenumberPages = CBool(pElement.@Renumber) : .StartPage = CInt(pElement.@StartPage) : .EndPage = CInt(pElement.@EndPage)
                .VolNumber = CInt(pElement.@VolNumber) : .PageText = pElement.@PageText : .Hide = CBool(pElement.@Hide)
            End With
            For Each lDocument As XElement In pElement.Elements("Document")
                lEntry.Documents.AddAnItem(cRecordDocument.FromXml(lDocument), True)
            Next
            Return lEntry
        End Function

    End Class

    ''' <summary>One page of an appeal record: a document (or a page of a PDF) of a docket entry or an evidence item.</summary>
    Partial Public Class cRecordDocument

        Public Sub New(ByVal pDocument As cDocument, ByVal pDocketDate As Date, ByVal pCaseNumber As String, ByVal pDocketSequence As Integer, ByVal pIsEvidence As Boolean, ByVal pPDFPage As Integer)
            Document = pDocument
            If pDocument IsNot Nothing Then
                DocumentID = pDocument.DocumentID
                CaseDocketID = pDocument.SourceTableID
                DocumentRecord_DocumentExtension = pDocument.DocumentExtension
            End If
            CaseDocketDate = pDocketDate
            CaseNumber = pCaseNumber
            CaseDocketSequence = pDocketSequence
            IsEvidence = pIsEvidence
            PDFPage = pPDFPage
        End Sub

        ''' <summary>The document the page is (Nothing for a page read back from a saved record until it is asked for).</summary>
        Public Property Document As cDocument
        ''' <summary>Set once the page stands in an index entry.</summary>
        Public Property Used As Boolean
        Public Property IsEvidence As Boolean
        ''' <summary>The page of a PDF document that this page is; 0 for a whole image.</summary>
        Public Property PDFPage As Integer
        Public Property Rotation As Integer
        Public Property Ignore As Boolean
        Public Property EntryPageNumber As Integer
        ''' <summary>The page's number in the record (set by Paginate); -1 for a page that is not printed.</summary>
        Public Property RecordPageNumber As Integer
        Public Property ImagePath As String = ""

        Private _Hide As Boolean
        ''' <summary>A hidden page is left out of the record; a change is told to the record of its entry.</summary>
        Public Property Hide As Boolean
            Get
                Return _Hide
            End Get
            Set(ByVal value As Boolean)
                If value = _Hide Then Exit Property
                _Hide = value
                Dim lEntry As cIndexEntry = TryCast(ParentCollection, cRecordDocuments)?.Entry
                If lEntry IsNot Nothing Then lEntry.OnDocumentHiddenChanged()
            End Set
        End Property

        Friend Function ToXml() As XElement
            Return New XElement("Document", New XAttribute("DocumentID", DocumentID), New XAttribute("CaseDocketID", CaseDocketID),
                New XAttribute("CaseNumber", If(CaseNumber, "")), New XAttribute("CaseDocketDate", CaseDocketDate.ToString("o")),
                New XAttribute("CaseDocketSequence", CaseDocketSequence), New XAttribute("Extension", If(DocumentRecord_DocumentExtension, "")),
                New XAttribute("Evidence", IsEvidence), New XAttribute("PDFPage", PDFPage), New XAttribute("Rotation", Rotation),
                New XAttribute("Ignore", Ignore), New XAttribute("Hide", Hide))
        End Function

        Friend Shared Function FromXml(ByVal pElement As XElement) As cRecordDocument
            Dim lDocument As New cRecordDocument(Nothing, Date.Parse(pElement.@CaseDocketDate, Nothing, Globalization.DateTimeStyles.RoundtripKind), pElement.@CaseNumber,
                                                 CInt(pElement.@CaseDocketSequence), CBool(pElement.@Evidence), CInt(pElement.@PDFPage))
            With lDocument
                .DocumentID = CInt(pElement.@DocumentID) : .CaseDocketID = CInt(pElement.@CaseDocketID)
                .DocumentRecord_DocumentExtension = pElement.@Extension : .Rotation = CInt(pElement.@Rotation)
                .Ignore = CBool(pElement.@Ignore) : ._Hide = CBool(pElement.@Hide) : .Used = True
            End With
            Return lDocument
        End Function

    End Class

    ''' <summary>The pages of an index entry (or the documents a record is built from), in their order.</summary>
    Partial Public Class cRecordDocuments

        ''' <summary>The entry the pages belong to; Nothing for a list of documents to choose from.</summary>
        Public Property Entry As cIndexEntry

        Private _Evidences As cRecordDocuments
        ''' <summary>The evidence items' documents, kept apart from the docket entries' ones.</summary>
        Public ReadOnly Property Evidences As cRecordDocuments
            Get
                If _Evidences Is Nothing Then _Evidences = New cRecordDocuments
                Return _Evidences
            End Get
        End Property

        ''' <summary>Adds the page at the end; with pNumber it is numbered as the entry's last page.</summary>
        Public Sub AddAnItem(ByVal pDocument As cRecordDocument, ByVal pNumber As Boolean)
            Add(pDocument)
            If pNumber Then Renumber()
        End Sub

        ''' <summary>Puts the page before the entry's page pPageNumber (1 is the first).</summary>
        Public Sub InsertBeforePage(ByVal pPageNumber As Integer, ByVal pDocument As cRecordDocument)
            Add(pDocument)
            Items.Remove(pDocument)
            Items.Insert(Math.Max(0, Math.Min(pPageNumber - 1, Items.Count)), pDocument)
            Renumber()
        End Sub

        Public Function GetByPageNumber(ByVal pPageNumber As Integer) As cRecordDocument
            Return If(pPageNumber >= 1 AndAlso pPageNumber <= Items.Count, Items(pPageNumber - 1), Nothing)
        End Function

        Public Sub RemovePageNumber(ByVal pPageNumber As Integer)
            Dim lDocument As cRecordDocument = GetByPageNumber(pPageNumber)
            If lDocument Is Nothing Then Exit Sub
            Items.Remove(lDocument)
            Renumber()
        End Sub

        ''' <summary>Moves the page one place toward the front; its new number.</summary>
        Public Function MovePageForward(ByVal pPageNumber As Integer) As Integer
            Return MovePage(pPageNumber, pPageNumber - 1)
        End Function

        ''' <summary>Moves the page one place toward the end; its new number.</summary>
        Public Function MovePageBack(ByVal pPageNumber As Integer) As Integer
            Return MovePage(pPageNumber, pPageNumber + 1)
        End Function

        Private Function MovePage(ByVal pFrom As Integer, ByVal pTo As Integer) As Integer
            Dim lDocument As cRecordDocument = GetByPageNumber(pFrom)
            If lDocument Is Nothing OrElse pTo < 1 OrElse pTo > Items.Count Then Return pFrom
            Items.Remove(lDocument)
            Items.Insert(pTo - 1, lDocument)
            Renumber()
            Return pTo
        End Function

        Public Sub RemoveAt(ByVal pIndex As Integer)
            Items.RemoveAt(pIndex)
            Renumber()
        End Sub

        Public ReadOnly Property CountHidden As Integer
            Get
                Return Items.Where(Function(d) d.Hide).Count
            End Get
        End Property

        Private Sub Renumber()
            For i As Integer = 0 To Items.Count - 1
                Items(i).EntryPageNumber = i + 1
            Next
        End Sub

    End Class

    ''' <summary>One entry of a case's progress docket.</summary>
    Public Class ProgressDocketEntry
        Public Property DocketDate As Date
        Public Property DocketText As String
    End Class

    ''' <summary>The progress docket of one case: its docket entries in order.</summary>
    Public Class ProgressDocketEntries
        Inherits List(Of ProgressDocketEntry)
        Public Property CaseNumber As String
        Public Property CaseStyle As String
    End Class

    Partial Public Class cCaseDockets
        ''' <summary>The case's progress docket: each docket entry's date and text, in date and sequence order.</summary>
        Public ReadOnly Property ProgressDocketEntries As ProgressDocketEntries
            Get
                Dim lCase As cCase = ParentCase
                Dim lEntries As New ProgressDocketEntries With {.CaseNumber = If(lCase?.CaseNumber, ""), .CaseStyle = If(lCase?.CaseStyle, "")}
                For Each lDocket As cCaseDocket In Me.Where(Function(d) Not d.IsDeleted).OrderBy(Function(d) d.DocketDate).ThenBy(Function(d) d.DocketSequenceNumber)
                    lEntries.Add(New ProgressDocketEntry With {.DocketDate = lDocket.DocketDate, .DocketText = If(lDocket.DocketText, "")})
                Next
                Return lEntries
            End Get
        End Property
    End Class

End Namespace
