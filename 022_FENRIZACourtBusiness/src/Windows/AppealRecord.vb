' The record on appeal that the main program (010) builds: its index entries (headers, documents,
' docket entries, transcripts, volumes) and the progress dockets of its cases.
Namespace FENRIZA.Court.Business

    ''' <summary>One line of an appeal record's index.</summary>
    Public Class cIndexEntry

        Public Enum enumRecordEntryType
            None = 0
            Header = 1
            HeaderExtra = 2
            SubHeader = 3
            SubHeaderExtra = 4
            SubHeaderFirner = 5
            Footer = 6
            Report = 7
            Index = 8
            IndexWithDate = 9
            Document = 10
            DocumentEntry = 11
            DocketEntry = 12
            TranscriptDocket = 13
            HearingTranscript = 14
            HearingTranscriptLine = 15
            Volume = 16
        End Enum

        Public Sub New(ByVal pEntryType As enumRecordEntryType, ByVal pUseArabicNumbersForVolumes As Boolean)
            EntryType = pEntryType
            UseArabicNumbersForVolumes = pUseArabicNumbersForVolumes
        End Sub

        Public Property EntryType As enumRecordEntryType
        Public Property UseArabicNumbersForVolumes As Boolean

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

    ''' <summary>A record on appeal: its index and the cases, documents and settings it is built from.</summary>
    Public Class cRecord
        Public Event DocumentHiddenChanged(ByVal pCountHidden As Integer, ByVal pIndex As Integer)
        Public Event DeleteAppealRecordEntry(ByVal pAppealRecordEntryID As Integer)
        Public Event StartEndPageChanged(ByVal pIndex As Integer)
        Public Event EntryAdded(ByVal pEntry As cIndexEntry, ByVal pIndex As Integer)
    End Class

End Namespace
