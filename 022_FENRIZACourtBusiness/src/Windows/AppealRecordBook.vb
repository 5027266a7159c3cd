' The record on appeal itself (cRecord): its index entries and how they are added, moved and
' removed, the page numbering of its volumes, its cases and parties as its title pages show them,
' and how it is kept on its appeal (tblAppeal.RecordXML).
Imports System.Xml.Linq

Namespace FENRIZA.Court.Business

    ''' <summary>Where a document's image is kept.</summary>
    Public Enum eStorageType
        InDatabase = 0
        AsFiles = 1
        Database = InDatabase
        FileSystem = AsFiles
    End Enum

    ''' <summary>One line of the attorneys' block of a record's title page: the appellant's side and the appellee's.</summary>
    Public Class AttorneyGridLines
        Public Property AppellantSide1 As String = ""
        Public Property AppellantSide2 As String = ""
        Public Property AppellantSide3 As String = ""
        Public Property AppellantSide4 As String = ""
        Public Property AppelleeSide1 As String = ""
        Public Property AppelleeSide2 As String = ""
        Public Property AppelleeSide3 As String = ""
        Public Property AppelleeSide4 As String = ""

        ''' <summary>How many table rows the attorneys' lines take: the longer side's filled lines.</summary>
        Public Function RowsToAdd() As Integer
            Dim lAppellant As Integer = {AppellantSide1, AppellantSide2, AppellantSide3, AppellantSide4}.Where(Function(l) Not String.IsNullOrWhiteSpace(l)).Count
            Dim lAppellee As Integer = {AppelleeSide1, AppelleeSide2, AppelleeSide3, AppelleeSide4}.Where(Function(l) Not String.IsNullOrWhiteSpace(l)).Count
            Return Math.Max(lAppellant, lAppellee)
        End Function
    End Class

    ''' <summary>A record on appeal: its index and the cases, documents and settings it is built from.</summary>
    Public Class cRecord
        Public Event DocumentHiddenChanged(ByVal pCountHidden As Integer, ByVal pIndex As Integer)
        Public Event DeleteAppealRecordEntry(ByVal pAppealRecordEntryID As Integer)
        Public Event StartEndPageChanged(ByVal pIndex As Integer)
        Public Event EntryAdded(ByVal pEntry As cIndexEntry, ByVal pIndex As Integer)
        Public Event EntryRemoved(ByVal pEntry As cIndexEntry)

#Region "Settings and title page"
        Public Property UseArabicNumbersForVolumes As Boolean
        Public Property UseRedactedImages As Boolean
        Public Property IncludeEvidence As Boolean
        Public Property IncludeProgressDocket As Boolean
        Public Property IntegratedCases As Boolean
        Public Property GeneratePDF As Boolean
        Public Property OCRPDF As Boolean
        Public Property PDFA As Boolean
        Public Property CoverPageInsteadOfVolumeIndex As Boolean
        Public Property PagesPerAppealsWordDocument As Integer
        Public Property StartingRecordPageNumber As Integer = 1
        Public Property StartingVolumneNumber As Integer = 1
        Public Property FinalizeAllVolumes As Boolean = True
        Public Property HTCaseNum As String = ""
        Public Property HTLine1 As String = ""
        Public Property HTLine2 As String = ""
        Public Property HTLine3 As String = ""
        Public Property PresidingJudge As String = ""
        Public Property LTCaseNum As String = ""
        Public Property Appellant As String = ""
        Public Property Appellee As String = ""
        Public Property AppellantText As String = ""
        Public Property AppelleeText As String = ""
        Public ReadOnly Property Appellants As New List(Of String)
        Public ReadOnly Property Appellees As New List(Of String)
        Public ReadOnly Property AttorneyInfo As New List(Of AttorneyGridLines)
        Public ReadOnly Property ProgressDockets As New List(Of ProgressDocketEntries)
        Public Property DocumentsToFinalize As New List(Of Integer)
        Public Property VolumesToFinalize As New List(Of Integer)

        ''' <summary>What a generation run reads from the program: its lookups, database and image service.</summary>
        Public Property Lookups As cLookups
        Public Property ConnectionString As String = ""
        Public Property ImageServiceEndpoint As String = ""
        Public Property UseWebService As Boolean
        Public Property SaveStorageType As eStorageType
#End Region

#Region "Cases"
        Private ReadOnly _CaseNumbers As New List(Of String)

        ''' <summary>The record's cases' numbers (the lower tribunal's), the primary case first, separated by ";".</summary>
        Public ReadOnly Property LTCaseNumbers As String
            Get
                Return String.Join(";", _CaseNumbers)
            End Get
        End Property

        Public Sub AddCase(ByVal pCase As cCase, ByVal pPrimary As Boolean)
            If pCase Is Nothing OrElse _CaseNumbers.Contains(pCase.CaseNumber) Then Exit Sub
            If pPrimary Then _CaseNumbers.Insert(0, pCase.CaseNumber) Else _CaseNumbers.Add(pCase.CaseNumber)
        End Sub

        ''' <summary>Takes the case out of the record with the index entries of its documents.</summary>
        Public Sub RemoveCase(ByVal pCase As cCase)
            If pCase Is Nothing Then Exit Sub
            _CaseNumbers.Remove(pCase.CaseNumber)
            For i As Integer = IndexEntries.Count - 1 To 0 Step -1
                If IndexEntries(i).CaseDocketID > 0 AndAlso String.Equals(IndexEntries(i).CaseNumber, pCase.CaseNumber, StringComparison.OrdinalIgnoreCase) Then RemoveEntry(i, True)
            Next
        End Sub
#End Region

#Region "Index"
        ''' <summary>The index, in its order; each entry's Index is its place.</summary>
        Public ReadOnly Property IndexEntries As New List(Of cIndexEntry)

        ''' <summary>Adds the entry at its Index when it has one in the index (an entry put back), else at the end.</summary>
        Public Sub AddIndexEntry(ByVal pEntry As cIndexEntry, ByVal pNewItem As Boolean, ByVal pIsEvidence As Boolean)
            If pNewItem Then pEntry.NewItem = True
            pEntry.IsEvidenceEntry = pIsEvidence
            InsertEntry(If(pEntry.Index >= 0 AndAlso pEntry.Index <= IndexEntries.Count, pEntry.Index, IndexEntries.Count), pEntry)
        End Sub

        ''' <summary>Adds an entry of the type, with its own scanned pages (tblAppealRecordEntry), after the entry at pIndex.</summary>
        Public Sub AddEntry(ByVal pIndex As Integer, ByVal pAppealRecordEntry As cAppealRecordEntry, ByVal pEntryType As cIndexEntry.enumRecordEntryType, ByVal pNewItem As Boolean)
            Dim lEntry As New cIndexEntry(pEntryType, UseArabicNumbersForVolumes) With {.NewItem = pNewItem, .ManualAdd = True, .ItemDate = Now.Date, .DateText = Now.ToShortDateString}
            If pAppealRecordEntry IsNot Nothing Then lEntry.AppealRecordEntryID = pAppealRecordEntry.AppealRecordEntryID
            InsertEntry(Math.Min(pIndex + 1, IndexEntries.Count), lEntry)
        End Sub

        ''' <summary>Adds a heading with the case number of the entry at pIndex before it.</summary>
        Public Sub AddCaseNumberEntry(ByVal pIndex As Integer)
            Dim lCaseNumber As String = If(pIndex >= 0 AndAlso pIndex < IndexEntries.Count, IndexEntries(pIndex).CaseNumber, "")
            InsertEntry(Math.Max(0, pIndex), New cIndexEntry(cIndexEntry.enumRecordEntryType.SubHeader, UseArabicNumbersForVolumes) With {.Text = lCaseNumber, .CaseNumber = lCaseNumber, .ManualAdd = True})
        End Sub

        ''' <summary>Starts a new volume at the entry at pIndex.</summary>
        Public Sub AddVolumeEntry(ByVal pIndex As Integer)
            InsertEntry(Math.Max(0, pIndex), New cIndexEntry(cIndexEntry.enumRecordEntryType.Volume, UseArabicNumbersForVolumes) With {.ManualAdd = True})
            Paginate()
        End Sub

        Private Sub InsertEntry(ByVal pIndex As Integer, ByVal pEntry As cIndexEntry)
            pEntry.Record = Me
            IndexEntries.Insert(pIndex, pEntry)
            Reindex()
            RaiseEvent EntryAdded(pEntry, pEntry.Index)
        End Sub

        ''' <summary>Takes the entry out of the index (EntryRemoved); with pDelete its own scanned pages' row is deleted too (DeleteAppealRecordEntry).</summary>
        Public Sub RemoveEntry(ByVal pIndex As Integer, ByVal pDelete As Boolean)
            If pIndex < 0 OrElse pIndex >= IndexEntries.Count Then Exit Sub
            Dim lEntry As cIndexEntry = IndexEntries(pIndex)
            IndexEntries.RemoveAt(pIndex)
            Reindex()
            RaiseEvent EntryRemoved(lEntry)
            For Each lDocument As cRecordDocument In lEntry.Documents
                lDocument.Used = False
            Next
            If pDelete AndAlso lEntry.AppealRecordEntryID > 0 Then RaiseEvent DeleteAppealRecordEntry(lEntry.AppealRecordEntryID)
        End Sub

        ''' <summary>Deletes the entry (and its own scanned pages) and numbers the pages again.</summary>
        Public Sub DeleteItem(ByVal pIndex As Integer)
            RemoveEntry(pIndex, True)
            Paginate()
        End Sub

        Private Sub Reindex()
            For i As Integer = 0 To IndexEntries.Count - 1
                IndexEntries(i).Index = i
            Next
        End Sub

        Friend Sub OnDocumentHiddenChanged(ByVal pEntry As cIndexEntry)
            RaiseEvent DocumentHiddenChanged(pEntry.Documents.CountHidden, pEntry.Index)
        End Sub

        ''' <summary>
        ''' Numbers the pages: each shown entry's pages follow the entry before it from
        ''' StartingRecordPageNumber, an entry given its own start page restarts the count there, and
        ''' a volume entry starts the next volume. An entry whose page text changed raises StartEndPageChanged.
        ''' </summary>
        Public Sub Paginate()
            Dim lPage As Integer = Math.Max(1, StartingRecordPageNumber)
            Dim lVolume As Integer = Math.Max(1, StartingVolumneNumber)
            Dim lFirstVolume As Boolean = True
            For Each lEntry As cIndexEntry In IndexEntries.ToList
                Dim lBefore As String = lEntry.PageText
                If lEntry.EntryType = cIndexEntry.enumRecordEntryType.Volume Then
                    If Not lFirstVolume Then lVolume += 1
                    lFirstVolume = False
                    lEntry.VolNumber = lVolume
                    lEntry.SetText(lVolume)
                    Continue For
                End If
                lEntry.VolNumber = lVolume
                If lEntry.StartPage = -1 Then Continue For
                If Not lEntry.RenumberPages AndAlso lEntry.StartPage > 0 Then lPage = lEntry.StartPage
                Dim lCount As Integer = lEntry.PageCount
                If lCount > 0 Then
                    lEntry.StartPage = lPage
                    lEntry.EndPage = lPage + lCount - 1
                    lPage += lCount
                ElseIf lEntry.RenumberPages Then
                    lEntry.StartPage = 0
                    lEntry.EndPage = 0
                End If
                Dim lRecordPage As Integer = lEntry.StartPage
                For Each lDocument As cRecordDocument In lEntry.Documents
                    If lDocument.Hide OrElse lRecordPage <= 0 Then
                        lDocument.RecordPageNumber = -1
                    Else
                        lDocument.RecordPageNumber = lRecordPage
                        lRecordPage += 1
                    End If
                Next
                lEntry.SetPageText(0, 0, 0, "")
                If lEntry.PageText <> lBefore Then RaiseEvent StartEndPageChanged(lEntry.Index)
            Next
        End Sub

        ''' <summary>The volumes of the record (1 when it has no volume entries).</summary>
        Public ReadOnly Property Volumes As List(Of Integer)
            Get
                Return Enumerable.Range(Math.Max(1, StartingVolumneNumber), GetMaxVolume() - Math.Max(1, StartingVolumneNumber) + 1).ToList
            End Get
        End Property

        Public Function GetMaxVolume() As Integer
            Return Math.Max(Math.Max(1, StartingVolumneNumber), If(IndexEntries.Count = 0, 0, IndexEntries.Max(Function(e) e.VolNumber)))
        End Function

        ''' <summary>The docket entries and evidence items the record's pages come from (their IDs, in index order).</summary>
        Public Function Documents() As List(Of Integer)
            Return IndexEntries.Where(Function(e) e.CaseDocketID > 0 AndAlso Not e.Hide).Select(Function(e) e.CaseDocketID).Distinct.ToList
        End Function

        ''' <summary>How many pages stand in the record's entries.</summary>
        Public ReadOnly Property DocumentCount As Integer
            Get
                Return IndexEntries.Sum(Function(e) e.Documents.Count)
            End Get
        End Property

        ''' <summary>Tells the screen of each entry of a saved record (EntryAdded), and drops the pages whose documents were deleted since; True when any were.</summary>
        Public Function FillGrid(ByVal pGlobals As cGlobal) As Boolean
            For Each lEntry As cIndexEntry In IndexEntries
                RaiseEvent EntryAdded(lEntry, lEntry.Index)
            Next
            Dim lIDs As List(Of Integer) = IndexEntries.SelectMany(Function(e) e.Documents).Select(Function(d) d.DocumentID).Where(Function(i) i > 0).Distinct.ToList
            If lIDs.Count = 0 OrElse pGlobals Is Nothing Then Return False
            Dim lExisting As New HashSet(Of Integer)
            For Each lRow As DataRow In Table(pGlobals.Database, "SELECT DocumentID FROM tblDocument WHERE DocumentID IN (" & String.Join(",", lIDs) & ")").Rows
                lExisting.Add(CIntFromObj(lRow(0)))
            Next
            Dim lChanged As Boolean = False
            For Each lEntry As cIndexEntry In IndexEntries
                For i As Integer = lEntry.Documents.Count - 1 To 0 Step -1
                    If lEntry.Documents(i).DocumentID > 0 AndAlso Not lExisting.Contains(lEntry.Documents(i).DocumentID) Then
                        lEntry.Documents.RemoveAt(i)
                        lChanged = True
                    End If
                Next
            Next
            If lChanged Then Paginate()
            Return lChanged
        End Function
#End Region

#Region "Kept as XML"
        Public Function ToXml() As String
            Return New XElement("Record",
                New XAttribute("ArabicVolumes", UseArabicNumbersForVolumes), New XAttribute("Redacted", UseRedactedImages),
                New XAttribute("Evidence", IncludeEvidence), New XAttribute("ProgressDocket", IncludeProgressDocket),
                New XAttribute("Integrated", IntegratedCases), New XAttribute("PDF", GeneratePDF), New XAttribute("OCR", OCRPDF),
                New XAttribute("StartPage", StartingRecordPageNumber), New XAttribute("StartVolume", StartingVolumneNumber),
                New XAttribute("HTCaseNum", HTCaseNum), New XAttribute("Cases", LTCaseNumbers),
                IndexEntries.Select(Function(e) e.ToXml)).ToString
        End Function

        Public Shared Function FromXml(ByVal pXml As String) As cRecord
            Dim lRecord As New cRecord
            If String.IsNullOrWhiteSpace(pXml) Then Return lRecord
            Dim lRoot As XElement = XElement.Parse(pXml)
            With lRecord
                .UseArabicNumbersForVolumes = CBool(lRoot.@ArabicVolumes) : .UseRedactedImages = CBool(lRoot.@Redacted)
                .IncludeEvidence = CBool(lRoot.@Evidence) : .IncludeProgressDocket = CBool(lRoot.@ProgressDocket)
                .IntegratedCases = CBool(lRoot.@Integrated) : .GeneratePDF = CBool(lRoot.@PDF) : .OCRPDF = CBool(lRoot.@OCR)
                .StartingRecordPageNumber = CInt(lRoot.@StartPage) : .StartingVolumneNumber = CInt(lRoot.@StartVolume)
                .HTCaseNum = lRoot.@HTCaseNum
                ._CaseNumbers.AddRange(lRoot.@Cases.Split({";"c}, StringSplitOptions.RemoveEmptyEntries))
                For Each lElement As XElement In lRoot.Elements("Entry")
                    Dim lEntry As cIndexEntry = cIndexEntry.FromXml(lElement, .UseArabicNumbersForVolumes)
                    lEntry.Record = lRecord
                    lEntry.Index = .IndexEntries.Count
                    .IndexEntries.Add(lEntry)
                Next
            End With
            Return lRecord
        End Function
#End Region

    End Class

    Partial Public Class cAppeal

        ''' <summary>The appeal's record as last saved (XML); empty before it has one.</summary>
        <DBColumn("nvarchar")>
        Public Property RecordXML As String
            Get
                Return CStrFromObj(GetValue("RecordXML"))
            End Get
            Set(ByVal value As String)
                SetValue("RecordXML", value)
            End Set
        End Property

        Private _TheRecord As cRecord

        ''' <summary>The appeal's record, read from RecordXML on first use.</summary>
        Public ReadOnly Property TheRecord As cRecord
            Get
                If _TheRecord Is Nothing Then _TheRecord = cRecord.FromXml(RecordXML)
                Return _TheRecord
            End Get
        End Property

        ''' <summary>Keeps the record on the appeal.</summary>
        Public Sub SaveRecord()
            RecordXML = TheRecord.ToXml
            Save()
        End Sub

        ''' <summary>Lets go of the record read into memory (the case window closing); the saved record stays.</summary>
        Public Sub ClearRecord()
            _TheRecord = Nothing
        End Sub

    End Class

End Namespace
