Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports FENRIZA.Court.Business
Imports FENRIZALib

''' <summary>
''' Instance state persists between runs. _bookmarks is cleared at the start of CreateRecord, but
''' _UnassignedPageNumber only ever decreases and startingDoc keeps its last assigned value, so
''' reusing one instance carries those forward.
''' </summary>
Public Class AppealGeneration
    ''' <summary>
    ''' One PDF outline entry to insert or retitle. HandlePdfBookmarks uses fixed titles for the
    ''' CoverPage, IndexPage and ProgressDocket flags, and builds a date, docket text and page range
    ''' title for every other entry.
    ''' </summary>
    Public Class Bookmark
        Public Property DocketText As String
        Public Property DocketDate As Date
        ''' <summary>
        ''' StartPage and EndPage are positions in the merged output, which always include the index
        ''' pages. The NoIndex pair is the number as printed in the index. For PageText "10 - 12"
        ''' with 4 index pages, skipping index pages gives StartPage 14, StartPageNoIndex 10,
        ''' EndPage 16 and EndPageNoIndex 12; not skipping gives 14, 14, 16 and 16.
        ''' </summary>
        Public Property StartPage As Integer
        Public Property StartPageNoIndex As Integer
        Public Property EndPage As Integer
        Public Property EndPageNoIndex As Integer
        ''' <summary>
        ''' Confidential adds a *CONFIDENTIAL* marker to the outline title, placed at the front or
        ''' the end according to AppealsConfidentialTextAtTheEnd.
        ''' </summary>
        Public Property Confidential As Boolean
        Public Property CoverPage As Boolean
        Public Property IndexPage As Boolean
        Public Property ProgressDocket As Boolean
    End Class
    ''' <summary>
    ''' Recreated by each ProcessAppeals call. WithEvents lets ProgressForm_FormClosing veto user
    ''' closes and release the opened cases. CreateRecord calls Invoke on it, so it must exist
    ''' before CreateWordDocs runs.
    ''' </summary>
    Private WithEvents ProgressForm As frmProgress = Nothing

    ''' <summary>
    ''' First document number of the user's range, or the first selected index key. In merge mode,
    ''' CreateRecord adds the progress docket pages only when this equals 1.
    ''' </summary>
    Private startingDoc As Integer = 1
    Private firstPageIndex As Integer = 1
    ''' <summary>
    ''' Page count of the last document FillProgressDocket saved. CreateRecord reads it right after
    ''' each call to total the progress docket pages.
    ''' </summary>
    Private tempPageCount As Integer = 0
    Private fileout As String = String.Empty

    ''' <summary>
    ''' These settings are read by field initializers when the instance is constructed, so later
    ''' changes to the settings do not reach a run of this instance.
    ''' </summary>
    Private _mergeVolumes As Boolean = CourtGlobal.Globals.Settings.AppealsMergeVolumes
    Private _topMargin As Decimal = CourtGlobal.Globals.Settings.DefaultTopMargin
    Private _bottomMargin As Decimal = CourtGlobal.Globals.Settings.DefaultBottomMargin
    Private _leftMargin As Decimal = CourtGlobal.Globals.Settings.DefaultLeftMargin
    Private _rightMargin As Decimal = CourtGlobal.Globals.Settings.DefaultRightMargin
    Private _indexTranscriptPages As Boolean = CourtGlobal.Globals.Settings.IndexTranscriptPages
    Private _higherTribunalTitle As String = CourtGlobal.Globals.Settings.HigherTribunalTitle
    Private _lowerTribunalTitle As String = CourtGlobal.Globals.Settings.LowerTribunalTitle
    ''' <summary>
    ''' Source of placeholder page numbers. NextUnassignedPageNumber returns -1, -2 and so on, and
    ''' AssignPageNumber blanks the page number for any value of zero or below.
    ''' </summary>
    Private _UnassignedPageNumber As Integer = 0
    Private _AppealFontSize As Integer = CourtGlobal.Globals.Settings.AppealFontSize
    ''' <summary>
    ''' Set True for the whole of CreateRecord and False in its Finally. Assigning the constructor's
    ''' ByRef argument here copies the Boolean, so the caller's variable does not follow later
    ''' changes.
    ''' </summary>
    Private _CreatingIndex As Boolean

    ''' <summary>
    ''' Outline entries gathered while documents are built. The callers that run inside Parallel.For
    ''' add to it under SyncLock, and HandlePdfBookmarks reads it after merging.
    ''' </summary>
    Private _bookmarks As New System.Collections.Generic.List(Of Bookmark)
    ''' <summary>
    ''' When True, index pages are not added to the page numbers printed in the index. Bookmark
    ''' StartPage values then add them separately, so PDF positions still include them.
    ''' </summary>
    Private _skipIndexPageCount As Boolean = CourtGlobal.Globals.Settings.AppealsBeginPageCountAfterIndexPages
    ''' <summary>
    ''' Chooses whether HandlePdfBookmarks appends the confidential marker to a title or puts it in
    ''' front.
    ''' </summary>
    Private _confidentialAtEnd As Boolean = CourtGlobal.Globals.Settings.AppealsConfidentialTextAtTheEnd

    ''' <summary>
    ''' Used only by AssignPageNumber, which reads CaseObject from it when a page-number field holds
    ''' a {{cCase.Field}} token. It must be set before generation if templates use that token.
    ''' </summary>
    Private _ParentucAppeal As ucAppeal = Nothing
    Public Property ParentucAppeal() As ucAppeal
        Get
            Return _ParentucAppeal
        End Get
        Set(ByVal Value As ucAppeal)
            _ParentucAppeal = Value
        End Set
    End Property

    ''' <summary>
    ''' Cases passed in by the caller. ProcessAppeals reopens each one through OpenGlobalCase into
    ''' colCases, and CompletePreAsyncItems saves the dockets of these instances.
    ''' </summary>
    Private listCases As New System.Collections.Generic.List(Of cCase)
    ''' <summary>
    ''' Opened cases that GetColCase searches during generation. They are filled in ProcessAppeals,
    ''' then closed and set to Nothing when the progress form closes, so lookups after that point
    ''' need a new ProcessAppeals run.
    ''' </summary>
    Private colCases As System.Collections.Generic.List(Of cCase) = Nothing

    Private _TheRecord As cRecord
    Private ReadOnly Property TheRecord() As cRecord
        Get
            Return _TheRecord
        End Get
    End Property
    Private _Appeal As cAppeal
    Private ReadOnly Property Appeal() As cAppeal
        Get
            Return _Appeal
        End Get
    End Property
    ''' <summary>
    ''' Stores the record, the appeal and the case lists for later use. It applies the Aspose.Words
    ''' license from the file named Aspose.Words.lic before any document is opened.
    ''' </summary>
    Public Sub New(ByVal record As cRecord, ByRef lcases As System.Collections.Generic.List(Of cCase), ByRef cases As System.Collections.Generic.List(Of cCase), ByVal app As cAppeal, ByRef creatingIndex As Boolean)
        MyBase.New()
        _TheRecord = record
        listCases = lcases
        colCases = cases
        _Appeal = app
        _CreatingIndex = creatingIndex

        Dim license As Aspose.Words.License = New Aspose.Words.License()
        license.SetLicense("Aspose.Words.lic")

    End Sub
    ''' <summary>
    ''' Builds save options for an Aspose save format given as an integer. Callers mostly pass the
    ''' document's OriginalLoadFormat, so files are saved back in the format they were read.
    ''' </summary>
    Private Function GetSaveOptions(ByVal form As Integer, Optional optimization As Boolean = True) As Aspose.Words.Saving.SaveOptions

        GetSaveOptions = Aspose.Words.Saving.SaveOptions.CreateSaveOptions(CType(form, Aspose.Words.SaveFormat))

        GetSaveOptions.MemoryOptimization = optimization
        ' Fields are not recalculated on save, so form field results and hyperlinks written by
        ' this class are saved exactly as set.
        GetSaveOptions.UpdateFields = False
        ' Aspose puts its temporary files in AppealTempFiles under the application folder.
        ' CleanUpTempDirectories clears the subfolders of that same folder after a run.
        Dim str As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppealTempFiles")

        GetSaveOptions.TempFolder = str

        Return GetSaveOptions

    End Function

    ''' <summary>
    ''' Asks the user what to finalize and fills the record's selection lists, then starts
    ''' ProcessAppeals. With AppealsMergeVolumes on, the choice is a range of documents; otherwise
    ''' it is a range of volumes. Any parse or range failure shows a message and returns before
    ''' anything is generated.
    ''' </summary>
    Public Sub StartCreateWordDocs()

        ' Both lists are emptied first so a previous run's choice does not carry over.
        TheRecord.VolumesToFinalize.Clear()
        TheRecord.DocumentsToFinalize.Clear()

        If _mergeVolumes Then
            ' Answering No asks for a 1-based range; answering Yes selects every document.
            If MessageBox.Show("Do you want to finalize all documents?", "Finalize All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Dim defaultText As String
                Dim inputRange As String()
                Dim tempFirst As Integer
                Dim tempSecond As Integer
                ' The default input covers all documents, for example "1-12" when the record has
                ' 12.
                defaultText = "1-" & TheRecord.Documents.Count.ToString()

                ' Splitting on "-" with empty entries removed turns "2-4" into two parts. "3",
                ' "-3" and "2-4-6" give a part count other than two and are rejected.
                inputRange = InputBox("Please enter the documents you wish to finalize (Example:  1-3)", "Documents To Finalize", defaultText).Split("-".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If inputRange.Length <> 2 Then
                    MessageBox.Show("Could not parse the entered string.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                tempFirst = 0
                tempSecond = 0

                If Not Integer.TryParse(inputRange(0), tempFirst) Then
                    MessageBox.Show("Could not parse the entered string.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                Else
                    ' The range start is kept in startingDoc so CreateRecord can tell whether this
                    ' batch begins at the first document.
                    startingDoc = tempFirst
                End If

                If Not Integer.TryParse(inputRange(1), tempSecond) Then
                    MessageBox.Show("Could not parse the entered string.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                ' Only the outer ends are checked: a start below 1 or an end past the document
                ' count is rejected.
                If tempFirst < 1 OrElse tempSecond > TheRecord.Documents.Count Then
                    MessageBox.Show(String.Format("Please enter a range of documents between 1 and {0}.", TheRecord.Documents.Count), "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                ' A reversed range such as "5-2" is rejected rather than swapped.
                If tempFirst > tempSecond Then
                    MessageBox.Show("Please enter a range starting with the smallest document you wish to finalize.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                Else
                    ' User numbers are 1-based, so document i is Documents()(i - 1). For "2-4" the
                    ' entries at indexes 1, 2 and 3 are added, each only once.
                    For i As Integer = tempFirst To tempSecond
                        If Not (TheRecord.DocumentsToFinalize.Contains(TheRecord.Documents()(i - 1))) Then
                            TheRecord.DocumentsToFinalize.Add(TheRecord.Documents()(i - 1))
                        End If
                    Next
                End If
                ' With FinalizeAllVolumes False, FillDoc saves the cover and index only when the
                ' selection includes the first document.
                TheRecord.FinalizeAllVolumes = False

            Else
                ' Every document is selected and FinalizeAllVolumes is set, which makes FillDoc
                ' save the cover and index pages.
                TheRecord.DocumentsToFinalize = TheRecord.Documents
                TheRecord.FinalizeAllVolumes = True
            End If
        Else
            ' Volume mode: No asks for a volume range, and Yes takes every volume.
            If MessageBox.Show("Do you want to finalize all volumes?", "Finalize All", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Dim defaultText As String
                Dim inputRange As String()
                Dim tempFirst As Integer
                Dim tempSecond As Integer
                ' The default input runs from volume 1 to the highest volume number reported by
                ' the record.
                defaultText = "1-" & TheRecord.GetMaxVolume().ToString()

                inputRange = InputBox("Please enter the volumes you wish to finalize (Example:  1-3)", "Volumes To Finalize", defaultText).Split("-".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If inputRange.Length <> 2 Then
                    MessageBox.Show("Could not parse the entered string.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                tempFirst = 0
                tempSecond = 0

                If Not Integer.TryParse(inputRange(0), tempFirst) Then
                    MessageBox.Show("Could not parse the entered string.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                If Not Integer.TryParse(inputRange(1), tempSecond) Then
                    MessageBox.Show("Could not parse the entered string.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                If tempFirst > tempSecond Then
                    MessageBox.Show("Please enter a range starting with the smallest volume you wish to finalize.", "Invalid format", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                Else
                    ' Volume numbers are taken as entered, so "2-4" queues volumes 2, 3 and 4, and
                    ' FillVolumes builds one volume index per queued number.
                    For i As Integer = tempFirst To tempSecond
                        If Not (TheRecord.VolumesToFinalize.Contains(i)) Then
                            TheRecord.VolumesToFinalize.Add(i)
                        End If
                    Next
                End If

                TheRecord.FinalizeAllVolumes = False
            Else
                ' Every volume is selected, and startingDoc is reset to 1, the value CreateRecord
                ' treats as the first batch.
                TheRecord.VolumesToFinalize = TheRecord.Volumes
                TheRecord.FinalizeAllVolumes = True

                startingDoc = 1
            End If
        End If

        ' Reached only after the selection lists are filled; each invalid entry returned earlier.
        ProcessAppeals()
    End Sub
    ''' <summary>
    ''' Finalizes index entries chosen elsewhere. Each key indexes TheRecord.IndexEntries, and that
    ''' entry's CaseDocketID is added to DocumentsToFinalize once. FinalizeAllVolumes is False, so
    ''' in merge mode the cover and index are saved only when the first document is among the
    ''' selected ones.
    ''' </summary>
    Public Sub StartCreateWordDocs(selection As List(Of Integer))

        ' An empty selection stops before either list is cleared.
        If selection.Count = 0 Then
            MessageBox.Show("No selections made, please make sure dockets have been selected before using this option.", "Finalize Selection", MessageBoxButtons.OK)
            Return
        End If

        TheRecord.VolumesToFinalize.Clear()
        TheRecord.DocumentsToFinalize.Clear()

        ' startingDoc becomes the first key in the list's order, and CreateRecord compares it with
        ' 1.
        startingDoc = selection.FirstOrDefault()
        For Each key In selection
            If Not (TheRecord.DocumentsToFinalize.Contains(TheRecord.IndexEntries(key).CaseDocketID)) Then
                TheRecord.DocumentsToFinalize.Add(TheRecord.IndexEntries(key).CaseDocketID)
            End If
        Next

        TheRecord.FinalizeAllVolumes = False
        ProcessAppeals()
    End Sub
    ''' <summary>
    ''' Shared tail of both StartCreateWordDocs overloads. It picks an output path, opens fresh
    ''' copies of the cases, copies what the background work needs onto TheRecord, then shows the
    ''' progress form, which was given CreateWordDocs as a delegate, and passes it the chosen file
    ''' name.
    ''' </summary>
    Private Sub ProcessAppeals()
        Dim fileName As String = String.Empty
        Using fileDialog As New OpenFileDialog
            fileDialog.Title = "Please select the filename to which you wish to save."
            fileDialog.DefaultExt = "docx"
            ' CheckFileExists False lets the user type a new file name into an open dialog.
            fileDialog.CheckFileExists = False
            If (fileDialog.ShowDialog() <> DialogResult.OK) Then Return
            ' A chosen .pdf name becomes .docx. When GeneratePDF is on, SaveAndProcessDocument
            ' swaps .docx back to .pdf, so choosing "record.pdf" still ends in "record.pdf".
            ' Replace acts on every ".pdf" in the full path.
            If (fileDialog.FileName.EndsWith(".pdf")) Then
                fileName = fileDialog.FileName.Replace(".pdf", ".docx")
            Else
                fileName = fileDialog.FileName
            End If
        End Using

        ' colCases is rebuilt on every run from the caller's list with OpenGlobalCase on each
        ' CaseID. GetColCase then finds these instances, and ProgressForm_FormClosing closes them.
        colCases = New System.Collections.Generic.List(Of cCase)
        For Each lc In listCases
            colCases.Add(CourtGlobal.Globals.OpenGlobalCase(lc.CaseID))
        Next
        ' Must run before the form starts work, because it fills TheRecord's lookups, connection
        ' settings, progress dockets, parties and attorney lines, which CreateRecord reads.
        CompletePreAsyncItems()
        'Here spin off a progress bar
        ProgressForm = New frmProgress(New delCreateWordDocs(AddressOf CreateWordDocs))
        ProgressForm.lblInfo.Text = "This process may take a few moments.  You will be notifed upon completion."
        ProgressForm.MaximizeBox = False
        ' The delegates are wired before the form starts, since CreateRecord calls START, INC and
        ' CHANGE, and these invoke the delegates without a Nothing check.
        SetProgressDelegates(AddressOf ProgressForm.StartProgress, AddressOf ProgressForm.Increment, AddressOf ProgressForm.ChangeMessage)
        ProgressForm.Show()
        ' Hands the chosen file name to the form, which received CreateWordDocs as its work
        ' delegate when it was constructed.
        ProgressForm.StartCreateWordDocs(fileName)


    End Sub
    ''' <summary>
    ''' A user close is cancelled while the form's AllowClose is False. Any other close shows the
    ''' completion message and passes every case opened in ProcessAppeals to CloseGlobalCase.
    ''' </summary>
    Private Sub ProgressForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles ProgressForm.FormClosing
        If (e.CloseReason = CloseReason.UserClosing And Not ProgressForm.AllowClose) Then
            e.Cancel = True
        Else
            MessageBox.Show("Finalizing Appeal Is Complete", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' After closing, colCases is cleared and set to Nothing, so later GetColCase calls on
            ' this instance need ProcessAppeals to run again.
            If Not colCases Is Nothing Then
                For Each item In colCases
                    CourtGlobal.Globals.CloseGlobalCase(item, False)
                Next
                colCases.Clear()
                colCases = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Linear search of the opened cases by case number. The first match wins, and Nothing is
    ''' returned when no case matches. colCases must not be Nothing.
    ''' </summary>
    Private Function GetColCase(ByVal pCaseNumber As String) As cCase
        For n As Integer = 0 To colCases.Count - 1
            If colCases(n).CaseNumber = pCaseNumber Then
                Return colCases(n)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The same search by CaseID. CompletePreAsyncItems passes 0 when the appeal has no primary
    ''' case, which finds nothing unless a case has ID 0.
    ''' </summary>
    Private Function GetColCase(ByVal pcaseID As Integer) As cCase
        For n As Integer = 0 To colCases.Count - 1
            If colCases(n).CaseID = pcaseID Then
                Return colCases(n)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs on the calling thread before the progress form starts. It copies onto TheRecord
    ''' everything the generation code reads later: lookups, image and database settings, progress
    ''' docket entries, appellant and appellee names, higher tribunal lines, case numbers and the
    ''' attorney grid. It also stamps the appeal's ID on the documents of each docket that appears
    ''' in the index.
    ''' </summary>
    Private Sub CompletePreAsyncItems()

        'Assign lookups to the Record Object.
        TheRecord.Lookups = CourtGlobal.Globals.Lookups
        ' Settings are copied onto the record because the document and image code reads them from
        ' TheRecord rather than from the global settings.
        TheRecord.UseWebService = CourtGlobal.Globals.Settings.DesktopUseImageWebService
        TheRecord.ConnectionString = CourtGlobal.Database.GetConnectionStringFull()
        TheRecord.ImageServiceEndpoint = CourtGlobal.Globals.Settings.ImageWebServiceEndPoint
        TheRecord.PagesPerAppealsWordDocument = CourtGlobal.Globals.Settings.PagesPerAppealsWordDocument
        ' StoreImagesInDB chooses between database and file storage for the image fetches made
        ' later.
        TheRecord.SaveStorageType = If(CourtGlobal.Globals.Settings.StoreImagesInDB, eStorageType.InDatabase, eStorageType.AsFiles)

        ' Progress dockets are gathered only when the record includes them. The primary case comes
        ' first, then the other appeal cases in AppealCases order.
        If _TheRecord.IncludeProgressDocket Then

            Dim PrimaryCaseID = From primarycase As cAppealCase In _Appeal.AppealCases
                                Where primarycase.PrimaryCase
                                Select primarycase.CaseID

            Dim pc As cCase = Nothing
            If PrimaryCaseID IsNot Nothing Then
                ' FirstOrDefault gives 0 when no appeal case is marked primary.
                pc = GetColCase(PrimaryCaseID.FirstOrDefault())
                If (pc IsNot Nothing) Then
                    ' A case whose number already has a progress docket in the record is skipped,
                    ' so running again on the same record does not add a duplicate.
                    If _TheRecord.ProgressDockets.FirstOrDefault(Function(x) x.CaseNumber = pc.CaseNumber) Is Nothing Then
                        _TheRecord.ProgressDockets.Add(pc.CaseDockets.ProgressDocketEntries)
                    End If
                End If
            End If


            Dim PrimaryCases = From primarycase As cAppealCase In _Appeal.AppealCases
                    Where primarycase.PrimaryCase = False
                    Select primarycase.CaseID

            ' secondary cases are open and stored in colCases 
            For Each pcaseID As Integer In PrimaryCases.ToList()
                ' Cases that are not among the opened ones are skipped.
                pc = GetColCase(pcaseID)
                If pc IsNot Nothing Then
                    If _TheRecord.ProgressDockets.FirstOrDefault(Function(x) x.CaseNumber = pc.CaseNumber) Is Nothing Then
                        _TheRecord.ProgressDockets.Add(pc.CaseDockets.ProgressDocketEntries)
                    End If
                End If
            Next


        End If

        ' For each index entry tied to a docket in an opened case, every document of that docket
        ' gets this appeal's ID.
        For Each indexEntry As cIndexEntry In TheRecord.IndexEntries
            If (indexEntry.CaseDocketID > 0 AndAlso GetColCase(indexEntry.CaseNumber) IsNot Nothing AndAlso GetColCase(indexEntry.CaseNumber).CaseDockets.GetByCaseDocketID(indexEntry.CaseDocketID) IsNot Nothing) Then
                For Each d In GetColCase(indexEntry.CaseNumber).CaseDockets.GetByCaseDocketID(indexEntry.CaseDocketID).Documents
                    d.AppealID = _Appeal.AppealID
                Next
            End If

            ' This save sits inside the index-entry loop, so the dockets of every case in
            ' listCases are saved once per index entry.
            For Each c In listCases
                c.CaseDockets.Save()
            Next
        Next

        ' Only the first appellant and the first appellee set the single-name fields. Every party
        ' of each kind is listed as "name|label", and the label always comes from the first party
        ' of that kind.
        Dim appellantFound, appelleeFound As Boolean
        appellantFound = False
        appelleeFound = False
        TheRecord.Appellants.Clear()
        TheRecord.Appellees.Clear()
        For Each obj As cAppealParty In _Appeal.AppealPartys
            If obj.ePartyType = cAppealParty.enumAppealPartyType.Appellant Then
                If Not appellantFound Then
                    TheRecord.Appellant = obj.Party.ProperName
                    ' With Counter set, the label is "APPELLANT (COUNTER APPELLEE)"; otherwise the
                    ' trailing space is trimmed, giving "APPELLANT".
                    TheRecord.AppellantText = String.Format("APPELLANT {0}", IIf(obj.Counter, "(COUNTER APPELLEE)", "")).Trim
                    appellantFound = True
                End If
                ' GetLeftSideEntries splits these entries on "|" to print the name and the label
                ' on two lines.
                TheRecord.Appellants.Add(String.Format("{0}|{1}", obj.Party.ProperName, TheRecord.AppellantText))
            ElseIf obj.ePartyType = cAppealParty.enumAppealPartyType.Appellee Then
                If Not appelleeFound Then
                    TheRecord.Appellee = obj.Party.ProperName
                    TheRecord.AppelleeText = String.Format("APPELLEE {0}", IIf(obj.Counter, "(COUNTER APPELLANT)", "")).Trim
                    appelleeFound = True
                End If
                TheRecord.Appellees.Add(String.Format("{0}|{1}", obj.Party.ProperName, TheRecord.AppelleeText))
            End If
        Next obj

        ' The higher tribunal lookup's description holds up to three display lines separated by
        ' "|".
        Dim courts As String = String.Empty

        If CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(_Appeal.HigherTribunal, "AppealTribunals") IsNot Nothing Then
            courts = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(_Appeal.HigherTribunal, "AppealTribunals").Description
        Else
            courts = "NO HIGHER TRIBUNAL SELECTED"
        End If

        ' For "COURT OF APPEAL|SECOND DISTRICT", HTLine1 and HTLine2 take the two parts and
        ' HTLine3 is set empty.
        Dim courtsArray() As String = Split(courts, "|")

        ' A description without "|", including the placeholder used when no tribunal is selected,
        ' leaves the HT lines as they were.
        If courtsArray.Length > 1 Then
            TheRecord.HTLine1 = courtsArray(0)
            TheRecord.HTLine2 = courtsArray(1)
            If courtsArray.Length > 2 Then
                TheRecord.HTLine3 = courtsArray(2)
            Else
                TheRecord.HTLine3 = String.Empty
            End If
        End If

        ' LTCaseNum comes from the primary appeal case's ID; HTCaseNum is the appeal's own case
        ' number.
        TheRecord.LTCaseNum = (cCase.CaseNumberFromCaseID(_Appeal.AppealCases.PrimaryAppealCase.CaseID))
        TheRecord.HTCaseNum = _Appeal.AppealCaseNumber

        ' Attorneys for each side are collected in AppealPartys order.
        Dim lstApps As New System.Collections.Generic.List(Of cAppealParty)
        Dim lstAppe As New System.Collections.Generic.List(Of cAppealParty)
        For Each partyt As cAppealParty In _Appeal.AppealPartys
            If partyt.ePartyType = cAppealParty.enumAppealPartyType.AttorneyOfAppellant Then
                lstApps.Add(partyt)                                         ' mulitiple are possible
            End If
            If partyt.ePartyType = cAppealParty.enumAppealPartyType.AttorneyOFAppellee Then
                lstAppe.Add(partyt)                                         ' mulitiple are possible
            End If
        Next
        ' Attorneys are paired by position: row n holds the nth appellant attorney and the nth
        ' appellee attorney, and the shorter side leaves its fields unset. Three appellant
        ' attorneys and one appellee attorney make three rows, and only the first row carries an
        ' appellee attorney.
        Dim maxCount As Integer = Math.Max(lstApps.Count, lstAppe.Count)
        Dim atty As AttorneyGridLines = Nothing
        Dim attySideApp As cParty = Nothing
        Dim attySideAlt As cParty = Nothing

        TheRecord.AttorneyInfo.Clear()
        If maxCount > 0 Then
            For n As Integer = 0 To maxCount - 1
                atty = New AttorneyGridLines
                If lstApps.Count > n Then
                    attySideApp = lstApps.Item(n).Party
                    atty.AppellantSide1 = attySideApp.ProperName.ToUpper.Trim
                    ' Without a current address, only the name line is filled.
                    If attySideApp.CurrentAddress IsNot Nothing Then
                        atty.AppellantSide2 = attySideApp.CurrentAddress.Address1.ToUpper.Trim
                        ' With a second address line, the block is name, address 1, address 2,
                        ' then "CITY, ST ZIP". Without one, the city line moves up to the third
                        ' field. An empty city drops the comma, so State "FL" and Zip "33601" give
                        ' "FL 33601". All parts are uppercased.
                        If attySideApp.CurrentAddress.Address2.Trim.Length > 0 Then
                            atty.AppellantSide3 = attySideApp.CurrentAddress.Address2.ToUpper.Trim
                            atty.AppellantSide4 = attySideApp.CurrentAddress.City.ToUpper.Trim & ", " & attySideApp.CurrentAddress.State.ToUpper.Trim & " " & attySideApp.CurrentAddress.Zip.ToUpper.Trim
                        Else
                            Dim city As String = attySideApp.CurrentAddress.City.ToUpper.Trim
                            atty.AppellantSide3 = city & IIf(city.Length > 0, ", ", "") & attySideApp.CurrentAddress.State.ToUpper.Trim & " " & attySideApp.CurrentAddress.Zip.ToUpper.Trim
                            atty.AppellantSide3 = atty.AppellantSide3.Trim
                        End If
                    End If
                End If
                If lstAppe.Count > n Then
                    attySideAlt = lstAppe.Item(n).Party
                    atty.AppelleeSide1 = attySideAlt.ProperName.ToUpper.Trim
                    If attySideAlt.CurrentAddress IsNot Nothing Then
                        atty.AppelleeSide2 = attySideAlt.CurrentAddress.Address1.ToUpper.Trim
                        If attySideAlt.CurrentAddress.Address2.Trim.Length > 0 Then
                            atty.AppelleeSide3 = attySideAlt.CurrentAddress.Address2.ToUpper.Trim
                            atty.AppelleeSide4 = attySideAlt.CurrentAddress.City.ToUpper.Trim & ", " & attySideAlt.CurrentAddress.State.ToUpper.Trim & " " & attySideAlt.CurrentAddress.Zip.ToUpper.Trim
                        Else
                            Dim city As String = attySideAlt.CurrentAddress.City.ToUpper.Trim
                            atty.AppelleeSide3 = city & IIf(city.Length > 0, ", ", "") & attySideAlt.CurrentAddress.State.ToUpper.Trim & " " & attySideAlt.CurrentAddress.Zip.ToUpper.Trim
                            atty.AppelleeSide3 = atty.AppelleeSide3.Trim
                        End If
                    End If
                End If
                TheRecord.AttorneyInfo.Add(atty)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Work delegate given to the progress form. Any exception escaping CreateRecord is written to
    ''' the error log instead of propagating.
    ''' </summary>
    Private Sub CreateWordDocs(ByVal sfilename As String)
        Try
            CreateRecord(sfilename)
            ' After a successful run the lookups are released; CompletePreAsyncItems assigns them
            ' again before the next run.
            TheRecord.Lookups = Nothing

        Catch ex As Exception
            LogMessage(ex.Message, ex, TraceEventType.Error)
        End Try

    End Sub
    ''' <summary>
    ''' For "FIRSTPAGE" this yields &lt;application folder&gt;\AppealTemplates\FIRSTPAGE.wd.
    ''' </summary>
    Private Function GetTemplatePath(ByVal pTemplateName As String) As String
        Return System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "AppealTemplates", pTemplateName & ".wd")
    End Function

    ''' <summary>
    ''' Deletes each listed temporary file that exists and ignores failures on single files.
    ''' Progress advances only for files that were found.
    ''' </summary>
    Private Sub CleanUpTempFiles(ByVal filepaths As List(Of String))
        START("Cleaning up temporary files", filepaths.Count, 0)
        Try
            For i As Integer = 0 To filepaths.Count - 1
                If System.IO.File.Exists(filepaths(i)) Then
                    Try
                        System.IO.File.Delete(filepaths(i))
                    Catch
                    End Try
                    INC(1)
                End If
            Next
        Catch
            'File.Delete call does not throw an exception if file deos not exist.
        End Try
    End Sub
    ''' <summary>
    ''' Removes every subfolder of AppealTempFiles with its contents, such as the per-volume and
    ''' per-docket image folders. A failure on one folder is ignored and the next is tried. Files
    ''' directly inside AppealTempFiles are left to CleanUpTempFiles.
    ''' </summary>
    Private Sub CleanUpTempDirectories()
        Dim directories() As String = System.IO.Directory.GetDirectories(String.Format("{0}AppealTempFiles\", System.AppDomain.CurrentDomain.BaseDirectory))
        START("Cleaning up temporary directories", directories.Count, 0)
        Try
            For i As Integer = 0 To directories.Count - 1
                Try
                    System.IO.Directory.Delete(directories(i), True)
                Catch ex As Exception

                End Try
                INC(1)
            Next
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Runs after Merge, once the merged output no longer needs the parts.
    ''' </summary>
    Private Sub DoCleanUp(ByVal filepaths As List(Of String))
        CleanUpTempFiles(filepaths)
        CleanUpTempDirectories()
    End Sub
    ''' <summary>
    ''' Merge mode builds per-docket page files through FillMergeVolumes; otherwise FillVolumes
    ''' builds a volume index and page files for each selected volume. Both append to
    ''' ListDocsToMerge after the parts CreateRecord already put there.
    ''' </summary>
    Private Sub DoVolumeFills(ByVal pFilename As String, ByVal indexPages As Integer, ByVal ListDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer), ByVal sSourcePath As String)
        Dim sDocPaths As String = String.Empty      ' not used
        If _mergeVolumes Then
            FillMergeVolumes(pFilename, indexPages, ListDocsToMerge)
        Else
            FillVolumes(pFilename, indexPages, sSourcePath, ListDocsToMerge, sDocPaths)
        End If

    End Sub
    ''' <summary>
    ''' Main generation run. It fills the first page, adds progress dockets, builds the volume or
    ''' docket documents, merges them in listme's key order and deletes the parts. listme maps each
    ''' part's file path to its page count, and those counts place the bookmarks. derivedIndexPages
    ''' carries the front-page count that is added to record page numbers. An exception writes its
    ''' details to a temporary text file and reports the path. The Finally hides the progress form
    ''' and clears _CreatingIndex on every exit.
    ''' </summary>
    Private Sub CreateRecord(ByVal pFilename As String)

        ' Bookmarks from an earlier run are discarded so page ranges are not mixed across outputs.
        _bookmarks.Clear()


        'Create the word documents
        Dim filepath As String = String.Empty
        Dim progressdocketpages As New System.Collections.Generic.Dictionary(Of String, Integer)
        Dim derivedIndexPages As Integer = 0
        firstPageIndex = 1
        fileout = pFilename

        Try

            _CreatingIndex = True

            Dim sfilename As String = String.Empty
            Dim listme As New System.Collections.Generic.Dictionary(Of String, Integer)

            ' A missing first-page template stops the run; the Finally still hides the form.
            sfilename = GetTemplatePath("FIRSTPAGE")
            If Not System.IO.File.Exists(sfilename) Then
                MessageBox.Show("The appeal template 'FIRSTPAGE' is missing.", "Cannot Continue", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' Progress is sized from the index entry count, and Show is marshalled to the form's
            ' thread through Invoke.
            START("Creating Starting Index (FULL)", TheRecord.IndexEntries.Count - 1, 0)
            ProgressForm.Invoke(Sub() ProgressForm.Show()) ' on the form's own thread, as START shows it


            'Create the main body of the Record
            Dim startfilepath As String = String.Format("{0}AppealTempFiles\{1}", System.AppDomain.CurrentDomain.BaseDirectory, "TEMP_FIRSTPAGE.doc")
            ' Creates the AppealTempFiles folder if it does not exist yet, before the template is
            ' copied there.
            FENRIZA.Court.Business.cGlobal.MakeDirectories(startfilepath)
            ' A leftover copy from an earlier run is removed, because File.Copy fails when the
            ' target already exists.
            DeleteFile(startfilepath)
            System.IO.File.Copy(sfilename, startfilepath)
            Dim startDoc As New Aspose.Words.Document(startfilepath)
            startDoc.UpdatePageLayout()

            ' In merge mode the progress dockets are built before the first page, and their page
            ' total is passed into FillDoc as derivedIndexPages. A failure on any docket is
            ' logged, and the run continues without the remaining dockets.
            If _mergeVolumes AndAlso TheRecord.IncludeProgressDocket Then
                Try
                    sfilename = GetTemplatePath("PROGRESSDOCKET")

                    If (System.IO.File.Exists(sfilename)) Then
                        For iProgressDocket As Integer = 0 To TheRecord.ProgressDockets.Count - 1

                            'Create a new Progress Docket document
                            If TheRecord.ProgressDockets.Item(iProgressDocket).CaseNumber Is Nothing Then TheRecord.ProgressDockets.Item(iProgressDocket).CaseNumber = String.Empty
                            ' The file name is the case number with spaces removed, so "CV 12"
                            ' becomes TEMP_PROG_CV12.docx in AppealTempFiles.
                            filepath = String.Format("{0}AppealTempFiles\{1}", System.AppDomain.CurrentDomain.BaseDirectory, "TEMP_PROG_" & TheRecord.ProgressDockets.Item(iProgressDocket).CaseNumber.Replace(" ", "") & ".docx")
                            DeleteFile(filepath)
                            System.IO.File.Copy(sfilename, filepath)


                            Dim progressDoc As New Aspose.Words.Document(filepath)
                            'Fill in the progress docket with the docket information.
                            Dim pageCount As Integer = FillProgressDocket(progressDoc, TheRecord.ProgressDockets.Item(iProgressDocket), filepath)
                            ' Paths and page counts wait in progressdocketpages and join listme
                            ' only if this batch starts at the first document.
                            progressdocketpages.Add(filepath, pageCount)
                            ' FillProgressDocket set tempPageCount just before, so this sums the
                            ' pages of every progress docket.
                            derivedIndexPages += tempPageCount
                        Next
                    End If

                Catch ex As Exception

                    LogMessage(ex.Message, ex, TraceEventType.Error)
                End Try
            End If


            'Fill Startdoc with the First Pages record (Summary style page)

            Dim doc As New Aspose.Words.Document(startfilepath)
            ' FillDoc with volume -1 fills the summary first page and, when the template has an
            ' index table, the full index across all volumes. It adds the page to listme and
            ' updates derivedIndexPages from its page count.
            FillDoc(doc, -1, listme, derivedIndexPages)

            'Only add the progress docket to the index page if this is the first batch being produced.
            If (TheRecord.IncludeProgressDocket) Then
                ' Progress dockets go into the output when volumes are not merged, or in merge
                ' mode only for the batch that starts at document 1.
                If (startingDoc = 1 OrElse Not _mergeVolumes) Then

                    START("Adding Progress Docket(s)", TheRecord.ProgressDockets.Count - 1, 0)

                    ' Without merged volumes the dockets are generated here, after the first page,
                    ' and placed right behind it.
                    If Not (_mergeVolumes) Then

                        Dim filepath2 As String = String.Empty

                        Try
                            ' The bookmark starts one page after everything listed so far; with a
                            ' 2-page first page, the progress docket section starts at page 3.
                            Dim cProgressDocketBookmark As New Bookmark With {.ProgressDocket = True, .StartPage = listme.Values.Sum + 1}

                            sfilename = GetTemplatePath("PROGRESSDOCKET")

                            If Not System.IO.File.Exists(sfilename) Then
                                MessageBox.Show("The appeal template 'PROGRESSDOCKET' is missing.", "Cannot Continue", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If

                            ' Each progress docket gets its own copy of the template, named after
                            ' its case number, and its page count goes into listme.
                            For iProgressDocket As Integer = 0 To TheRecord.ProgressDockets.Count - 1
                                'Create a new Progress Docket document
                                START(String.Format("Adding ProgressDocket for {0}", TheRecord.ProgressDockets.Item(iProgressDocket).CaseNumber), TheRecord.ProgressDockets.Item(iProgressDocket).Count - 1, 0)
                                filepath2 = String.Format("{0}AppealTempFiles\{1}", System.AppDomain.CurrentDomain.BaseDirectory, "TEMP_PROG_" & TheRecord.ProgressDockets.Item(iProgressDocket).CaseNumber.Replace(" ", "") & ".docx")
                                DeleteFile(filepath2)
                                System.IO.File.Copy(sfilename, filepath2)
                                Dim progDocket As New Aspose.Words.Document(filepath2)
                                'Fill in the progress docket with the docket information.
                                FillProgressDocket(progDocket, TheRecord.ProgressDockets.Item(iProgressDocket), filepath2)
                                listme.Add(filepath2, progDocket.PageCount)

                            Next

                            ' EndPage is the running total after all dockets; two dockets of 3 and
                            ' 4 pages after that 2-page start give pages 3 to 9.
                            cProgressDocketBookmark.EndPage = listme.Values.Sum
                            _bookmarks.Add(cProgressDocketBookmark)

                        Catch ex As Exception

                            LogMessage(ex.Message, ex, TraceEventType.Error)
                        End Try
                    Else
                        ' In merge mode the dockets built earlier are appended to listme here, and
                        ' the bookmark range is computed the same way.
                        Dim cProgressDocketBookmark As New Bookmark With {.ProgressDocket = True, .StartPage = listme.Values.Sum + 1}
                        For Each kvp As KeyValuePair(Of String, Integer) In progressdocketpages
                            listme.Add(kvp.Key, kvp.Value)
                        Next
                        cProgressDocketBookmark.EndPage = listme.Values.Sum
                        _bookmarks.Add(cProgressDocketBookmark)

                    End If

                End If
            End If

            ' The index template is checked here and passed on as the source copied for each
            ' volume index.
            sfilename = GetTemplatePath("INDEXWITHHEADER")
            If Not System.IO.File.Exists(sfilename) Then
                MessageBox.Show("The appeal template 'INDEXWITHHEADER' is missing.", "Cannot Continue", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            DoVolumeFills(pFilename, derivedIndexPages, listme, sfilename)


            ' Progress is sized to one step per part file.
            START("Merging All Documents", listme.Count, 0)
            ' Parts are merged into pFilename in listme's key order and split into extra numbered
            ' files when the page limit is reached.
            Merge(listme.Keys.ToList(), pFilename, True, String.Format("{0}AppealTemplates\BLANKTEMPLATE.wd", System.AppDomain.CurrentDomain.BaseDirectory))

            ' Only files named in listme are deleted, then every subfolder of AppealTempFiles.
            DoCleanUp(listme.Keys.ToList())

        Catch ex As Exception
            Try
                ' GetTempFileName creates an empty file; the report goes to a second name formed
                ' by appending ".AppealError.txt" to it.
                Dim tempFilePath As String = System.IO.Path.GetTempFileName()
                tempFilePath = tempFilePath & ".AppealError.txt"
                Try
                    DeleteFile(tempFilePath)

                Catch exx As Exception
                    LogMessage(ex.Message, ex, TraceEventType.Error)

                End Try

                Using strWriter As New System.IO.StreamWriter(tempFilePath)
                    strWriter.Write(ex.ToString())
                End Using
                MessageBox.Show("For information go to " & tempFilePath & ".", "An error occurred.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch
            End Try
            ' The progress form's message is replaced with the error text.
            START("ERROR: " & ex.Message, 0, 1)
            Return
        Finally
            ' Runs on every exit, including the early returns for missing templates.
            ProgressForm.Invoke(Sub() ProgressForm.Hide())
            _CreatingIndex = False
        End Try
    End Sub

    ''' <summary>
    ''' Volume mode. For each selected volume, FillVolume first builds its index document in order,
    ''' then FillDoc2 fills the page documents of all volumes in parallel. Every key gets a
    ''' five-digit volume-position prefix, so sorting the combined dictionary keeps volumes in
    ''' selection order and, within one volume, the index before its pages. The prefix is stripped
    ''' when the keys go into ListDocsToMerge.
    ''' </summary>
    Private Sub FillVolumes(ByVal pFilename As String, ByVal indexPages As Integer,
                            ByVal sSourcePath As String,
                            ByVal ListDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer),
                            ByVal sDocPath2 As String)
        Dim volumeDocs As New System.Collections.Generic.Dictionary(Of String, Integer)
        ' Two progress steps per volume: one after its index and one after its pages.
        START("Creating Volume", TheRecord.VolumesToFinalize.Count * 2, 0)

        ' EntryCountVol is shared by all volume threads and only feeds progress messages.
        EntryCountVol = 0

        For n As Integer = 0 To TheRecord.VolumesToFinalize.Count - 1

            CHANGE(String.Format("Creating Volume {0}", TheRecord.VolumesToFinalize.Item(n)))
            Dim volumeDocPaths As New System.Collections.Generic.Dictionary(Of String, Integer)
            ' FillVolume takes indexPages by reference, and FillDoc adds each index document's
            ' pages to it, so the count grows volume by volume.
            FillVolume(indexPages, sSourcePath, volumeDocPaths, sDocPath2, TheRecord.VolumesToFinalize, n)
            For Each kvp As KeyValuePair(Of String, Integer) In volumeDocPaths
                ' For position 2, the key becomes "00002" followed by the index file path.
                volumeDocs.Add(n.ToString().PadLeft(5, "0"c) & kvp.Key, kvp.Value)
            Next
            INC(1)

        Next

        ' Page documents for all volumes are built concurrently. FillDoc2 already prefixes its
        ' keys with the volume position, and adding to volumeDocs is locked because several
        ' volumes can finish at once.
        System.Threading.Tasks.Parallel.For(0, TheRecord.VolumesToFinalize.Count, Sub(n As Integer)
                                                                                      Dim aindexPages As Integer = indexPages
                                                                                      Dim localResult As New System.Collections.Generic.Dictionary(Of String, Integer)
                                                                                      ' Every volume gets the same indexPages: the value
                                                                                      ' after every volume index added its pages above.
                                                                                      FillDoc2(TheRecord.VolumesToFinalize.Item(n), localResult, pFilename, aindexPages, n)
                                                                                      INC(1)
                                                                                      For Each kvp As KeyValuePair(Of String, Integer) In localResult.OrderBy(Function(x) x.Key)
                                                                                          SyncLock volumeDocs
                                                                                              volumeDocs.Add(kvp.Key, kvp.Value)
                                                                                          End SyncLock
                                                                                      Next
                                                                                  End Sub)


        For Each kvp As KeyValuePair(Of String, Integer) In volumeDocs.OrderBy(Function(x) x.Key)
            ' Skip(5) drops the five-digit prefix so the key is a real path again.
            ListDocsToMerge.Add(New String(kvp.Key.ToArray.Skip(5).ToArray()), kvp.Value)
        Next

    End Sub
    ''' <summary>
    ''' Merge mode. FillDoc3 turns each docket ID in DocumentsToFinalize into page documents in
    ''' parallel. The results are sorted by path, whose doc_ names embed the index-entry position
    ''' and page number, and appended to listDocsToMerge.
    ''' </summary>
    Private Sub FillMergeVolumes(ByVal pFilename As String, ByVal indexPages As Integer, ByVal listDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer))
        Dim mergeDocs As New System.Collections.Generic.Dictionary(Of String, Integer)
        START("Creating Index", TheRecord.DocumentsToFinalize.Count, 0)
        EntryCountDoc = 0
        System.Threading.Tasks.Parallel.For(0, TheRecord.DocumentsToFinalize.Count, Sub(n As Integer)
                                                                                        If n = 0 Then
                                                                                            FillDoc3(TheRecord.DocumentsToFinalize(n), mergeDocs, pFilename, indexPages, True)
                                                                                        Else
                                                                                            FillDoc3(TheRecord.DocumentsToFinalize(n), mergeDocs, pFilename, indexPages, False)
                                                                                        End If
                                                                                        INC(1)
                                                                                    End Sub)

        ' FillDoc3 names its files doc_<entry position, 5 digits><page, 5 digits>_<guid>.wd, so
        ' entry 12 page 3 sorts as doc_0001200003_... This keeps pages in index order whichever
        ' thread finished first.
        For Each kvp As KeyValuePair(Of String, Integer) In mergeDocs.OrderBy(Function(x) x.Key)
            listDocsToMerge.Add(kvp.Key, kvp.Value)
        Next
    End Sub
    ''' <summary>
    ''' Builds the index document for the volume at position n of listVols. It copies the index
    ''' template, or the first-page template when CoverPageInsteadOfVolumeIndex is set, replaces the
    ''' header tokens and fills the volume's entries through FillDoc. sDocPath2 returns the path
    ''' used: IndexVolume&lt;volume&gt;.wd in AppealTempFiles.
    ''' </summary>
    Private Sub FillVolume(ByRef indexPages As Integer, ByVal sSourcePath As String, ByRef ListDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer), ByRef sDocPath2 As String, listVols As List(Of Integer), n As Integer)
        sDocPath2 = String.Format("{0}AppealTempFiles\IndexVolume{1}.wd", System.AppDomain.CurrentDomain.BaseDirectory, CStr(listVols(n)))

        ' An earlier copy is removed because File.Copy does not overwrite.
        DeleteFile(sDocPath2)
        If (TheRecord.CoverPageInsteadOfVolumeIndex) Then

            System.IO.File.Copy(GetTemplatePath("FIRSTPAGE"), sDocPath2)
            Try

                Dim tdoc As Aspose.Words.Document = New Aspose.Words.Document(sDocPath2)
                ' The cover bookmark starts after the index pages counted so far and ends that
                ' many pages plus the template's page count on. With 3 pages counted and a 2-page
                ' template, it spans 4 to 6.
                _bookmarks.Add(New Bookmark With {.CoverPage = True, .StartPage = indexPages + 1, .EndPage = indexPages + 1 + tdoc.PageCount})

                Dim builder As Aspose.Words.DocumentBuilder = New Aspose.Words.DocumentBuilder(tdoc)
                SetHeaderText(builder)
                FillDoc(tdoc, listVols.Item(n), ListDocsToMerge, indexPages)

            Catch exception As Exception
                LogMessage(exception.Message, exception, TraceEventType.Error)
            End Try
        Else
            System.IO.File.Copy(sSourcePath, sDocPath2)
            Try

                Dim doc As Aspose.Words.Document = New Aspose.Words.Document(sDocPath2)
                Dim builder As Aspose.Words.DocumentBuilder = New Aspose.Words.DocumentBuilder(doc)
                SetHeaderText(builder)
                FillDoc(doc, listVols.Item(n), ListDocsToMerge, indexPages)

            Catch exception2 As Exception
                LogMessage(exception2.Message, exception2, TraceEventType.Error)
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Number of text lines the last header substitution produced; InsertBackgroundImage shrinks
    ''' page images by it. SetHeaderText updates it only when a placeholder was replaced, so
    ''' otherwise the value from the previous document stays.
    ''' </summary>
    Private _HeaderLines As Integer
    Private Property HeaderLines() As Integer
        Get
            Return _HeaderLines
        End Get
        Set(ByVal Value As Integer)
            _HeaderLines = Value
        End Set
    End Property
    ''' <summary>
    ''' Running entry counters shown in progress messages. Parallel volume and docket loops update
    ''' them with Interlocked.
    ''' </summary>
    Private EntryCountVol As Integer = 0
    Private EntryCountDoc As Integer = 0
    ''' <summary>
    ''' Prepares a document's headers. Empty footers are reduced to one blank paragraph, and
    ''' placeholders in the primary header are replaced with record values. The result is copied
    ''' into the even-page and first-page headers so all pages show the same header. It also counts
    ''' the header's wrapped lines into HeaderLines for image sizing.
    ''' </summary>
    Private Sub SetHeaderText(ByRef pDoc As Aspose.Words.DocumentBuilder, Optional bTrim As Boolean = False, Optional pde As ProgressDocketEntries = Nothing)
        Dim bHasAttorney = False
        Dim ary As String() = Nothing

        ' Footers holding only whitespace are reset to a single empty paragraph.
        RemoveFooterIfEmpty(pDoc, Aspose.Words.HeaderFooterType.FooterPrimary)
        RemoveFooterIfEmpty(pDoc, Aspose.Words.HeaderFooterType.FooterFirst)
        RemoveFooterIfEmpty(pDoc, Aspose.Words.HeaderFooterType.FooterEven)

        pDoc.MoveToDocumentStart()

        pDoc.MoveToHeaderFooter(Aspose.Words.HeaderFooterType.HeaderPrimary)
        Dim sstory As Aspose.Words.Story = pDoc.CurrentStory
        ' A primary header whose nodes contain only whitespace is reset the same way, and no token
        ' replacement is attempted.
        Dim allEmpty As Boolean = sstory.GetChildNodes(Aspose.Words.NodeType.Any, True).Cast(Of Aspose.Words.Node)().All(Function(story) String.IsNullOrWhiteSpace(story.GetText()))

        If allEmpty Then
            sstory.RemoveAllChildren()
            sstory.AppendParagraph("")
        Else

            ' Tokens are replaced run by run, so a placeholder must sit inside a single run to be
            ' replaced.
            For Each Item As Aspose.Words.Run In sstory.GetChildNodes(Aspose.Words.NodeType.Run, True)
                If Item.Text.Contains("@") Then
                    If Item.Text.Contains("@APPELLANT") Then
                        ' ary comes from the first run holding a token, split on each carriage
                        ' return and line feed character. Later tokens are replaced in ary only
                        ' where they occur in those same lines. "A" CR LF "B" splits into "A", ""
                        ' and "B", which ComputeNumberLines counts as three lines.
                        If ary Is Nothing Then ary = Item.Text.ToString.Split(vbCrLf.ToCharArray)
                        Item.Text = Item.Text.Replace("@APPELLANT", TheRecord.Appellant)
                        For n As Integer = 0 To ary.Length - 1
                            If ary(n).IndexOf("@APPELLANT") >= 0 Then
                                ary(n) = ary(n).Replace("@APPELLANT", TheRecord.Appellant)
                            End If
                        Next
                        ' Once any token is replaced, bHasAttorney stays True for the remaining
                        ' runs, so later runs containing an @ are also trimmed when bTrim is set.
                        bHasAttorney = True
                    End If
                    If Item.Text.Contains("@APPELLEE") Then
                        If ary Is Nothing Then ary = Item.Text.Split(vbCrLf.ToCharArray)
                        Item.Text = Item.Text.Replace("@APPELLEE", TheRecord.Appellee)
                        For n As Integer = 0 To ary.Length - 1
                            If ary(n).IndexOf("@APPELLEE") >= 0 Then
                                ary(n) = ary(n).Replace("@APPELLEE", TheRecord.Appellee)
                            End If
                        Next
                        bHasAttorney = True
                    End If
                    If Item.Text.Contains("@LTCASENUMBERS") Then
                        If ary Is Nothing Then ary = Item.Text.Split(vbCrLf.ToCharArray)
                        Item.Text = Item.Text.Replace("@LTCASENUMBERS", TheRecord.LTCaseNumbers)
                        For n As Integer = 0 To ary.Length - 1
                            If ary(n).IndexOf("@LTCASENUMBERS") >= 0 Then
                                ary(n) = ary(n).Replace("@LTCASENUMBERS", TheRecord.LTCaseNumbers)
                            End If
                        Next
                        bHasAttorney = True
                    End If
                    If Item.Text.Contains("@HTCASENUM") Then
                        If ary Is Nothing Then ary = Item.Text.Split(vbCrLf.ToCharArray)
                        Item.Text = Item.Text.Replace("@HTCASENUM", TheRecord.HTCaseNum)
                        For n As Integer = 0 To ary.Length - 1
                            If ary(n).IndexOf("@HTCASENUM") >= 0 Then
                                ary(n) = ary(n).Replace("@HTCASENUM", TheRecord.HTCaseNum)
                            End If
                        Next
                        bHasAttorney = True
                    End If

                    ' The case number and style tokens are filled only when a progress docket
                    ' entry list is given; other callers leave them in place.
                    If Not pde Is Nothing Then
                        If Item.Text.Contains("@CASENUMBER") Then
                            If ary Is Nothing Then ary = Item.Text.Split(vbCrLf.ToCharArray)
                            Item.Text = Item.Text.Replace("@CASENUMBER", pde.CaseNumber)
                            For n As Integer = 0 To ary.Length - 1
                                If ary(n).IndexOf("@CASENUMBER") >= 0 Then
                                    ary(n) = ary(n).Replace("@CASENUMBER", pde.CaseNumber)
                                End If
                            Next
                            bHasAttorney = True
                        End If
                        If Item.Text.Contains("@CASESTYLE") Then
                            If ary Is Nothing Then ary = Item.Text.Split(vbCrLf.ToCharArray)
                            Item.Text = Item.Text.Replace("@CASESTYLE", pde.CaseStyle)
                            For n As Integer = 0 To ary.Length - 1
                                If ary(n).IndexOf("@CASESTYLE") >= 0 Then
                                    ary(n) = ary(n).Replace("@CASESTYLE", pde.CaseStyle)
                                End If
                            Next
                            bHasAttorney = True
                        End If
                    End If


                    If bHasAttorney Then
                        If bTrim Then
                            Item.Text = Item.Text.Trim
                        End If
                    End If
                End If
            Next

        End If


        pDoc.MoveToDocumentStart()
        ' The even-page header is replaced with deep copies of the primary header's nodes.
        pDoc.MoveToHeaderFooter(Aspose.Words.HeaderFooterType.HeaderEven)

        Dim astory As Aspose.Words.Story = pDoc.CurrentStory
        ' Delete all of the story's existing children.
        astory.RemoveAllChildren()

        For Each node As Aspose.Words.Node In sstory.ChildNodes
            astory.AppendChild(node.Clone(True))
        Next

        pDoc.MoveToDocumentStart()
        ' The first-page header gets another copy, so a template with a different first page still
        ' shows the filled header.
        pDoc.MoveToHeaderFooter(Aspose.Words.HeaderFooterType.HeaderFirst)

        Dim bstory As Aspose.Words.Story = pDoc.CurrentStory
        ' Delete all of the story's existing children.
        bstory.RemoveAllChildren()
        For Each node As Aspose.Words.Node In sstory.ChildNodes
            bstory.AppendChild(node.Clone(True))
        Next

        ' HeaderLines changes only when ary was built, that is, when at least one token was found.
        ComputeNumberLines(ary)
    End Sub

    ''' <summary>
    ''' Shared helper: if the given footer holds nothing but whitespace, it is cleared to one empty
    ''' paragraph.
    ''' </summary>
    Private Shared Sub RemoveFooterIfEmpty(pDoc As Aspose.Words.DocumentBuilder, type As Aspose.Words.HeaderFooterType)
        pDoc.MoveToDocumentStart()
        pDoc.MoveToHeaderFooter(type)
        Dim sstory As Aspose.Words.Story = pDoc.CurrentStory
        Dim allEmpty As Boolean = sstory.GetChildNodes(Aspose.Words.NodeType.Any, True).Cast(Of Aspose.Words.Node)().All(Function(story) String.IsNullOrWhiteSpace(story.GetText()))

        If allEmpty Then
            sstory.RemoveAllChildren()
            sstory.AppendParagraph("")
        End If
    End Sub

    ''' <summary>
    ''' Sums the wrapped line count of each header line into HeaderLines; Nothing leaves HeaderLines
    ''' unchanged.
    ''' </summary>
    Private Sub ComputeNumberLines(ary As String())
        If ary IsNot Nothing Then
            HeaderLines = 0
            For n As Integer = 0 To ary.Length - 1
                HeaderLines += ComputeNumberLines(ary(n))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Estimates how many lines a string takes when wrapped at 95 characters, counting a space
    ''' after each word. Two 50-character words give 51, then 101, which reaches 95, so a line is
    ''' counted and the count restarts at 50. The remainder adds a second line, for a total of 2. An
    ''' empty or all-space string counts as 1 line.
    ''' </summary>
    Private Function ComputeNumberLines(s As String) As Integer
        Dim count As Integer = 0
        Dim lines As Integer = 0
        Const width As Integer = 95

        Dim words As String() = s.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To words.Length - 1
            count += words(i).Length
            ' When adding a word reaches the width, that word starts the next line.
            If (count >= width) Then
                lines += 1
                count = words(i).Length
            End If
            count += 1
        Next

        If (count > 0 OrElse words.Length = 0) Then
            lines += 1
        End If

        Return lines
    End Function


    ' Iterate over a directory's contents and delete them
    Public Sub DeleteDirContents(ByVal dir As DirectoryInfo)
        ' Files are deleted first, then each subdirectory with everything under it; the directory
        ' itself stays.
        For Each fi As FileInfo In dir.EnumerateFiles()
            fi.Delete()
        Next

        For Each subdir As DirectoryInfo In dir.EnumerateDirectories()
            subdir.Delete(True)
        Next
    End Sub
    ''' <summary>
    ''' Fills one progress docket template. It sets the margins, replaces the header tokens
    ''' including case number and style, writes one table row per docket entry with date and text,
    ''' saves the file over itself and returns its page count. It also stores that count in
    ''' tempPageCount, which CreateRecord sums in merge mode.
    ''' </summary>
    Private Function FillProgressDocket(pDoc As Aspose.Words.Document, pde As ProgressDocketEntries, path As String) As Integer
        Dim sDateFormat As String = "MMMM dd, yyyy"

        ' The lookup's date format is kept only if formatting the appeal's create date with it
        ' does not throw; otherwise the default "MMMM dd, yyyy" stays.
        Dim sLook As cLookup = TheRecord.Lookups.GetByCode("ADF", "AppealDateFormat")
        If Not sLook Is Nothing Then
            Try
                _Appeal.CreateDate.ToString(sLook.Description)
                sDateFormat = sLook.Description

            Catch
            End Try
        End If


        'Fill in the data in the document here.
        Dim builder As Aspose.Words.DocumentBuilder = New Aspose.Words.DocumentBuilder(pDoc)

        ' Margins are stored in inches and converted to points for the page setup.
        With builder.PageSetup
            .LeftMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_leftMargin))
            .RightMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_rightMargin))
            .TopMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_topMargin))
            .BottomMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_bottomMargin))
        End With

        ' bTrim True trims replaced header runs, and passing pde enables the @CASENUMBER and
        ' @CASESTYLE tokens.
        SetHeaderText(builder, True, pde)


        ' Every table in the template gets the entries: row 0 stays as the header, and entry n
        ' goes in row n + 1.
        For Each obj As Aspose.Words.Tables.Table In pDoc.GetChildNodes(Aspose.Words.NodeType.Table, True)

            Dim table As Aspose.Words.Tables.Table = obj

            ' Rows are cloned from the last row until there is one per entry plus the header; 5
            ' entries in a 2-row table add 4 rows.
            Do While table.Rows.Count < pde.Count + 1
                AddRow(table)
            Loop
            For n As Integer = 0 To pde.Count - 1
                Dim row As Aspose.Words.Tables.Row = table.Rows(n + 1)
                row.RowFormat.HeightRule = Aspose.Words.HeightRule.AtLeast
                'Date cell
                row.Cells(0).CellFormat.WrapText = True
                row.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                row.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                row.Cells(0).RemoveAllChildren()
                row.Cells(0).EnsureMinimum()

                ' An unset docket date (Date.MinValue) leaves the date cell blank.
                If pde.Item(n).DocketDate > Date.MinValue Then
                    SetCellText(row.Cells(0), pde.Item(n).DocketDate.ToString(sDateFormat).Trim().Replace(ControlChars.Cr, ""), False)
                Else
                    SetCellText(row.Cells(0), "", False)
                End If
                'Text cell
                row.Cells(1).CellFormat.WrapText = True
                row.Cells(1).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                row.Cells(1).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                ' Carriage returns are stripped and the text trimmed before it is written.
                SetCellText(row.Cells(1), pde.Item(n).DocketText.Trim().Replace(ControlChars.Cr, "").Trim(), False)

                INC(1)
            Next
        Next

        ' A document that ended up all blank has its sections removed before the page count is
        ' taken.
        RemoveBlankPages(pDoc)

        pDoc.UpdatePageLayout()
        ' Layout is updated first so PageCount reflects the filled table.
        tempPageCount = pDoc.PageCount
        pDoc.Save(pDoc.OriginalFileName, GetSaveOptions(pDoc.OriginalLoadFormat))

        Return pDoc.PageCount

    End Function

    ''' <summary>
    ''' Fills a cover, first-page or index template in place. pVolNumber -1 means the whole record,
    ''' and a volume number limits index rows to that volume. Tables are recognised by the text of
    ''' their first cell: &lt;INDEX&gt; (rows marked &lt;R&gt;), &lt;FIRSTPAGE, &lt;VOLUME and
    ''' ATTORNEYS. The saved file and its page count go into ListDocsToMerge when this output needs
    ''' it, indexPages grows by the document's pages, and cover and index bookmarks are recorded. A
    ''' whole-record call that finds no index table builds a separate index from INDEXWITHHEADER.
    ''' </summary>
    Private Sub FillDoc(pDoc As Aspose.Words.Document, pVolNumber As Integer, ByRef ListDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer), ByRef indexPages As Integer)

        Dim sDateFormat As String = "MMMM dd, yyyy"

        ' Same date format check as FillProgressDocket: the lookup's format is kept only if it
        ' formats the create date without throwing.
        Dim sLook As cLookup = TheRecord.Lookups.GetByCode("ADF", "AppealDateFormat")
        If Not sLook Is Nothing Then
            Try
                _Appeal.CreateDate.ToString(sLook.Description)
                sDateFormat = sLook.Description

            Catch
            End Try
        End If


        'Fill in the data in the document here.
        Dim builder As Aspose.Words.DocumentBuilder = New Aspose.Words.DocumentBuilder(pDoc)
        With builder.PageSetup
            .LeftMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_leftMargin))
            .RightMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_rightMargin))
            .TopMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_topMargin))
            .BottomMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_bottomMargin))
        End With

        ' Form fields with a status text, except those whose status is "volume" in any letter
        ' case, get their value from the record property named by the field.
        For Each form As Aspose.Words.Fields.FormField In pDoc.Range.FormFields
            If form.StatusText.Length > 0 AndAlso String.Compare(form.StatusText, "volume", True) <> 0 Then
                Dim suffix As String = String.Empty
                ' Everything from the first underscore is dropped to find the property, so
                ' "HTCaseNum_2" reads HTCaseNum and several fields can show the same property.
                If form.Name.Contains("_"c) Then
                    suffix = form.Name.Substring(form.Name.IndexOf("_"c))
                End If
                form.Result = ""
                If suffix.Length > 0 Then
                    form.Result = FieldByName(TheRecord, form.Name.Replace(suffix, "")).ToString
                Else
                    form.Result = FieldByName(TheRecord, form.Name).ToString
                End If
            End If
        Next

        Dim startNewDoc As Boolean = True
        Dim entrycount As Integer = 0

        Dim volumeSeen As Boolean = False   'this is a kludge to get around the problem of no index table

        Dim cIndexBookmark As Bookmark = Nothing

        For Each obj As Aspose.Words.Tables.Table In pDoc.GetChildNodes(Aspose.Words.NodeType.Table, True)
            Dim table As Aspose.Words.Tables.Table = obj
            ' Each table is dispatched on its first cell's text, and header tokens are refreshed
            ' after every table; a template without tables keeps its header placeholders.
            table.TextWrapping = Aspose.Words.Tables.TextWrapping.None
            'Test to see if the table is correct before using it.  

            If table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("<INDEX>") Then
                ' volumeSeen records that an index table exists, which later decides whether a
                ' separate index document is built.
                volumeSeen = True           ' do this because not all records have an index
                firstPageIndex = 0

                ' The index bookmark starts after the pages the document has before filling; its
                ' end is set from ListDocsToMerge after saving.
                cIndexBookmark = New Bookmark With {.IndexPage = True, .StartPage = pDoc.PageCount + 1}

                If table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("<R>") Then
                    entrycount = 0

                    ' n runs from 2, so IndexEntries.Item(n - 2) walks the entries from the first.
                    For n As Integer = 2 To TheRecord.IndexEntries.Count + 1
                        startNewDoc = True
                        ' With a volume number, entries of other volumes are skipped. Hidden
                        ' entries are skipped in every case and do not advance entrycount.
                        If (pVolNumber >= 0) AndAlso (TheRecord.IndexEntries.Item(n - 2).VolNumber <> pVolNumber) Then
                            startNewDoc = False
                        End If
                        If startNewDoc Then
                            If Not TheRecord.IndexEntries.Item(n - 2).Hide Then
                                entrycount = entrycount + 1
                                If pVolNumber < 0 Then
                                    CHANGE(String.Format("Creating Starting Index (FULL) Entry {0}", entrycount))
                                Else
                                    If Not _mergeVolumes Then
                                        CHANGE(String.Format("Creating Volume {0} Index: Entry {1}", pVolNumber, entrycount))
                                    End If

                                End If

                                INC(1)
                                Dim entry As cIndexEntry = TheRecord.IndexEntries.Item(n - 2)
                                ' Entry k is written to row 2k - 1, so the first entry goes in row
                                ' 1, the second in row 3, and the even rows between stay empty.
                                ' Rows are cloned until row 2k - 1 exists, for example 6 rows for
                                ' the third entry.
                                Do While table.Rows.Count < 2 * entrycount
                                    ' This is what modifies the index
                                    AddRow(table)
                                Loop
                                Dim row As Aspose.Words.Tables.Row = table.Rows(2 * entrycount - 1)

                                ' entry.SetText runs before its Text, DateText or PageText are
                                ' read.
                                entry.SetText()

                                row.Cells(0).CellFormat.WrapText = True
                                row.RowFormat.HeightRule = Aspose.Words.HeightRule.AtLeast
                                ' The date column depends on the entry type. Plain index entries
                                ' leave the cell as it is, dated index entries show DateText,
                                ' docket entries and transcripts show the item date in the lookup
                                ' format uppercased, and every other type gets a blank cell.
                                Select Case entry.EntryType
                                    Case cIndexEntry.enumRecordEntryType.Index
                                    Case cIndexEntry.enumRecordEntryType.IndexWithDate
                                        SetCellText(row.Cells(0), entry.DateText, False)
                                    Case cIndexEntry.enumRecordEntryType.DocketEntry, cIndexEntry.enumRecordEntryType.HearingTranscript
                                        SetCellText(row.Cells(0), entry.ItemDate.ToString(sDateFormat).ToUpper, False)
                                    Case Else
                                        SetCellText(row.Cells(0), "", False)
                                End Select
                                row.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                                row.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                                row.Cells(1).CellFormat.WrapText = True
                                row.Cells(1).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                                row.Cells(1).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                                row.Cells(2).CellFormat.WrapText = True
                                row.Cells(2).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                                row.Cells(2).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White


                                ' The page column shows PageText as stored on the entry.
                                SetCellText(row.Cells(2), entry.PageText, False)

                                ' Entries with page text become links, except in merge mode, where
                                ' plain text is written. If building the link throws, plain text
                                ' is written instead.
                                If entry.PageText.Trim.Length > 0 Then
                                    Try
                                        If _mergeVolumes Then
                                            SetCellText(row.Cells(1), entry.Text, False)
                                        Else

                                            ' The target is the bookmark FillDoc2 places around
                                            ' each page document, built the same way: spaces and
                                            ' dashes become x. Volume 2 with PageText "012 - 015"
                                            ' links to Volume2Page012xxx015.
                                            Dim bookmark As String = String.Format("Volume{0}Page{1}", entry.VolNumber.ToString, entry.PageText.Replace(" ", "x").Replace("-", "x").Trim)
                                            Dim volumeDesc As String = entry.Text

                                            SetCellText(row.Cells(1), "", False)
                                            builder.MoveTo(row.Cells(1).FirstChild)
                                            builder.Font.Size = _AppealFontSize
                                            builder.Font.Color = Drawing.Color.Black
                                            builder.Font.Underline = Aspose.Words.Underline.Single
                                            builder.InsertHyperlink(volumeDesc, bookmark, True)
                                            builder.Font.ClearFormatting()

                                        End If
                                    Catch ex As Exception
                                        SetCellText(row.Cells(1), entry.Text, False)
                                    End Try

                                Else
                                    SetCellText(row.Cells(1), entry.Text, False)
                                End If
                                ' Transcript line entries are rewritten in bold. Without merged
                                ' volumes, the text is padded on the left to 50 characters; in
                                ' merge mode it is blanked.
                                If entry.EntryType = cIndexEntry.enumRecordEntryType.HearingTranscriptLine Then
                                    If _mergeVolumes Then
                                        SetCellText(row.Cells(1), "", True)
                                    Else
                                        SetCellText(row.Cells(1), entry.Text.PadLeft(50), True)
                                    End If
                                End If

                            End If
                        End If

                    Next n

                    ' Row 0 held the <INDEX> and <R> markers; it is cleared once all entries are
                    ' written.
                    SetRowText(table.Rows.Item(0), "")

                End If


                ' In merge mode the page column is renumbered after layout. indexPages becomes
                ' this document's page count, and unless index pages are skipped it is added to
                ' every number. Rows whose page text does not parse are left unchanged.
                If (_mergeVolumes) Then
                    'this is a merge of the documents and not the individual volumes 
                    pDoc.UpdatePageLayout()
                    indexPages = pDoc.PageCount 'The only way to get the table page count that I know of.
                    For Each e As Aspose.Words.Tables.Row In table.Rows
                        Try
                            If e.Cells.Item(2).Paragraphs(0).Count > 0 Then
                                Dim pages As String = e.Cells.Item(2).Paragraphs(0).Runs(0).Text
                                Dim numbers As New System.Collections.Generic.List(Of Integer)
                                ' Splitting on the characters of " - " breaks on every space and
                                ' dash, so "5 - 12" yields "5", "", "" and "12", and the blank
                                ' parts are skipped. With 4 index pages, the cell becomes "009 -
                                ' 016".
                                Dim ary As String() = pages.Split(" - ".ToCharArray)
                                Dim count As Integer = 0
                                For Each pg In ary
                                    Try
                                        If pg.Trim.Length > 0 Then
                                            Dim num As Integer = 0

                                            If count = ary.Count - 1 Then
                                                num = Integer.Parse(pg.Substring(0, pg.Length))
                                            Else
                                                num = Integer.Parse(pg.Trim)
                                            End If

                                            If Not _skipIndexPageCount Then
                                                num += indexPages
                                            End If

                                            numbers.Add(num)
                                        End If
                                    Catch ex As Exception
                                    Finally
                                        count += 1
                                    End Try
                                Next

                                ' One number prints as a single page and two print as a range.
                                ' Each is padded to three digits with zeros, so 9 becomes 009 and
                                ' 1234 stays 1234. A row with no parsed number throws on
                                ' numbers(0) and is left as it was by the empty Catch.
                                If (numbers.Count = 1) Then
                                    SetCellText(e.Cells.Item(2), CStr(numbers(0)).PadLeft(3).Replace(" ", "0").Replace(vbCr, ""), False)
                                    e.Cells.Item(2).Paragraphs(0).ParagraphFormat.Alignment = Aspose.Words.ParagraphAlignment.Right
                                Else
                                    SetCellText(e.Cells.Item(2), CStr(numbers(0)).PadLeft(3).Replace(" ", "0") & " - " & CStr(numbers(1)).PadLeft(3).Replace(" ", "0").Replace(vbCr, ""), False)
                                    e.Cells.Item(2).Paragraphs(0).ParagraphFormat.Alignment = Aspose.Words.ParagraphAlignment.Right
                                End If
                            End If

                        Catch

                        End Try
                    Next
                End If
            ElseIf (table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("<FIRSTPAGE")) Then
                ' Summary first page: the marker row is cleared, then one row is added per line,
                ' with party names on the left and tribunal and case numbers on the right.
                SetRowText(table.Rows.Item(0), "")
                'This is the summary style first page. Use the header and footer information to display information on the page.

                Dim fhlist As List(Of List(Of String)) = GetFirstPageHeaderEntries()

                ' Each line goes into a newly appended row; the inner loop adds rows only while
                ' the table is shorter than n + 2.
                For n As Integer = 0 To fhlist(0).Count - 1
                    AddRow(table)
                    Do While table.Rows.Count < n + 2
                        AddRow(table)
                    Loop
                    Dim r As Aspose.Words.Tables.Row = table.Rows(table.Rows.Count - 1)

                    r.Cells(0).CellFormat.WrapText = True
                    r.Cells(1).CellFormat.WrapText = True
                    r.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                    r.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                    SetCellText(r.Cells(0), fhlist(0)(n), False)
                    r.Cells(1).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                    r.Cells(1).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                    SetCellText(r.Cells(1), fhlist(1)(n), False)
                Next

                ' Seven more blank rows follow; the last of them holds the title.
                AddRow(table)
                AddRow(table)
                AddRow(table)
                AddRow(table)
                AddRow(table)
                AddRow(table)
                AddRow(table)
                Dim row2 As Aspose.Words.Tables.Row = table.Rows(table.Rows.Count - 1)
                ' The two cells are merged horizontally and given the table's preferred width, so
                ' the 48-point bold title spans the row.
                row2.Cells(0).CellFormat.HorizontalMerge = Aspose.Words.Tables.CellMerge.First
                row2.Cells(1).CellFormat.HorizontalMerge = Aspose.Words.Tables.CellMerge.Previous
                row2.Cells(0).CellFormat.Width = table.PreferredWidth.Value
                row2.Cells(0).CellFormat.WrapText = True
                row2.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                row2.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                SetCellText(row2.Cells(0), "RECORD ON APPEAL", True, 48)
                AddRow(table)
                ' Three rows with a height of 54 points each add space below the title.
                table.Rows.Item(table.Rows.Count - 1).RowFormat.Height = 54
                AddRow(table)
                table.Rows.Item(table.Rows.Count - 1).RowFormat.Height = 54
                AddRow(table)
                table.Rows.Item(table.Rows.Count - 1).RowFormat.Height = 54
            ElseIf (table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("<VOLUME")) Then
                'This should be the first page of each volume.
                Dim row2 As Aspose.Words.Tables.Row = table.Rows(table.Rows.Count - 1)

                ' Volume title page: the last row's left cell is cleared. The right cell shows
                ' "VOLUME n" for volume numbers of 1 or more when volumes are not merged, and is
                ' blank otherwise.
                row2.Cells(0).CellFormat.WrapText = True
                row2.Cells(1).CellFormat.WrapText = True
                row2.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                row2.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                SetCellText(row2.Cells(0), "", False)

                row2.Cells(1).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                row2.Cells(1).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                If pVolNumber >= 1 AndAlso Not _mergeVolumes Then
                    SetCellText(row2.Cells(1), String.Format("VOLUME {0}", pVolNumber.ToString), False)
                Else
                    SetCellText(row2.Cells(1), "", False)
                End If
            ElseIf (table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("ATTORNEYS")) Then

                ' One extra row follows the appellant/appellee heading, then RowsToAdd rows are
                ' added per attorney pair.
                AddRow(table)       'add the first row after the appellant/appellee row.
                Dim startEntryCount = table.Rows.Count

                Dim a As AttorneyGridLines = Nothing

                ' Rows for all pairs are appended first, so the filling loop below can index them
                ' directly.
                For n As Integer = 0 To TheRecord.AttorneyInfo.Count - 1
                    a = TheRecord.AttorneyInfo.ElementAt(n)
                    For nn As Integer = 1 To a.RowsToAdd()
                        AddRow(table)
                        startEntryCount += 1
                    Next
                Next

                ' Only the first row's left cell is cleared; both of the first two rows get white
                ' shading.
                For nn As Integer = 1 To 2                          'the first two rows are the blank header of appellant appellee
                    Dim row As Aspose.Words.Tables.Row = table.Rows(nn - 1)
                    row.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                    row.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                    If nn = 1 Then
                        SetCellText(row.Cells(0), "", False)
                    End If
                Next
                ' start with the first attorney as in a counter claim we can have more than one attorney on the side.
                Dim nIndex As Integer = 3       'index after the appellant/appellee line.
                For n As Integer = 0 To TheRecord.AttorneyInfo.Count - 1
                    a = TheRecord.AttorneyInfo.ElementAt(n)
                    For n2 As Integer = 1 To a.RowsToAdd()

                        ' nIndex starts at 3 and is incremented before use, so the first attorney
                        ' line lands in row 3 and each pair continues where the previous one
                        ' ended.
                        nIndex += 1
                        Dim row As Aspose.Words.Tables.Row = table.Rows(nIndex - 1)
                        row.RowFormat.HeightRule = Aspose.Words.HeightRule.AtLeast
                        row.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                        row.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                        row.Cells(0).CellFormat.WrapText = True
                        row.Cells(1).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                        row.Cells(1).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                        row.Cells(1).CellFormat.WrapText = True

                        Select Case n2
                            Case 1
                                SetCellText(row.Cells(0), a.AppellantSide1, False)
                                SetCellText(row.Cells(1), a.AppelleeSide1, False)
                            Case 2
                                SetCellText(row.Cells(0), a.AppellantSide2, False)
                                SetCellText(row.Cells(1), a.AppelleeSide2, False)
                            Case 3
                                SetCellText(row.Cells(0), a.AppellantSide3, False)
                                SetCellText(row.Cells(1), a.AppelleeSide3, False)
                            Case 4
                                SetCellText(row.Cells(0), a.AppellantSide4, False)
                                SetCellText(row.Cells(1), a.AppelleeSide4, False)
                            Case 5
                            Case 6

                            Case Else
                        End Select
                    Next

                Next

            End If
            'Do table updates here.
            SetHeaderText(builder)
        Next

        'Do Not fill the line numbers 
        If Not _mergeVolumes OrElse TheRecord.FinalizeAllVolumes OrElse TheRecord.DocumentsToFinalize.Contains(TheRecord.Documents()(0)) Then
            ' The cover and index are saved and added to the merge only when volumes are not
            ' merged, when all are being finalized, or when the selection includes the record's
            ' first document; other merge batches omit them.
            RemoveBlankPages(pDoc)

            pDoc.Save(pDoc.OriginalFileName, GetSaveOptions(pDoc.OriginalLoadFormat))
            ' The document is saved to the path it was loaded from, so that path becomes its key
            ' in ListDocsToMerge.
            ListDocsToMerge.Add(pDoc.OriginalFileName, pDoc.PageCount)

            SyncLock _bookmarks
                ' Recorded as a cover bookmark from page 1 through this document's page count;
                ' this happens on every FillDoc call that saves, including volume indexes.
                _bookmarks.Add(New Bookmark With {.CoverPage = True, .StartPage = 1, .EndPage = pDoc.PageCount})
            End SyncLock
        End If

        pDoc.UpdatePageLayout()
        ' indexPages grows by the document's page count after layout, whether or not the document
        ' was saved for merging.
        indexPages += pDoc.PageCount

        If (cIndexBookmark IsNot Nothing) Then
            ' The index bookmark ends at the total of all pages listed for merging so far.
            cIndexBookmark.EndPage = ListDocsToMerge.Values.Sum()
            SyncLock _bookmarks
                _bookmarks.Add(cIndexBookmark)
            End SyncLock


        End If

        ' A whole-record call whose template had no <INDEX> table builds the index separately from
        ' INDEXWITHHEADER as MasterIndex_Next.wd. Its bookmark starts after the cover's pages.
        If volumeSeen = False AndAlso pVolNumber = -1 Then 'no index table was found and the cover page was saved with the wrong name.
            'create a new record for the no index found case if this is the mainline record
            Dim cNoIndexBookmark As New Bookmark With {.IndexPage = True, .StartPage = pDoc.PageCount + 1}
            Dim sfilename As String = GetTemplatePath("INDEXWITHHEADER")

            If Not System.IO.File.Exists(sfilename) Then
                MessageBox.Show("The appeal template 'INDEXWITHHEADER' is missing.", "Cannot Continue", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim tempDocumentforMerger As String = String.Empty
            tempDocumentforMerger = String.Format("{0}AppealTempFiles\MasterIndex_Next.wd", System.AppDomain.CurrentDomain.BaseDirectory)

            ' An earlier copy is removed because File.Copy does not overwrite.
            DeleteFile(tempDocumentforMerger)

            System.IO.File.Copy(sfilename, tempDocumentforMerger)
            Try
                Dim tdoc As Aspose.Words.Document = New Aspose.Words.Document(tempDocumentforMerger)

                ' The builder now targets the new index document; header text, margins and
                ' hyperlinks below go there.
                builder = New Aspose.Words.DocumentBuilder(tdoc)

                With builder.PageSetup
                    .LeftMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_leftMargin))
                    .RightMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_rightMargin))
                    .TopMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_topMargin))
                    .BottomMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_bottomMargin))
                End With

                SetHeaderText(builder)

                'fill the form fields on the document
                For Each form As Aspose.Words.Fields.FormField In tdoc.Range.FormFields
                    ' Unlike in the cover, every field with a status text is filled here,
                    ' including one whose status is "volume".
                    If form.StatusText.Length > 0 Then
                        Dim suffix As String = String.Empty
                        If form.Name.Contains("_"c) Then
                            suffix = form.Name.Substring(form.Name.IndexOf("_"c))
                        End If
                        form.Result = ""
                        If suffix.Length > 0 Then
                            form.Result = FieldByName(TheRecord, form.Name.Replace(suffix, "")).ToString
                        Else
                            form.Result = FieldByName(TheRecord, form.Name).ToString
                        End If
                    End If
                Next

                ' Only tables marked <INDEX> are filled; other tables are left alone.
                For Each obj As Aspose.Words.Tables.Table In tdoc.GetChildNodes(Aspose.Words.NodeType.Table, True)
                    Dim table As Aspose.Words.Tables.Table = obj

                    If table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("<INDEX>") Then
                        volumeSeen = True           ' do this because not all records have an index

                        If table.Rows.Item(0).Cells.Item(0).Range.Text.Contains("<R>") Then
                            entrycount = 0

                            For n As Integer = 2 To TheRecord.IndexEntries.Count + 1
                                startNewDoc = True
                                If (pVolNumber >= 0) AndAlso (TheRecord.IndexEntries.Item(n - 2).VolNumber <> pVolNumber) Then
                                    startNewDoc = False
                                End If
                                If startNewDoc Then
                                    If Not TheRecord.IndexEntries.Item(n - 2).Hide Then
                                        entrycount = entrycount + 1
                                        If pVolNumber < 0 Then
                                            CHANGE(String.Format("Creating Starting Index (FULL) Entry {0}", entrycount))
                                        ElseIf pVolNumber >= 0 AndAlso Not _mergeVolumes Then
                                            CHANGE(String.Format("Creating Volume {0} Index: Entry {1}", pVolNumber, entrycount))
                                        End If

                                        INC(1)
                                        Dim entry As cIndexEntry = TheRecord.IndexEntries.Item(n - 2)
                                        Do While table.Rows.Count < 2 * entrycount
                                            ' This is what modifies the index
                                            AddRow(table)
                                        Loop
                                        ' Same row layout as the cover's index: entry k goes in
                                        ' row 2k - 1.
                                        Dim row As Aspose.Words.Tables.Row = table.Rows(2 * entrycount - 1)
                                        If entry.EntryType = cIndexEntry.enumRecordEntryType.HearingTranscriptLine AndAlso _mergeVolumes Then
                                            entry.Text = String.Empty       ' If we only print line 1 then set the 2 to 9 to empty so we have an entry in the locate list.
                                        Else
                                            entry.SetText()
                                        End If

                                        row.Cells(0).CellFormat.WrapText = True


                                        Select Case entry.EntryType
                                            Case cIndexEntry.enumRecordEntryType.Index
                                            Case cIndexEntry.enumRecordEntryType.IndexWithDate
                                                SetCellText(row.Cells(0), entry.DateText, True)
                                            Case cIndexEntry.enumRecordEntryType.DocketEntry, cIndexEntry.enumRecordEntryType.HearingTranscript
                                                SetCellText(row.Cells(0), entry.ItemDate.ToString(sDateFormat).ToUpper, False)
                                            Case Else
                                                SetCellText(row.Cells(0), "", False)
                                        End Select

                                        row.Cells(0).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                                        row.Cells(0).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White
                                        row.Cells(1).CellFormat.WrapText = True
                                        SetCellText(row.Cells(1), entry.Text, False)
                                        row.Cells(1).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                                        row.Cells(1).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White

                                        ' Hearing transcript pages are shown only when
                                        ' IndexTranscriptPages is on.
                                        If (entry.EntryType = cIndexEntry.enumRecordEntryType.HearingTranscript) AndAlso (Not _indexTranscriptPages) Then
                                            SetCellText(row.Cells(2), "", False)
                                        Else
                                            SetCellText(row.Cells(2), entry.PageText, False)
                                        End If

                                        row.Cells(2).Paragraphs(0).ParagraphFormat.Alignment = Aspose.Words.ParagraphAlignment.Right
                                        row.Cells(2).CellFormat.Shading.BackgroundPatternColor = Drawing.Color.White
                                        row.Cells(2).CellFormat.Shading.ForegroundPatternColor = Drawing.Color.White

                                        If entry.EntryType = cIndexEntry.enumRecordEntryType.HearingTranscriptLine Then
                                            SetCellText(row.Cells(1), entry.Text.PadLeft(50), True)

                                        End If


                                        Try
                                            ' A link is built only when the description's first
                                            ' run has text and does not start with a carriage
                                            ' return (code 13). Rows missing those cells or runs
                                            ' throw and fall back to plain text.
                                            If row.Cells.Count > 1 AndAlso row.Cells.Item(1).Paragraphs(0).Runs(0).Text.Trim.Length > 0 AndAlso Asc(row.Cells.Item(1).Paragraphs(0).Runs(0).Text) <> 13 Then
                                                'inserting CR into a row for toc purposes leaves an inaccessible url.
                                                Dim bookmark As String = String.Format("Volume{0}Page{1}", entry.VolNumber.ToString, entry.PageText.Replace(" ", "x").Replace("-", "x").Trim)
                                                ' Transcript line links keep the 50-character left
                                                ' padding and are bold.
                                                Dim hyperlinktext As String = entry.Text
                                                SetCellText(row.Cells(1), "", False)
                                                builder.MoveTo(row.Cells(1).FirstChild)
                                                If entry.EntryType = cIndexEntry.enumRecordEntryType.HearingTranscriptLine Then
                                                    hyperlinktext = hyperlinktext.PadLeft(50)
                                                    builder.Font.Bold = True
                                                End If
                                                builder.Font.Size = _AppealFontSize
                                                builder.Font.Color = Drawing.Color.Black
                                                builder.Font.Underline = Aspose.Words.Underline.Single
                                                builder.InsertHyperlink(hyperlinktext, bookmark, True)
                                                builder.Font.ClearFormatting()
                                            End If
                                        Catch ex As Exception       'expected Cells missing because it is not a two or 3 column table.
                                            SetCellText(row.Cells(1), entry.Text, False)
                                        End Try

                                    End If
                                End If

                            Next n


                        End If   '  End do indexs with <R> in them

                        SetRowText(table.Rows.Item(0), "")
                        RemoveBlankPages(tdoc)

                        ' Merge mode: the index's pages are added to indexPages and the file is
                        ' saved. Then page numbers are shifted and links are re-pointed at
                        ' FillDoc3's page bookmarks.
                        If _mergeVolumes Then
                            tdoc.UpdatePageLayout()
                            indexPages += tdoc.PageCount
                            ' Saved before renumbering; the edits below reach the file only
                            ' through the final save further down.
                            tdoc.Save(tdoc.OriginalFileName, GetSaveOptions(tdoc.OriginalLoadFormat))

                            Try
                                For Each e As Aspose.Words.Tables.Row In table.Rows
                                    Try
                                        If e.Cells.Count > 1 AndAlso e.Cells.Item(2).Paragraphs(0).Count > 0 Then
                                            Dim pages As String = e.Cells.Item(2).Paragraphs(0).Runs(0).Text
                                            Dim numbers As New System.Collections.Generic.List(Of Integer)
                                            ' Same renumbering as the cover's index; rows with
                                            ' fewer than two cells are skipped.
                                            Dim ary As String() = pages.Split(" - ".ToCharArray)
                                            Dim count As Integer = 0
                                            For Each pg In ary
                                                Try
                                                    If pg.Trim.Length > 0 Then
                                                        Dim num As Integer = 0
                                                        If count = ary.Count - 1 Then
                                                            num = Integer.Parse(pg.Substring(0, pg.Length))
                                                        Else
                                                            num = Integer.Parse(pg.Trim)
                                                        End If
                                                        If Not _skipIndexPageCount Then
                                                            num += indexPages
                                                        End If
                                                        numbers.Add(num)
                                                    End If
                                                Catch ex As Exception
                                                Finally
                                                    count += 1
                                                End Try
                                            Next

                                            If (numbers.Count = 1) Then
                                                SetCellText(e.Cells.Item(2), CStr(numbers(0)).PadLeft(3).Replace(" ", "0").Replace(vbCr, ""), False)
                                                e.Cells.Item(2).Paragraphs(0).ParagraphFormat.Alignment = Aspose.Words.ParagraphAlignment.Right
                                            Else
                                                SetCellText(e.Cells.Item(2), CStr(numbers(0)).PadLeft(3).Replace(" ", "0") & " - " & CStr(numbers(1)).PadLeft(3).Replace(" ", "0").Replace(vbCr, ""), False)
                                                e.Cells.Item(2).Paragraphs(0).ParagraphFormat.Alignment = Aspose.Words.ParagraphAlignment.Right
                                            End If
                                        End If
                                    Catch
                                    End Try
                                    Try
                                        ' Each hyperlink field in the row is removed and its shown
                                        ' text kept. The description is then re-linked to a name
                                        ' built like FillDoc3's page bookmark.
                                        Dim HasField As Boolean = False
                                        Dim FieldText As String = ""
                                        For Each Item In e.Range.Fields
                                            If Item.Type = Aspose.Words.Fields.FieldType.FieldHyperlink Then
                                                FieldText = Item.Result
                                                Item.Remove()
                                                HasField = True
                                            End If
                                        Next
                                        If HasField Then
                                            Dim volPage As String = ""
                                            If Not e.Cells.Item(2).Paragraphs(0).Runs(0) Is Nothing Then
                                                ' volPage comes from the renumbered page cell, with
                                                ' spaces removed, the dash turned into an
                                                ' underscore, and carriage returns and character
                                                ' code 7 stripped, so "014 - 016" gives pg014_016.
                                                volPage = String.Format("pg{0}", e.Cells.Item(2).Paragraphs(0).Runs(0).Text.Replace(" ", "").Replace("-", "_").Replace(vbCr, "").Replace(Chr(7), "").Trim)
                                            End If
                                            ' The date cell must read like "MARCH 05, 2020" for
                                            ' ConvertLongtoShortDate, which yields Date03052020.
                                            ' FillDoc3 formats ItemDate as MMddyyyy, so the two
                                            ' names agree only for dates written in that long
                                            ' form.
                                            Dim strDBDate As String = String.Format("Date{0}", ConvertLongtoShortDate(e.Cells.Item(0).Paragraphs(0).Runs(0).Text))
                                            Dim strDescription As String = ValidateCharacters(FieldText)
                                            ' The combined name is held to 40 characters by
                                            ' cutting the description from its end. pg014_016 (9),
                                            ' Date03052020 (12) and MOTION_TO_DISMISS_COMPLAINT
                                            ' (27) plus two underscores make 50, so 10 characters
                                            ' go and MOTION_TO_DISMISS remains. If the cut would
                                            ' remove the whole description, nothing is cut.
                                            Const FilepathLength As Integer = 40
                                            Dim iTotalLength As Integer = volPage.Length + strDBDate.Length + strDescription.Length + 2        '2 is for the number of underscores we will add
                                            If iTotalLength > FilepathLength Then
                                                Dim iRemove As Integer = iTotalLength - FilepathLength
                                                If iRemove < strDescription.Length Then
                                                    strDescription = strDescription.Substring(0, strDescription.Length - iRemove)
                                                End If
                                            End If

                                            ' Uses the same Date_Description_Page layout as
                                            ' FillDoc3, which is also what the _pg pattern in
                                            ' HandlePdfBookmarks reads back.
                                            Dim hyperlink1 As String = String.Format("{0}_{1}_{2}", strDBDate, strDescription, volPage).Replace(Chr(7), "").Replace(vbCr, "")
                                            SetCellText(e.Cells.Item(1), "", False)
                                            builder.MoveTo(e.Cells.Item(1).FirstChild)
                                            builder.Font.Size = _AppealFontSize
                                            builder.Font.Color = Drawing.Color.Black
                                            builder.Font.Underline = Aspose.Words.Underline.Single
                                            builder.InsertHyperlink(FieldText, hyperlink1, True)
                                            builder.Font.ClearFormatting()
                                        End If
                                    Catch ex As Exception
                                        LogMessage(String.Format("Failed to add hyperlink to index entry: {0}", e.Cells.Item(1).Paragraphs(0).Runs(0).Text), ex, TraceEventType.Error)
                                    End Try
                                Next

                            Catch

                            End Try
                        End If
                    End If  '  End index with Type = INDEX
                Next  '  End of for each table

                'Do Not fill the line numbers 
                If Not _mergeVolumes OrElse TheRecord.FinalizeAllVolumes OrElse TheRecord.DocumentsToFinalize.Contains(TheRecord.Documents()(0)) Then
                    ' Saved without memory optimization. The file, its page count and a bookmark
                    ' ending at the running total are added only under the same condition as the
                    ' cover.
                    tdoc.Save(tdoc.OriginalFileName, GetSaveOptions(pDoc.OriginalLoadFormat, False))
                    ListDocsToMerge.Add(tempDocumentforMerger, tdoc.PageCount)
                    cNoIndexBookmark.EndPage = ListDocsToMerge.Values.Sum()
                    SyncLock _bookmarks
                        _bookmarks.Add(cNoIndexBookmark)
                    End SyncLock
                End If


            Catch ex As Exception
                LogMessage(ex.Message, ex, TraceEventType.Error)
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Appends a deep clone of the last row so its formatting carries over, then empties each cell
    ''' to a single blank paragraph, which SetCellText and Paragraphs(0) rely on.
    ''' </summary>
    Private Shared Sub AddRow(table As Aspose.Words.Tables.Table)
        Dim clonedTableRow = CType(table.AppendChild(table.LastRow.Clone(True)), Aspose.Words.Tables.Row)

        For Each aNode As Aspose.Words.Tables.Cell In clonedTableRow.Cells
            aNode.RemoveAllChildren()
            aNode.EnsureMinimum()
        Next

    End Sub

    ''' <summary>
    ''' Clears the whole row and rebuilds its minimum content, then writes the text as one run in
    ''' the first cell at the appeal font size.
    ''' </summary>
    Private Sub SetRowText(row As Aspose.Words.Tables.Row, text As String)
        row.RemoveAllChildren()
        row.EnsureMinimum()
        Dim run As Aspose.Words.Run = New Aspose.Words.Run(row.Document, text)
        run.Font.Size = _AppealFontSize
        row.Cells(0).Paragraphs(0).AppendChild(run)
    End Sub
    ''' <summary>
    ''' Replaces a cell's content with one run. A font size above 0 overrides the appeal font size,
    ''' as for the 48-point title.
    ''' </summary>
    Private Sub SetCellText(cell As Aspose.Words.Tables.Cell, text As String, bold As Boolean, Optional ByVal font As Integer = 0)
        cell.RemoveAllChildren()
        cell.EnsureMinimum()
        Dim run As Aspose.Words.Run = New Aspose.Words.Run(cell.Document, text)
        If (font > 0) Then
            run.Font.Size = font
        Else
            run.Font.Size = _AppealFontSize
        End If
        run.Font.Bold = bold
        cell.Paragraphs(0).AppendChild(run)
    End Sub

    ''' <summary>
    ''' Only called in the Threaded code block
    ''' </summary>
    ''' <param name="pVolNumber"></param>
    ''' <param name="ListDocsToMerge"></param>
    ''' <param name="savefilename"></param>
    ''' <param name="indexPages"></param>
    ''' <param name="i">position of the volume in the list, used to order the merged documents</param>
    Private Sub FillDoc2(pVolNumber As Integer, ByVal ListDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer), ByVal savefilename As String, ByVal indexPages As Integer, ByVal i As Integer)

        ' Builds one Word file per visible record page of volume pVolNumber. Each page image is
        ' fetched and placed in a copy of BLANKTEMPLATEWITHHEADER with the header and page number,
        ' inside the Volume<v>Page<pages> bookmark the index links to. Keys are added with the
        ' five-digit position i as a prefix, which FillVolumes sorts by and strips. Pages in
        ' unsupported formats are copied into an Evidence folder beside the output file.
        Dim evidencePath As String = String.Format("{0}\Evidence\", System.IO.Path.GetDirectoryName(savefilename))
        ' Shown in place of a page whose image could not be fetched.
        Dim blankPath As String = String.Format("{0}AppealTemplates\blank.tif", System.AppDomain.CurrentDomain.BaseDirectory)
        ' Placeholder shown for a page whose file was copied to the Evidence folder.
        Dim evidencePagePath As String = String.Format("{0}AppealTemplates\Evidence.tif", System.AppDomain.CurrentDomain.BaseDirectory)

        ' A negative volume number produces nothing.
        If (pVolNumber >= 0) Then
            'Loop thru the index entries and print each item
            For j As Integer = 0 To TheRecord.IndexEntries.Count - 1
                ' Entries must be in ascending volume order, since the loop exits at the first
                ' entry of a higher volume.
                If (TheRecord.IndexEntries.Item(j).VolNumber = pVolNumber) Then

                    If Not TheRecord.IndexEntries.Item(j).Hide Then

                        Dim entry As cIndexEntry = TheRecord.IndexEntries.Item(j)
                        Interlocked.Increment(EntryCountVol)

                        Dim iPage As Integer = 0

                        Dim startPage As String = String.Empty
                        Dim endPage As String = String.Empty

                        ' PageText "10 - 12" splits into "10 " and " 12", which are trimmed into
                        ' start and end; a single page leaves endPage empty.
                        Dim somePages As String() = Split(entry.PageText, "-")
                        startPage = somePages(0).Trim
                        If somePages.Count > 1 Then
                            endPage = somePages(1).Trim
                        End If

                        ' Unless index pages are skipped, indexPages is added, and the result is
                        ' padded to three digits: 10 with 4 index pages gives "014".
                        Dim skipCount As Integer = If(_skipIndexPageCount, 0, indexPages)
                        startPage = CStrFromObj(CIntFromObj(startPage) + skipCount).PadLeft(3, "0"c)
                        If endPage.Trim.Length > 0 Then
                            endPage = CStrFromObj(CIntFromObj(endPage) + skipCount).PadLeft(3, "0"c)
                        End If


                        SyncLock _bookmarks
                            ' StartPage always includes indexPages. It is added here only when
                            ' skipping, since otherwise startPage already contains it, and a
                            ' missing end page makes the range a single page.
                            _bookmarks.Add(New Bookmark With {.DocketText = entry.CaseDocketText, .DocketDate = entry.CaseDocketDate, .Confidential = entry.Confidential, .StartPage = Convert.ToInt32(startPage) + If(_skipIndexPageCount, indexPages, 0), .StartPageNoIndex = Convert.ToInt32(startPage), .EndPage = If(String.IsNullOrWhiteSpace(endPage), Convert.ToInt32(startPage), Convert.ToInt32(endPage)) + If(_skipIndexPageCount, indexPages, 0), .EndPageNoIndex = If(String.IsNullOrWhiteSpace(endPage), Convert.ToInt32(startPage), Convert.ToInt32(endPage))})
                        End SyncLock

                        ' One iteration per page number from 1 to Documents.Count. Iterations run
                        ' in parallel, but their main body is serialized by the SyncLock below.
                        Parallel.For(1, entry.Documents.Count + 1, Sub(k As Integer)

                                                                       Dim imageDocument As cDocument = Nothing
                                                                       Dim filepath As String = String.Empty
                                                                       Dim hasFileError As Boolean = False

                                                                       Dim pdfimageByteArray As Byte() = Nothing
                                                                       Dim localList As New System.Collections.Generic.Dictionary(Of String, Integer)

                                                                       ' When every document of the entry carries a PDF
                                                                       ' page number, each page is fetched as that single
                                                                       ' PDF page and converted to an image.
                                                                       Dim allPdfs As Boolean = entry.Documents.All(Function(x) x.PDFPage > 0)
                                                                       Dim lockconstant As New Object()

                                                                       ' Locking on a string literal serializes this body
                                                                       ' across all threads of FillDoc2 and FillDoc3,
                                                                       ' because identical literals are interned to one
                                                                       ' object in .NET. Missing or hidden pages are
                                                                       ' skipped.
                                                                       SyncLock "SyncLock_PageSetup"
                                                                           If entry.Documents.GetByPageNumber(k) IsNot Nothing AndAlso Not entry.Documents.GetByPageNumber(k).Hide Then

                                                                               'Update the image count of the entry
                                                                               Interlocked.Increment(iPage)
                                                                               CHANGE(String.Format("Creating Volume {0} Index: Entry {1}: Adding Image {2}", pVolNumber, EntryCountVol, iPage))

                                                                               'Use the document ID in the record here.
                                                                               Dim doc As cDocument = Nothing

                                                                               ' Pages of an appeal record entry come from that
                                                                               ' entry's documents, falling back to the same
                                                                               ' document ID in the case docket. Other pages come
                                                                               ' from case evidence or the case docket. A document
                                                                               ' that cannot be found is logged, and its page
                                                                               ' produces no file.
                                                                               If entry.AppealRecordEntryID > 0 Then
                                                                                   'Get the document from the original Appeal record entry
                                                                                   doc = Appeal.AppealRecordEntries(entry.AppealRecordEntryID).Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)
                                                                                   If doc Is Nothing Then
                                                                                       'look for same image as a docket image
                                                                                       doc = GetColCase(entry.CaseNumber).CaseDockets.GetByCaseDocketID(entry.Documents.GetByPageNumber(k).CaseDocketID).Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)
                                                                                   End If
                                                                                   If doc Is Nothing Then
                                                                                       LogMessage(String.Format("APPEALRECORDENTRYID: Could not find Image for CaseNumber {0} and AppealRecordEntryID {1} and PageNumber {2}.{3} ALSO could not find same image as CaseNumber {4} and CaseDocketID {5} and PageNumber {6}.", entry.CaseNumber, entry.AppealRecordEntryID, k, Environment.NewLine, entry.CaseNumber, entry.Documents.GetByPageNumber(k).CaseDocketID, k), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                   End If
                                                                               Else
                                                                                   'Get the document from the case docket or evidence
                                                                                   If entry.Documents.GetByPageNumber(k).IsEvidence Then
                                                                                       doc = GetColCase(entry.CaseNumber).CaseEvidences.GetByEvidenceID(entry.Documents.GetByPageNumber(k).CaseDocketID).Evidence.Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)
                                                                                       If doc Is Nothing Then
                                                                                           LogMessage(String.Format("EVIDENCE: Could not find Evidence Image for CaseNumber {0} and EvidenceID {1} and PageNumber {2}.", entry.CaseNumber, entry.Documents.GetByPageNumber(k).CaseDocketID, k), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                       End If
                                                                                   Else
                                                                                       doc = GetColCase(entry.CaseNumber).CaseDockets.GetByCaseDocketID(entry.Documents.GetByPageNumber(k).CaseDocketID).Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)
                                                                                       If doc Is Nothing Then
                                                                                           LogMessage(String.Format("NOT APPEALRECORDENTRYID: Could not find same image as CaseNumber {0} and CaseDocketID {1} and PageNumber {2}.", entry.CaseNumber, entry.Documents.GetByPageNumber(k).CaseDocketID, k), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                       End If
                                                                                   End If
                                                                               End If


                                                                               If doc IsNot Nothing Then

                                                                                   imageDocument = doc

                                                                                   ' Temporary image path: Volume<v>Images\img_<entry
                                                                                   ' index, 5 digits><page, 5
                                                                                   ' digits>_<guid>.<extension>, with any * removed
                                                                                   ' from the extension. The GUID keeps names unique
                                                                                   ' across threads.
                                                                                   filepath = String.Format("{0}AppealTempFiles\Volume{1}Images\img_{2}{3}_{4}.{5}", AppDomain.CurrentDomain.BaseDirectory, pVolNumber, j.ToString().PadLeft(5, "0"c), k.ToString.PadLeft(5, "0"c), Guid.NewGuid.ToString, doc.DocumentExtension.Replace("*", ""))

                                                                                   ' A page converted from PDF is stored under a .png
                                                                                   ' name.
                                                                                   If allPdfs Then filepath = Regex.Replace(filepath, "\.pdf", ".png", RegexOptions.IgnoreCase)

                                                                                   FENRIZA.Court.Business.cGlobal.MakeDirectories(filepath)

                                                                                   If File.Exists(filepath) Then
                                                                                       File.Delete(filepath)
                                                                                   Else
                                                                                       FENRIZA.Court.Business.cGlobal.MakeDirectories(filepath)
                                                                                   End If

                                                                                   'Use the current setting on the record.
                                                                                   If (doc.OriginalDocumentPath.Trim.Length > 0) AndAlso Not TheRecord.UseRedactedImages Then
                                                                                       ' Unless the record asks for redacted images, a
                                                                                       ' document with an original path is read from its
                                                                                       ' original image.
                                                                                       doc.ImageAccessType = eImageAccessType.OriginalImage
                                                                                   End If

                                                                                   Try

                                                                                       If allPdfs Then
                                                                                           'Get the pdfpage       

                                                                                           If pdfimageByteArray Is Nothing AndAlso lockconstant IsNot Nothing Then
                                                                                               ' pdfimageByteArray and lockconstant are created
                                                                                               ' inside this iteration, so the check and the lock
                                                                                               ' only cover this page's own fetch.
                                                                                               SyncLock lockconstant
                                                                                                   If (pdfimageByteArray Is Nothing) Then
                                                                                                       pdfimageByteArray = doc.GetDocumentBytesByPdfPageNumberWhileAsync_ClientOnly(TheRecord.UseWebService, TheRecord.ConnectionString, TheRecord.ImageServiceEndpoint, TheRecord.SaveStorageType, entry.Documents.GetByPageNumber(k).PDFPage)
                                                                                                   End If
                                                                                               End SyncLock
                                                                                           End If

                                                                                           If pdfimageByteArray Is Nothing Then
                                                                                               LogMessage(String.Format("Failed to get pdf page {0} from cDocument {1}", k, doc.DocumentID), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                           End If

                                                                                           'Convert the bytes to a bitmap
                                                                                           Dim inputFile As String = ""
                                                                                           ' Only the first TIFF produced is copied to the
                                                                                           ' page's file. If none is produced, the failure is
                                                                                           ' logged and no file is written, so
                                                                                           ' InsertBackgroundImage later logs it as missing.
                                                                                           Dim listTiffs As List(Of String) = FENRIZA.Shared.ImageManipulation.PDFHelper.ConvertPdfToTiff(pdfimageByteArray, inputFile)
                                                                                           Array.Resize(pdfimageByteArray, 0)
                                                                                           pdfimageByteArray = Nothing

                                                                                           If listTiffs.Count > 0 Then
                                                                                               File.Copy(listTiffs.Item(0), filepath)
                                                                                           Else
                                                                                               LogMessage(String.Format("Failed to convert pdf page {0} to tif from cDocument {1}", k, doc.DocumentID), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                           End If
                                                                                       Else

                                                                                           ' Other documents are written out as their stored
                                                                                           ' bytes. Getting no bytes sets hasFileError, which
                                                                                           ' later puts the blank image on the page.
                                                                                           Dim imageByteArray As Byte() = doc.GetDocumentBytesWhileAsync_ClientOnly(TheRecord.UseWebService, TheRecord.ConnectionString, TheRecord.ImageServiceEndpoint, TheRecord.SaveStorageType)

                                                                                           If (imageByteArray IsNot Nothing) Then
                                                                                               'If the data bytes were obtained, write the bytes to the file.
                                                                                               File.WriteAllBytes(filepath, imageByteArray)
                                                                                           Else
                                                                                               hasFileError = True
                                                                                               LogMessage(String.Format("Failed to convert pdf page {0} to tif from cDocument {1}", k, doc.DocumentID), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                           End If

                                                                                       End If

                                                                                   Catch ex As Exception
                                                                                       hasFileError = True
                                                                                   End Try


                                                                                   ' The page's Word file uses the image name with img_
                                                                                   ' replaced by doc_ and the extension .wd, in the
                                                                                   ' same folder.
                                                                                   Dim filepath2 As String = Path.Combine(Path.GetDirectoryName(filepath), Path.GetFileNameWithoutExtension(filepath).Replace("img_", "doc_") & ".wd")
                                                                                   FENRIZA.Court.Business.cGlobal.MakeDirectories(filepath2)

                                                                                   If File.Exists(filepath2) Then
                                                                                       File.Delete(filepath2)
                                                                                   Else
                                                                                       FENRIZA.Court.Business.cGlobal.MakeDirectories(filepath2)
                                                                                   End If

                                                                                   ' Every page starts as a copy of
                                                                                   ' BLANKTEMPLATEWITHHEADER.
                                                                                   File.Copy(String.Format("{0}AppealTemplates\BLANKTEMPLATEWITHHEADER.wd", AppDomain.CurrentDomain.BaseDirectory), filepath2)

                                                                                   ' Stays 1 if building the page file fails, so the
                                                                                   ' merge still counts one page for it.
                                                                                   Dim pagecount As Integer = 1
                                                                                   Try
                                                                                       ' open the new template docx file
                                                                                       Dim idoc As Aspose.Words.Document = New Aspose.Words.Document(filepath2)
                                                                                       Dim ibuilder As Aspose.Words.DocumentBuilder = New Aspose.Words.DocumentBuilder(idoc)

                                                                                       With ibuilder.PageSetup
                                                                                           .LeftMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_leftMargin))
                                                                                           .RightMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_rightMargin))
                                                                                           .TopMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_topMargin))
                                                                                           .BottomMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_bottomMargin))
                                                                                       End With

                                                                                       SetHeaderText(ibuilder)
                                                                                       'Mark the last page of the document with the new page number during creation.

                                                                                       If entry.RenumberPages OrElse (Not entry.RenumberPages AndAlso entry.StartPage > 0) Then
                                                                                           ' The record page number is used when the entry
                                                                                           ' renumbers pages or has a start page; otherwise a
                                                                                           ' negative placeholder blanks the page number field.
                                                                                           AssignPageNumber(idoc, entry.Documents.GetByPageNumber(k).RecordPageNumber)
                                                                                       Else
                                                                                           AssignPageNumber(idoc, NextUnassignedPageNumber())
                                                                                       End If

                                                                                       'Put a bookmark in the document so the index hyperlinks can find it.
                                                                                       Const VolumePage = "Volume{0}Page{1}"
                                                                                       ' This is the name the index hyperlink targets;
                                                                                       ' every page of the entry opens and closes a
                                                                                       ' bookmark with this one name.
                                                                                       Dim Bookmark As String = String.Format(VolumePage, entry.VolNumber.ToString, entry.PageText.Replace(" ", "x").Replace("-", "x").Trim)

                                                                                       ibuilder.MoveToDocumentStart()
                                                                                       ibuilder.StartBookmark(Bookmark)

                                                                                       ' Supported image types go straight onto the page.
                                                                                       ' Other files that were fetched are copied to
                                                                                       ' <output folder>\Evidence\Volume<v>Images and
                                                                                       ' replaced by the Evidence placeholder, and failed
                                                                                       ' fetches get the blank image.
                                                                                       If IsGoodExtensionForAppealRecord(filepath) AndAlso Not hasFileError Then
                                                                                           InsertBackgroundImage(ibuilder, filepath)
                                                                                       Else
                                                                                           If Not hasFileError Then
                                                                                               Dim evidencecopyPath As String = String.Format("{0}Volume{1}Images\ITEM{3}IMAGE{4}.{5}", evidencePath, pVolNumber.ToString, pVolNumber.ToString, j.ToString, k.ToString, doc.DocumentExtension.Replace("*", ""))

                                                                                               FENRIZA.Court.Business.cGlobal.MakeDirectories(evidencecopyPath)
                                                                                               File.Copy(filepath, evidencecopyPath)
                                                                                               InsertBackgroundImage(ibuilder, evidencePagePath)
                                                                                           Else
                                                                                               InsertBackgroundImage(ibuilder, blankPath)
                                                                                           End If

                                                                                       End If
                                                                                       ibuilder.MoveToDocumentEnd()
                                                                                       ibuilder.EndBookmark(Bookmark)

                                                                                       ' Saved back to the .wd path; its page count is what
                                                                                       ' the merge list records.
                                                                                       idoc.Save(filepath2, GetSaveOptions(idoc.OriginalLoadFormat))
                                                                                       pagecount = idoc.PageCount
                                                                                   Catch exception As Exception
                                                                                       LogMessage(exception.Message, exception, TraceEventType.Error)
                                                                                   Finally

                                                                                       ' Image streams and media files held by the document
                                                                                       ' are released whether or not the page was built;
                                                                                       ' errors from either are ignored.
                                                                                       Try
                                                                                           imageDocument.DisposeOfImageStream()
                                                                                       Catch ex As Exception

                                                                                       End Try
                                                                                       Try
                                                                                           imageDocument.DisposeOfMediaFile()
                                                                                       Catch ex As Exception

                                                                                       End Try
                                                                                       imageDocument = Nothing
                                                                                   End Try

                                                                                   Try
                                                                                       ' The temporary image is deleted once it has been
                                                                                       ' embedded.
                                                                                       DeleteFile(filepath)

                                                                                   Catch exception As Exception
                                                                                       LogMessage(exception.Message, exception, TraceEventType.Error)

                                                                                   End Try

                                                                                   ' Collected per iteration and added to
                                                                                   ' ListDocsToMerge after the lock is released.
                                                                                   localList.Add(filepath2, pagecount)
                                                                               End If
                                                                           End If
                                                                       End SyncLock

                                                                       ' Adding to the shared dictionary is locked on the
                                                                       ' dictionary itself, and each key gets the
                                                                       ' volume-position prefix.
                                                                       For Each kvp As KeyValuePair(Of String, Integer) In localList
                                                                           SyncLock ListDocsToMerge
                                                                               ListDocsToMerge.Add(i.ToString().PadLeft(5, "0"c) & kvp.Key, kvp.Value)
                                                                           End SyncLock
                                                                       Next

                                                                   End Sub)

                    End If
                ElseIf (TheRecord.IndexEntries.Item(j).VolNumber > pVolNumber) Then
                    Exit For
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Each call returns the next lower negative number (-1, -2, ...), and the counter is not reset
    ''' on this instance. AssignPageNumber prints nothing for these values.
    ''' </summary>
    Private Function NextUnassignedPageNumber() As Integer
        _UnassignedPageNumber -= 1
        Return _UnassignedPageNumber
    End Function

    ''' <summary>
    ''' The extension is lowercased with its dot, so .tif, .tiff, .jpg, .jpeg, .bmp, .gif, .png and
    ''' .pdf pass; anything else, or no extension, returns False.
    ''' </summary>
    Friend Shared Function IsGoodExtensionForAppealRecord(fileName As String) As Boolean
        Dim retVal As Boolean = True
        Dim extension = Path.GetExtension(fileName).ToLower()
        Select Case extension
            Case "tif", ".tif", "media.jpg", "media.jpeg", "media.bmp", "media.gif", "media.pdf", "media.png", "media.tif", "media.tiff", "jpg", ".jpg", "bmp", ".bmp", "png", ".png", "pdf", ".pdf", "tiff", ".tiff", "jpeg", ".jpeg", "gif", ".gif"
                retVal = True
            Case Else
                retVal = False
        End Select

        Return retVal
    End Function

    ''' <summary>
    ''' Merge-mode counterpart of FillDoc2 for one docket. For each visible index entry with this
    ''' CaseDocketID, it shifts the entry's PageText by the index pages and records a bookmark. It
    ''' then builds one Word file per visible page with the image, header and page number. The first
    ''' page processed for an entry carries a Date_Description_pg bookmark that the merged index's
    ''' links and HandlePdfBookmarks look for. Files go into ListDocsToMerge without a prefix, and
    ''' FillMergeVolumes sorts them by path.
    ''' </summary>
    Private Sub FillDoc3(ByVal pDocNumber As Integer, ByRef ListDocsToMerge As System.Collections.Generic.Dictionary(Of String, Integer), ByVal savefilename As String, ByVal indexPages As Integer, Optional AdjustPageText As Boolean = True)

        Dim blankPath As String = String.Format("{0}AppealTemplates\blank.tif", AppDomain.CurrentDomain.BaseDirectory)


        If (pDocNumber >= 0) Then

            For i As Integer = 0 To TheRecord.IndexEntries.Count - 1
                ' Entries are matched by docket ID; several entries can share one docket.
                If (TheRecord.IndexEntries(i).CaseDocketID = pDocNumber) AndAlso Not (TheRecord.IndexEntries(i).Hide) Then

                    Dim entry As cIndexEntry = TheRecord.IndexEntries.Item(i)
                    Dim pageText As String = entry.PageText
                    Dim startPage As String = String.Empty
                    Dim endPage As String = String.Empty

                    Dim somePages As String() = Split(entry.PageText, "-")
                    startPage = somePages(0).Trim
                    If somePages.Count > 1 Then
                        endPage = somePages(1).Trim
                    End If

                    ' Page text is shifted and padded as in FillDoc2 and written back to the
                    ' entry, so with 4 index pages "10 - 12" becomes "014 - 016" in the bookmark
                    ' name.
                    Dim skipCount As Integer = If(_skipIndexPageCount, 0, indexPages)
                    startPage = CStrFromObj((CIntFromObj(startPage) + skipCount)).PadLeft(3, "0"c)
                    If endPage.Trim.Length > 0 Then
                        endPage = CStrFromObj((CIntFromObj(endPage) + skipCount)).PadLeft(3, "0"c)
                        entry.PageText = startPage & " - " & endPage
                    Else
                        entry.PageText = startPage
                    End If

                    SyncLock _bookmarks
                        ' Same page arithmetic for the outline entry as in FillDoc2.
                        _bookmarks.Add(New Bookmark With {.DocketText = entry.CaseDocketText, .DocketDate = entry.CaseDocketDate, .Confidential = entry.Confidential, .StartPage = Convert.ToInt32(startPage) + If(_skipIndexPageCount, indexPages, 0), .StartPageNoIndex = Convert.ToInt32(startPage), .EndPage = If(String.IsNullOrWhiteSpace(endPage), Convert.ToInt32(startPage), Convert.ToInt32(endPage)) + If(_skipIndexPageCount, indexPages, 0), .EndPageNoIndex = If(String.IsNullOrWhiteSpace(endPage), Convert.ToInt32(startPage), Convert.ToInt32(endPage))})
                    End SyncLock

                    'Update the total entry count
                    Interlocked.Increment(EntryCountDoc)
                    Dim iPage As Integer = 0
                    Dim localList As New System.Collections.Generic.Dictionary(Of String, Integer)

                    ' One iteration per page; the body runs under the same string-literal lock as
                    ' FillDoc2.
                    Parallel.For(1, entry.Documents.Count + 1, Sub(k As Integer)
                                                                   Dim imageDocument As cDocument = Nothing
                                                                   Dim filepath As String = String.Empty
                                                                   Dim hasFileError As Boolean = False
                                                                   Dim pdfimageByteArray As Byte() = Nothing

                                                                   ' PDF pages are converted only when the record is
                                                                   ' set to PDFA and every document of the entry has a
                                                                   ' PDF page number.
                                                                   Dim allPdfs As Boolean = If(TheRecord.PDFA, entry.Documents.All(Function(x) x.PDFPage > 0), False)
                                                                   Dim lockconstant As New Object()

                                                                   SyncLock "SyncLock_PageSetup"
                                                                       ' Hidden pages are skipped.
                                                                       If Not entry.Documents.GetByPageNumber(k).Hide Then

                                                                           Interlocked.Increment(iPage)
                                                                           ' pagecountx holds the count after this page's
                                                                           ' increment; only the iteration that raises it to 1
                                                                           ' places the entry bookmark.
                                                                           Dim pagecountx As Integer = iPage
                                                                           CHANGE(String.Format("Creating Index: Entry {0}: Adding Image {1}", EntryCountDoc, iPage))
                                                                           'Use the document ID in the record here.
                                                                           Dim doc As cDocument = Nothing
                                                                           ' Same document sources as FillDoc2, but a document
                                                                           ' that is not found is not logged here and simply
                                                                           ' yields no page.
                                                                           If entry.AppealRecordEntryID > 0 Then
                                                                               'Get the document from the original Appeal record entry
                                                                               doc = Appeal.AppealRecordEntries(entry.AppealRecordEntryID).Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)


                                                                           Else
                                                                               'Get the document from the case docket
                                                                               If entry.Documents.GetByPageNumber(k).IsEvidence Then
                                                                                   doc = GetColCase(entry.CaseNumber).CaseEvidences.GetByEvidenceID(entry.Documents.GetByPageNumber(k).CaseDocketID).Evidence.Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)
                                                                               Else
                                                                                   doc = GetColCase(entry.CaseNumber).CaseDockets.GetByCaseDocketID(entry.Documents.GetByPageNumber(k).CaseDocketID).Documents.GetByDocumentID(entry.Documents.GetByPageNumber(k).DocumentID)
                                                                               End If
                                                                           End If
                                                                           If doc IsNot Nothing Then


                                                                               imageDocument = doc

                                                                               ' Images for all dockets share one Images folder;
                                                                               ' Merge looks for this folder name to find where the
                                                                               ' record pages start for OCR.
                                                                               filepath = String.Format("{0}AppealTempFiles\Images\img_{1}{2}_{3}.{4}", AppDomain.CurrentDomain.BaseDirectory, i.ToString.PadLeft(5, "0"c), k.ToString.PadLeft(5, "0"c), Guid.NewGuid.ToString, doc.DocumentExtension.Replace("*", ""))

                                                                               If allPdfs Then
                                                                                   ' .pdf becomes .tif for pages converted from PDF.
                                                                                   filepath = Regex.Replace(filepath, "\.pdf", ".tif", RegexOptions.IgnoreCase)
                                                                               End If

                                                                               If System.IO.File.Exists(filepath) Then
                                                                                   System.IO.File.Delete(filepath)
                                                                               Else
                                                                                   FENRIZA.Court.Business.cGlobal.MakeDirectories(filepath)
                                                                               End If


                                                                               'Use the current setting on the record.
                                                                               If (doc.OriginalDocumentPath.Trim.Length > 0) AndAlso Not TheRecord.UseRedactedImages Then
                                                                                   ' Redacted images are requested when the record asks
                                                                                   ' for them; otherwise a document with an original
                                                                                   ' path uses its original image.
                                                                                   doc.ImageAccessType = eImageAccessType.OriginalImage
                                                                               ElseIf TheRecord.UseRedactedImages Then
                                                                                   doc.ImageAccessType = eImageAccessType.RedactedImageFolder
                                                                               End If

                                                                               Try
                                                                                   If allPdfs Then
                                                                                       'Get the pdfpage       

                                                                                       If pdfimageByteArray Is Nothing Then

                                                                                           SyncLock lockconstant
                                                                                               If (pdfimageByteArray Is Nothing) Then
                                                                                                   pdfimageByteArray = doc.GetDocumentBytesByPdfPageNumberWhileAsync_ClientOnly(TheRecord.UseWebService, TheRecord.ConnectionString, TheRecord.ImageServiceEndpoint, TheRecord.SaveStorageType, entry.Documents.GetByPageNumber(k).PDFPage)
                                                                                               End If
                                                                                           End SyncLock

                                                                                       End If


                                                                                       'Convert the bytes to a bitmap

                                                                                       Dim inputFile As String = ""
                                                                                       ' As in FillDoc2, only the first TIFF is copied, and
                                                                                       ' the byte array is released right after conversion.
                                                                                       Dim listTiffs As List(Of String) = FENRIZA.Shared.ImageManipulation.PDFHelper.ConvertPdfBytesToTiff(pdfimageByteArray, inputFile)
                                                                                       Array.Resize(pdfimageByteArray, 0)
                                                                                       pdfimageByteArray = Nothing

                                                                                       If listTiffs.Count > 0 Then
                                                                                           File.Copy(listTiffs.Item(0), filepath)
                                                                                       Else
                                                                                           LogMessage(String.Format("Failed to convert pdf page {0} to tif from cDocument {1}", k, doc.DocumentID), New Exception("dummy exception for missing image"), TraceEventType.Error)
                                                                                       End If
                                                                                   Else
                                                                                       Dim imageByteArray As Byte() = doc.GetDocumentBytesWhileAsync_ClientOnly(TheRecord.UseWebService, TheRecord.ConnectionString, TheRecord.ImageServiceEndpoint, TheRecord.SaveStorageType)

                                                                                       If (imageByteArray IsNot Nothing) Then
                                                                                           'If the data bytes were obtained, write the bytes to the file.
                                                                                           File.WriteAllBytes(filepath, imageByteArray)
                                                                                       Else
                                                                                           hasFileError = True
                                                                                       End If

                                                                                   End If

                                                                               Catch
                                                                                   hasFileError = True
                                                                               End Try


                                                                               ' The page's Word file uses the image name with img_
                                                                               ' replaced by doc_ and the extension .wd.
                                                                               Dim appealrecord As String = Path.Combine(Path.GetDirectoryName(filepath), Path.GetFileNameWithoutExtension(filepath).Replace("img_", "doc_") & ".wd")

                                                                               If File.Exists(appealrecord) Then
                                                                                   File.Delete(appealrecord)
                                                                               Else
                                                                                   FENRIZA.Court.Business.cGlobal.MakeDirectories(appealrecord)
                                                                               End If

                                                                               File.Copy(String.Format("{0}AppealTemplates\BLANKTEMPLATEWITHHEADER.wd", AppDomain.CurrentDomain.BaseDirectory), appealrecord)
                                                                               Dim pagecount As Integer = 1

                                                                               Try


                                                                                   ' open the new template docx file
                                                                                   Dim idoc As Aspose.Words.Document = New Aspose.Words.Document(appealrecord)
                                                                                   Dim ibuilder As Aspose.Words.DocumentBuilder = New Aspose.Words.DocumentBuilder(idoc)
                                                                                   With ibuilder.PageSetup
                                                                                       .LeftMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_leftMargin))
                                                                                       .RightMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_rightMargin))
                                                                                       .TopMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_topMargin))
                                                                                       .BottomMargin = Aspose.Words.ConvertUtil.InchToPoint(Convert.ToDouble(_bottomMargin))
                                                                                   End With


                                                                                   SetHeaderText(ibuilder)
                                                                                   'Mark the last page of the document with the new page number during creation.

                                                                                   If entry.EntryType = cIndexEntry.enumRecordEntryType.Index Then
                                                                                       ' Only plain index entries show a record page
                                                                                       ' number, shifted by the index pages unless they are
                                                                                       ' skipped. Every other case passes -1, which blanks
                                                                                       ' the number.
                                                                                       If entry.RenumberPages OrElse (Not entry.RenumberPages AndAlso entry.StartPage > 0) Then
                                                                                           Dim pagenumbertotakeintoaccount As Integer = entry.Documents.GetByPageNumber(k).RecordPageNumber
                                                                                           'Always take into account the index pages because they are calculated in the renumbering. 
                                                                                           If Not _skipIndexPageCount Then
                                                                                               pagenumbertotakeintoaccount += indexPages
                                                                                           End If
                                                                                           AssignPageNumber(idoc, pagenumbertotakeintoaccount)
                                                                                       Else
                                                                                           AssignPageNumber(idoc, -1)
                                                                                       End If
                                                                                   Else
                                                                                       AssignPageNumber(idoc, -1)
                                                                                   End If

                                                                                   'Put a bookmark on the first page of the entry so the index hyperlinks can find it.
                                                                                   'Note that the bookmarks need to be the complete page number including the record index related number of pages.

                                                                                   If pagecountx = 1 Then
                                                                                       ' The description is made bookmark-safe by
                                                                                       ' ValidateCharacters.
                                                                                       Dim strDescription As String = ValidateCharacters(entry.Text)
                                                                                       ' pg followed by the shifted page text without
                                                                                       ' spaces and with the dash as an underscore: "014 -
                                                                                       ' 016" gives pg014_016.
                                                                                       Dim volPage As String = String.Format("pg{0}", entry.PageText.Replace(" ", "").Replace("-", "_").Trim)
                                                                                       ' The date uses MMddyyyy, matching what
                                                                                       ' ConvertLongtoShortDate produces in FillDoc.
                                                                                       Dim strDBDate As String = String.Format("Date{0}", entry.ItemDate.ToString("MMddyyyy"))
                                                                                       Const FilepathLength As Integer = 40
                                                                                       ' Trimmed to 40 characters by cutting the
                                                                                       ' description, exactly as in FillDoc.
                                                                                       Dim iTotalLength As Integer = volPage.Length + strDBDate.Length + strDescription.Length + 2        '2 is for the number of underscores we will add
                                                                                       If iTotalLength > FilepathLength Then
                                                                                           Dim iRemove As Integer = iTotalLength - FilepathLength
                                                                                           If iRemove < strDescription.Length Then
                                                                                               strDescription = strDescription.Substring(0, strDescription.Length - iRemove)
                                                                                           End If
                                                                                       End If

                                                                                       ' Date, description and page joined by underscores;
                                                                                       ' this name must match the one FillDoc builds for
                                                                                       ' the index hyperlink.
                                                                                       Dim Bookmark1 As String = String.Format("{0}_{1}_{2}", strDBDate, strDescription, volPage)
                                                                                       ibuilder.MoveToDocumentStart()
                                                                                       ibuilder.StartBookmark(Bookmark1)

                                                                                       If IsGoodExtensionForAppealRecord(filepath) AndAlso Not hasFileError Then
                                                                                           InsertBackgroundImage(ibuilder, filepath)
                                                                                       Else
                                                                                           InsertBackgroundImage(ibuilder, blankPath)
                                                                                       End If

                                                                                       ibuilder.MoveToDocumentEnd()
                                                                                       ibuilder.EndBookmark(Bookmark1)
                                                                                   Else
                                                                                       ' Later pages of the entry carry the image only,
                                                                                       ' without a bookmark.
                                                                                       ibuilder.MoveToDocumentStart()

                                                                                       If IsGoodExtensionForAppealRecord(filepath) AndAlso Not hasFileError Then
                                                                                           InsertBackgroundImage(ibuilder, filepath)
                                                                                       Else
                                                                                           InsertBackgroundImage(ibuilder, blankPath)
                                                                                       End If

                                                                                       ibuilder.MoveToDocumentEnd()
                                                                                   End If

                                                                                   ' Saved over the loaded file; its page count goes to
                                                                                   ' the merge list.
                                                                                   idoc.Save(idoc.OriginalFileName, GetSaveOptions(idoc.OriginalLoadFormat))
                                                                                   pagecount = idoc.PageCount
                                                                               Catch exception As Exception
                                                                                   LogMessage(exception.Message, exception, TraceEventType.Error)
                                                                               Finally

                                                                                   Try
                                                                                       imageDocument.DisposeOfImageStream()
                                                                                   Catch ex As Exception

                                                                                   End Try
                                                                                   Try
                                                                                       imageDocument.DisposeOfMediaFile()
                                                                                   Catch ex As Exception

                                                                                   End Try
                                                                                   imageDocument = Nothing
                                                                               End Try

                                                                               Try
                                                                                   DeleteFile(filepath)
                                                                               Catch exception As Exception

                                                                                   LogMessage(exception.Message, exception, TraceEventType.Error)
                                                                               End Try

                                                                               ' Each page's file is collected locally and added to
                                                                               ' the shared list after the parallel loop.
                                                                               localList.Add(appealrecord, pagecount)

                                                                           End If
                                                                       End If
                                                                   End SyncLock

                                                               End Sub)
                    ' Locked because FillMergeVolumes runs FillDoc3 for several dockets at once on
                    ' the same dictionary.
                    SyncLock ListDocsToMerge
                        For Each kvp As KeyValuePair(Of String, Integer) In localList
                            ListDocsToMerge.Add(kvp.Key, kvp.Value)
                        Next
                    End SyncLock

                    ' Without renumbering, the entry gets its original PageText back; with
                    ' renumbering, the shifted text stays on the entry.
                    If Not entry.RenumberPages Then
                        entry.PageText = pageText
                    End If

                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns the left and right columns of the summary page as two lists of equal length, padding
    ''' the shorter one with empty strings so row n always has both cells.
    ''' </summary>
    Private Function GetFirstPageHeaderEntries() As List(Of List(Of String))
        Dim result As New List(Of List(Of String))
        Dim lpages As List(Of String) = GetLeftSideEntries()
        Dim rpages As List(Of String) = GetRightsideEntries()

        Dim rowCount As Integer = Math.Max(lpages.Count, rpages.Count)
        For n As Integer = 0 To rowCount - 1
            If lpages.Count - 1 < n Then lpages.Add("")
            If rpages.Count - 1 < n Then rpages.Add("")
        Next

        result.Add(lpages)
        result.Add(rpages)
        Return result
    End Function
    ''' <summary>
    ''' Appellants, then a VS line between blank lines, then appellees; each party takes two lines,
    ''' the name and its label.
    ''' </summary>
    Private Function GetLeftSideEntries() As List(Of String)
        '<APPELLANTPARTY# <R> <R>> <APPELLEEPARTY# <R> <R>>
        Dim result As New List(Of String)

        Dim appellants As List(Of String) = TheRecord.Appellants
        Dim appellees As List(Of String) = TheRecord.Appellees
        Dim ary As String() = Nothing

        For Each item As String In appellants
            ary = Split(item, "|")
            result.Add(ary(0))
            ' Labels are padded on the left to 20 characters: "APPELLANT" gets 11 leading spaces,
            ' while the 28-character counter label is unchanged.
            result.Add(ary(1).PadLeft(20))
        Next

        result.Add("")
        result.Add("VS")
        result.Add("")

        For Each item As String In appellees
            ary = Split(item, "|")
            result.Add(ary(0))
            result.Add(ary(1).PadLeft(20))
        Next
        If Not ary Is Nothing Then
            Array.Clear(ary, 0, ary.Length)
            Array.Resize(ary, 0)
            ary = Nothing
        End If


        Return result

    End Function
    ''' <summary>
    ''' Right column: up to three tribunal lines, a blank line, the lower tribunal case numbers,
    ''' another blank line, and the higher tribunal case number when present.
    ''' </summary>
    Private Function GetRightsideEntries() As List(Of String)
        '<HIGHERTRIBUNALNAME# <R>> <HIGHERTRIBUNALNAME# <R>> <HIGHERTRIBUNALNAME# <R>> 
        Dim result As New List(Of String)

        'Add the tribunal name here.
        If TheRecord.HTLine1.Length > 0 Then result.Add(TheRecord.HTLine1.ToUpper.Replace("{JUDGE}", TheRecord.PresidingJudge))
        ' Lines are uppercased before {JUDGE} is replaced, so the token matches in any letter
        ' case, and the judge's name is inserted as stored.
        If TheRecord.HTLine2.Length > 0 Then result.Add(TheRecord.HTLine2.ToUpper.Replace("{JUDGE}", TheRecord.PresidingJudge))
        If TheRecord.HTLine3.Length > 0 Then result.Add(TheRecord.HTLine3.ToUpper.Replace("{JUDGE}", TheRecord.PresidingJudge))

        If result.Count > 0 Then result.Add("")

        Dim counter As Integer = 0

        Dim line As String = String.Empty
        ' LTCaseNumbers is a ";"-separated list. The first number carries the label, and later
        ' ones are indented 25 spaces. With default titles, "A1;B2" gives "L.T. CASE NOs: A1",
        ' then the indented "B2".
        Dim count = Split(TheRecord.LTCaseNumbers, ";").Length
        ' The titles fall back to "H.T." and "L.T." when the settings are empty.
        Dim ht As String = Convert.ToString(IIf(Not String.IsNullOrEmpty(_higherTribunalTitle), _higherTribunalTitle, "H.T."))
        Dim lt As String = Convert.ToString(IIf(Not String.IsNullOrEmpty(_lowerTribunalTitle), _lowerTribunalTitle, "L.T."))

        For Each item In Split(TheRecord.LTCaseNumbers, ";")
            line = item
            If counter = 0 Then
                line = String.Format("{0} CASE NO{1}: {2}", lt, IIf(count > 1, "s", ""), line)
            Else
                line = String.Format("                         {0}", line)
            End If

            result.Add(line)
            counter += 1
        Next
        If result.Count > 0 Then result.Add("")

        If TheRecord.HTCaseNum.Length > 0 Then
            result.Add(String.Format("{0} CASE NO: {1}", ht, TheRecord.HTCaseNum))
        End If

        Return result

    End Function
    Public Sub AssignPageNumber(pDoc As Aspose.Words.Document, pPageNumber As Integer)
        'Finds the page number form field and fills it in.
        Dim AllFormFields As List(Of Aspose.Words.Fields.FormField) = pDoc.Range.FormFields.Cast(Of Aspose.Words.Fields.FormField)().ToList()
        For Each form As Aspose.Words.Fields.FormField In AllFormFields
            If form.Name = "PageNumber_PN" Then
                Dim para As Aspose.Words.Paragraph = form.ParentParagraph
                If pPageNumber > 0 Then
                    form.Name = String.Format("PageNumber_{0}", pPageNumber.ToString())
                    Dim formText As String = String.Empty
                    'DESCRIPTION|@Variable.Type'
                    If form.Result.Contains("{{") Then
                        ' The first text found between {{ and }} is split on "."; the first part
                        ' picks the object and the second the field.
                        Dim aryTxt As String() = Split(StringUtils.GetTextWithin(form.Result, "{{", "}}")(0), ".")
                        Select Case aryTxt(0)
                            Case "cCase"
                                ' ParentucAppeal must be set for cCase tokens.
                                formText = ParentucAppeal.CaseObject.FieldByName(aryTxt(1))
                            Case "cAppeal"
                                formText = Appeal.FieldByName(aryTxt(1))
                        End Select
                        'Now remove the original text
                        Dim istart As Integer = form.Result.IndexOf("{{")
                        ' istop lands on the second closing brace. For "Pg {{cAppeal.X}}
                        ' @PAGENUMBER", the text before is "Pg " and the text after is "
                        ' @PAGENUMBER", so page 12 gives "Pg <value> 12".
                        Dim istop As Integer = form.Result.IndexOf("}}") + 1                  '+1 to account for the length of the stop field
                        Dim beforetext As String = form.Result.Substring(0, istart)
                        Dim aftertext As String = String.Empty
                        If istop + 1 < form.Result.Length Then
                            aftertext = form.Result.Substring(istop + 1)
                        End If
                        formText = String.Format("{0}{1}{2}", beforetext, formText, aftertext)
                        para.RemoveAllChildren()
                        para.AppendChild(New Aspose.Words.Run(para.Document, formText.Replace("@PAGENUMBER", pPageNumber.ToString)))

                    Else
                        Dim result As String = form.Result.Replace("@PAGENUMBER", pPageNumber.ToString)
                        para.RemoveAllChildren()
                        para.AppendChild(New Aspose.Words.Run(para.Document, result))
                    End If

                Else
                    ' Placeholder numbers from NextUnassignedPageNumber end up here and leave an
                    ' empty paragraph.
                    para.RemoveAllChildren()
                    para.AppendChild(New Aspose.Words.Run(para.Document, ""))
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Inserts an image file inline at the builder's position. A missing file or a failed insert is
    ''' logged, and the page stays without the image.
    ''' </summary>
    Private Sub InsertBackgroundImage(ByRef Document As Aspose.Words.DocumentBuilder, sFilename As String)

        ' Width is 540 points, and height is 684 points less 14 points per header line beyond
        ' four, never more than 684. With HeaderLines 6 the height is 656; with 4 or fewer it
        ' stays 684.
        Try
            If Not System.IO.File.Exists(sFilename) Then
                LogMessage(String.Format("File does not exist: {0}", sFilename), New Exception("dummy exception for missing image"), TraceEventType.Error)
                Return
            End If
            'Insert the background image,


            'for images with direction lines setup line height for +- 72 pixels per line to be an inch.
            Document.InsertImage(sFilename, Aspose.Words.Drawing.RelativeHorizontalPosition.LeftMargin, 0, Aspose.Words.Drawing.RelativeVerticalPosition.TopMargin, 0, 540, 684 - Math.Max(((HeaderLines - 4) * 14), 0), Aspose.Words.Drawing.WrapType.Inline)

        Catch exception As Exception
            LogMessage(exception.Message, exception, TraceEventType.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Saves the merged document as PDF with header and footer bookmarks exported, images kept
    ''' without downsampling, and bookmarks at outline level 1, which HandlePdfBookmarks then
    ''' retitles.
    ''' </summary>
    Private Sub SavePdfFromMerge(wordDocument As Aspose.Words.Document, outputFilename As String)

        Dim pdfSaveOptions As New Aspose.Words.Saving.PdfSaveOptions()

        pdfSaveOptions.MemoryOptimization = True
        pdfSaveOptions.UpdateFields = False
        pdfSaveOptions.TempFolder = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppealTempFiles")
        With pdfSaveOptions
            .HeaderFooterBookmarksExportMode = Aspose.Words.Saving.HeaderFooterBookmarksExportMode.All
            .CreateNoteHyperlinks = True
            .DownsampleOptions.DownsampleImages = False
            .OutlineOptions.DefaultBookmarksOutlineLevel = 1
            .OutlineOptions.HeadingsOutlineLevels = 4
            .OutlineOptions.ExpandedOutlineLevels = 9
        End With
        CHANGE(String.Format("Merging All Documents: Saving PDF {0}", outputFilename))
        wordDocument.Save(outputFilename, pdfSaveOptions)

    End Sub
    ''' <summary>
    ''' Deletes only if present, so a missing file is not an error.
    ''' </summary>
    Private Sub DeleteFile(filepath As String)
        If System.IO.File.Exists(filepath) Then
            System.IO.File.Delete(filepath)
        End If

    End Sub
    ''' <summary>
    ''' Writes the merged document to filename through GetSaveOptions with format value 20; used
    ''' when PDF output is off.
    ''' </summary>
    Private Sub SaveWordDocFromMerge(wordDocument As Aspose.Words.Document, filename As String)
        CHANGE(String.Format("Merging All Documents: Saving DOC {0}", filename))
        wordDocument.Save(filename, GetSaveOptions(20))
    End Sub
    ''' <summary>
    ''' Page limit per merged output: the setting, with 0 or less replaced by 1000 and anything
    ''' above 2500 capped at 2500.
    ''' </summary>
    Private Function GetMaxAppealInserts() As Integer
        Dim PagesPerAppealsWordDocument As Integer = TheRecord.PagesPerAppealsWordDocument
        If (PagesPerAppealsWordDocument <= 0) Then
            PagesPerAppealsWordDocument = 1000
        ElseIf (PagesPerAppealsWordDocument > 2500) Then
            PagesPerAppealsWordDocument = 2500
        End If
        Return PagesPerAppealsWordDocument

    End Function
    ''' <summary>
    ''' Returns 0 when RemoveBlankPages stripped an all-blank document, otherwise the document's
    ''' page count.
    ''' </summary>
    Private Function CheckToRemoveBlankPagesAndGetPageCount(wordDocument As Aspose.Words.Document) As Integer
        Dim totalPagesInWordDocument As Integer = 0
        If (RemoveBlankPages(wordDocument)) Then
            totalPagesInWordDocument = 0
        Else
            totalPagesInWordDocument = wordDocument.PageCount
        End If
        Return totalPagesInWordDocument
    End Function

    ''' <summary>
    ''' Appends the part files in the given order to a blank template. A new output named with _1,
    ''' _2 and so on is started whenever the running page count reaches the limit from
    ''' GetMaxAppealInserts. Each output gets the header and a blank page number, and
    ''' SaveAndProcessDocument writes it as DOCX or PDF. The count is checked before appending, so
    ''' an output can exceed the limit by the last file's pages. Errors are logged and end the
    ''' merge.
    ''' </summary>
    Private Sub Merge(filesToMerge As List(Of String), outputFilename As String, insertPageBreaks As Boolean, documentTemplate As String)

        Try

            ' An earlier output with the same name is removed first.
            DeleteFile(outputFilename)
            Dim tempFilename As String = outputFilename
            Dim wordDocument As Aspose.Words.Document = New Aspose.Words.Document(String.Format("{0}AppealTemplates\BLANKTEMPLATE.wd", System.AppDomain.CurrentDomain.BaseDirectory))

            Dim builder As Aspose.Words.DocumentBuilder
            builder = New Aspose.Words.DocumentBuilder(wordDocument)
            SetHeaderText(builder)

            ' The template's own page number field is blanked with a placeholder number.
            AssignPageNumber(wordDocument, NextUnassignedPageNumber())
            Dim totalInserts As Integer = 0
            Dim maxInserts As Integer = GetMaxAppealInserts()
            Dim batchCount As Integer = 0
            Dim totalPagesInWordDocument As Integer = CheckToRemoveBlankPagesAndGetPageCount(wordDocument)
            If (RemoveBlankPages(wordDocument)) Then
                totalPagesInWordDocument = 0
            Else
                totalPagesInWordDocument = wordDocument.PageCount
            End If

            Dim initialInsertionCount As Integer = 0
            For Each filename In filesToMerge

                totalInserts += 1
                CHANGE(String.Format("Merging All Documents: Inserting file {0}", totalInserts))
                INC(1)
                ' Records how many pages come before the first docket page file (a path under
                ' AppealTempFiles\Images). SaveAndProcessDocument starts OCR one page after that
                ' count. The value is taken once, before that file is appended.
                If initialInsertionCount = 0 AndAlso filename.Contains("AppealTempFiles\Images\") Then
                    initialInsertionCount = wordDocument.PageCount
                End If
                'Create a new Document
                If totalPagesInWordDocument >= maxInserts Then

                    ' Saves the full batch before starting the next one.
                    SaveAndProcessDocument(outputFilename, wordDocument, maxInserts, batchCount, initialInsertionCount)

                    wordDocument = New Aspose.Words.Document(String.Format("{0}AppealTemplates\BLANKTEMPLATE.wd", System.AppDomain.CurrentDomain.BaseDirectory))
                    batchCount += 1
                    ' For C:\out\record.docx, batch 1 becomes C:\out\record_1.docx and batch 2
                    ' record_2.docx.
                    outputFilename = Path.Combine(Path.GetDirectoryName(tempFilename), Path.GetFileNameWithoutExtension(tempFilename) & String.Format("_{0}", batchCount) & Path.GetExtension(tempFilename))
                    DeleteFile(outputFilename)

                    builder = New Aspose.Words.DocumentBuilder(wordDocument)

                    SetHeaderText(builder)
                    AssignPageNumber(wordDocument, NextUnassignedPageNumber())
                    totalPagesInWordDocument = CheckToRemoveBlankPagesAndGetPageCount(wordDocument)
                End If
                'Append the document to be merged
                Dim fileToMergeIn As New Aspose.Words.Document(filename)
                ' Appended parts take the destination template's styles.
                wordDocument.AppendDocument(fileToMergeIn, Aspose.Words.ImportFormatMode.UseDestinationStyles)
                ' The running count adds each part's own page count rather than re-measuring the
                ' whole document.
                totalPagesInWordDocument += fileToMergeIn.PageCount

            Next

            ' The last, partly filled batch is saved too.
            SaveAndProcessDocument(outputFilename, wordDocument, maxInserts, batchCount, initialInsertionCount)

        Catch ex As Exception
            LogMessage("Error in merging appeal.  FileName = " & outputFilename.ToString() & ".  " & ex.Message, ex, TraceEventType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one batch. For PDF, it saves the output with .docx changed to .pdf, writes a
    ''' _bookmark.pdf copy with retitled outline entries, and optionally OCRs that copy from page
    ''' initialCount + 1. It then moves the last file produced onto the .pdf name and deletes the
    ''' intermediates. initialCount is set to 0 after OCR, so later batches OCR from page 1. Without
    ''' PDF, it saves the Word file.
    ''' </summary>
    Private Sub SaveAndProcessDocument(outputFilename As String, wordDocument As Aspose.Words.Document, maxInserts As Integer, batchCount As Integer, ByRef initialCount As Integer)

        If (TheRecord.GeneratePDF) Then
            Dim finalfilename As String = outputFilename.Replace(".docx", ".pdf")
            Dim pdfFilename As String = finalfilename
            Dim listSavedPaths As New System.Collections.Generic.List(Of String)
            SavePdfFromMerge(wordDocument, pdfFilename)
            ' Bookmarks are limited to this batch's page window: batch 1 with a 1000-page limit
            ' covers merged pages 1001 to 2000.
            pdfFilename = HandlePdfBookmarks(pdfFilename, batchCount * maxInserts, (batchCount + 1) * maxInserts)
            listSavedPaths.Add(pdfFilename)
            If (TheRecord.OCRPDF) Then
                CHANGE(String.Format("OCRing: PDF {0}", pdfFilename))
                ' OCR returns the path of a new file, which replaces pdfFilename and is listed for
                ' cleanup.
                pdfFilename = FENRIZA.Shared.ImageManipulation.OCR.PDFAppeal(pdfFilename, initialCount + 1)
                listSavedPaths.Add(pdfFilename)
                initialCount = 0
            End If
            CHANGE("Cleaning Up")
            ' The plain PDF is deleted and the last produced file takes its name. The loop then
            ' removes the other intermediates; the moved file is no longer at its old path.
            DeleteFile(finalfilename)
            System.IO.File.Move(pdfFilename, finalfilename)
            For Each filepath As String In listSavedPaths
                Try
                    DeleteFile(filepath)
                Catch
                End Try
            Next
        Else
            SaveWordDocFromMerge(wordDocument, outputFilename)

        End If

    End Sub

    ''' <summary>
    ''' In merge mode, reads the saved PDF, adds COVER PAGE, INDEX and PROGRESS DOCKET entries, and
    ''' retitles docket entries from _bookmarks for the pages in this batch. It then saves a copy
    ''' named &lt;name&gt;_bookmark.pdf, through SavePDFToFile when OCR is on and SavePDFAToFile
    ''' otherwise, and returns that name.
    ''' </summary>
    Private Function HandlePdfBookmarks(ByVal outputFilename As String, ByVal pageCount As Integer, ByVal maxPage As Integer) As String

        Using _pdf As WebSupergoo.ABCpdf11.Doc = New WebSupergoo.ABCpdf11.Doc()
            _pdf.Read(outputFilename)

            If (_mergeVolumes) Then
                ' Matches titles ending in _pg<start> or _pg<start>_<end>, the names FillDoc3
                ' gives its page bookmarks. Group 1 is the start page, for example 14 from
                ' ..._pg014_016.
                Dim re As New Regex("^.*_pg([0-9]+)_?([0-9]+)?$", RegexOptions.Compiled Or RegexOptions.Singleline)
                Dim lstPageNumbers As List(Of Integer) = (From bk In (From bookmark In _pdf.Bookmark Select re.Match(bookmark.Title)) Where bk.Success Select Convert.ToInt32(bk.Groups(1).Value)).Where(Function(x) x > 0).ToList()


                ' A bookmark is used when its printed start page appears among those titles or its
                ' merged start page falls after pageCount and at or before maxPage. The result is
                ' ordered by start page.
                Dim lstBookmarks As New List(Of Bookmark)((From bookmark In _bookmarks Where lstPageNumbers.Contains(bookmark.StartPageNoIndex) OrElse (bookmark.StartPage <= maxPage AndAlso bookmark.StartPage > pageCount)).OrderBy(Function(x) x.StartPage))
                Dim bookIndex As Integer = 0

                For Each bookMark In lstBookmarks
                    If (bookMark.CoverPage) Then
                        ' Fixed entries are inserted at the current position and point at the
                        ' start page relative to this batch: StartPage 1001 in batch 1 of 1000
                        ' pages is page 1.
                        _pdf.PageNumber = bookMark.StartPage - pageCount
                        _pdf.Bookmark.Insert(bookIndex, "COVER PAGE")
                    ElseIf (bookMark.IndexPage) Then
                        _pdf.PageNumber = bookMark.StartPage - pageCount
                        _pdf.Bookmark.Insert(bookIndex, "INDEX")
                    ElseIf (bookMark.ProgressDocket) Then
                        _pdf.PageNumber = bookMark.StartPage - pageCount
                        _pdf.Bookmark.Insert(bookIndex, "PROGRESS DOCKET")
                    Else
                        ' Other entries retitle the existing outline item at the same position, if
                        ' there is one.
                        If (bookIndex < _pdf.Bookmark.Count) Then
                            Dim bok As WebSupergoo.ABCpdf11.Objects.Bookmark = _pdf.Bookmark.Item(bookIndex)
                            Dim docketText As String = bookMark.DocketText
                            If bookMark.Confidential Then
                                ' The marker stays within 250 characters. At the end, the text is
                                ' first cut to 250 less the marker's length; at the front, the
                                ' whole string is cut to 250.
                                If _confidentialAtEnd Then
                                    docketText = CourtGlobal.Left(docketText, 250 - " *CONFIDENTIAL*".Length) & " *CONFIDENTIAL*"

                                Else
                                    docketText = CourtGlobal.Left("*CONFIDENTIAL* " & docketText, 250)

                                End If
                            End If
                            ' Title layout: the date, the docket text, then "Pg" and the printed
                            ' start, with "-end" added when the entry spans more than one page,
                            ' for example "03/05/2020 MOTION Pg 14-16".
                            bok.Title = bookMark.DocketDate.ToString("MM/dd/yyyy") & " " & docketText & " Pg " & bookMark.StartPageNoIndex.ToString & If(bookMark.EndPage > bookMark.StartPage, "-" & bookMark.EndPageNoIndex.ToString(), "")
                        End If

                    End If
                    ' bookIndex advances for every bookmark, whether inserted or retitled.
                    bookIndex += 1
                Next

            End If

            If (TheRecord.OCRPDF) Then
                FENRIZA.Shared.ImageManipulation.PDFHelper.SavePDFToFile(_pdf, outputFilename.Replace(".pdf", "_bookmark.pdf"))
            Else
                FENRIZA.Shared.ImageManipulation.PDFHelper.SavePDFAToFile(_pdf, outputFilename.Replace(".pdf", "_bookmark.pdf"))
            End If

            Return outputFilename.Replace(".pdf", "_bookmark.pdf")
        End Using
    End Function

    ''' <summary>
    ''' Removes all sections and returns True only when every node in every section has
    ''' whitespace-only text; otherwise nothing changes and False is returned.
    ''' </summary>
    Private Function RemoveBlankPages(wordDocument As Aspose.Words.Document) As Boolean
        Dim sections = wordDocument.Sections.Cast(Of Aspose.Words.Section)().ToList()

        If (sections.All(Function(section) section.GetChildNodes(Aspose.Words.NodeType.Any, True).Cast(Of Aspose.Words.Node)().All(Function(node) (String.IsNullOrWhiteSpace(node.GetText()))))) Then
            For Each NodeToRemove In sections
                NodeToRemove.Remove()
            Next
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Turns text into a bookmark-safe name. Uppercase letters and digits (character codes 65-90
    ''' and 48-57) and underscores are kept, spaces become underscores, and every other character is
    ''' removed. Runs of underscores collapse to one, and leading or trailing ones are trimmed.
    ''' "Motion, to Dismiss!" gives MOTION_TO_DISMISS.
    ''' </summary>
    Private Function ValidateCharacters(str As String) As String
        Dim i As Integer = 0
        Dim result As String = str.ToUpper()
        While i < result.Length
            If (Asc(result.ToCharArray().ElementAt(i)) <= 57 AndAlso Asc(result.ToCharArray().ElementAt(i)) >= 48) OrElse (Asc(result.ToCharArray().ElementAt(i)) <= 90 AndAlso Asc(result.ToCharArray().ElementAt(i)) >= 65) OrElse Asc(result.ToCharArray().ElementAt(i)) = 95 Then
                i += 1
            ElseIf Asc(result.ToCharArray().ElementAt(i)) = 32 Then
                ' All spaces are replaced at once, so later positions are already underscores when
                ' the loop reaches them.
                result = result.Replace(" ", "_")
                i += 1
            Else
                ' Removing every copy of the character shortens the string, so i is not advanced,
                ' and the new character at i is checked next.
                result = result.Replace(result.ToCharArray().ElementAt(i), "")
            End If
        End While
        ' After removals, neighbouring underscores are collapsed to one.
        While result.Contains("__")
            result = result.Replace("__", "_")
        End While
        While result.StartsWith("_")
            result = result.Substring(1, result.Length - 1)
        End While
        While result.EndsWith("_")
            result = result.Substring(0, result.Length - 1)
        End While

        Return result
    End Function
    ''' <summary>
    ''' Converts a date written as "MONTH dd, yyyy" into MMddyyyy, so "MARCH 05, 2020" gives
    ''' 03052020. The month is the text before the first space, and an unknown month name leaves the
    ''' month part empty. Any failure is logged and rethrown to the caller.
    ''' </summary>
    Private Function ConvertLongtoShortDate(longdate As String) As String
        'find the month, day and year.

        Dim result As String
        Try
            Dim month As String = longdate.Substring(0, longdate.IndexOf(" ")).ToUpper()
            Dim monthNumber As String = String.Empty
            Dim sDay As String = String.Empty
            Dim sYear As String = String.Empty

            Select Case month
                Case "JANUARY"
                    monthNumber = "01"
                Case "FEBRUARY"
                    monthNumber = "02"
                Case "MARCH"
                    monthNumber = "03"
                Case "APRIL"
                    monthNumber = "04"
                Case "MAY"
                    monthNumber = "05"
                Case "JUNE"
                    monthNumber = "06"
                Case "JULY"
                    monthNumber = "07"
                Case "AUGUST"
                    monthNumber = "08"
                Case "SEPTEMBER"
                    monthNumber = "09"
                Case "OCTOBER"
                    monthNumber = "10"
                Case "NOVEMBER"
                    monthNumber = "11"
                Case "DECEMBER"
                    monthNumber = "12"
            End Select

            ' The day is the two characters after the first space, and the year the four
            ' characters starting two places after the comma.
            sDay = longdate.Substring(longdate.IndexOf(" ") + 1, 2)
            sYear = longdate.Substring(longdate.IndexOf(",") + 2, 4)

            result = monthNumber & sDay & sYear

        Catch ex As Exception
            LogMessage("Failure converting '" & longdate & "' to short date format.", ex)
            Throw
        End Try


        Return result

    End Function


#Region " Event Delegates "

    ' Progress events
    Private _delStartProgress As FENRIZA.Court.Business.StartProgress = Nothing
    ''' <summary>
    ''' Progress callbacks supplied by the progress form in ProcessAppeals. START, INC and CHANGE
    ''' invoke them directly, so they must be set before any generation step.
    ''' </summary>
    Private _delIncrement As FENRIZA.Court.Business.Increment = Nothing
    Private _delChangeMessage As FENRIZA.Court.Business.ChangeMessage = Nothing
    Private Sub SetProgressDelegates(ByVal pdelStartProgress As FENRIZA.Court.Business.StartProgress, _
                                     ByVal pdelIncrement As FENRIZA.Court.Business.Increment, _
                                     ByVal pdelChangeMessage As FENRIZA.Court.Business.ChangeMessage)
        _delStartProgress = pdelStartProgress
        _delIncrement = pdelIncrement
        _delChangeMessage = pdelChangeMessage
    End Sub
    ''' <summary>
    ''' INC and CHANGE are also called inside Parallel.For bodies, so the delegates can be reached
    ''' from worker threads.
    ''' </summary>
    Private Sub START(ByVal pMessage As String, ByVal pMaxValue As Integer, ByVal pMinValue As Integer)
        _delStartProgress.Invoke(pMessage, pMaxValue, pMinValue)
    End Sub
    Private Sub INC(ByVal pAmount As Integer)
        _delIncrement.Invoke(pAmount)
    End Sub
    Private Sub CHANGE(ByVal pMessage As String)
        _delChangeMessage.Invoke(pMessage)
    End Sub

    ''' <summary>
    ''' Writes an error row through the InsertErrorLog stored procedure on
    ''' TheRecord.ConnectionString, which CompletePreAsyncItems sets. ErrorType is always "Error",
    ''' whatever pErrorType holds. Database failures here are not caught and reach the caller.
    ''' </summary>
    Private Sub LogMessage(ByVal psMessage As String, ByVal pEx As Exception, Optional ByVal pErrorType As System.Diagnostics.TraceEventType = TraceEventType.Error)
        Using connection As New System.Data.SqlClient.SqlConnection(Me.TheRecord.ConnectionString)
            connection.Open()
            Using command As New System.Data.SqlClient.SqlCommand("InsertErrorLog", connection)
                command.CommandType = Data.CommandType.StoredProcedure

                Dim newerrorType As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                newerrorType.ParameterName = "ErrorType"
                newerrorType.SqlDbType = Data.SqlDbType.VarChar
                newerrorType.Value = "Error"
                command.Parameters.Add(newerrorType)
                newerrorType = Nothing

                Dim neWErrorText As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                With neWErrorText
                    .ParameterName = "ErrorText"
                    .SqlDbType = Data.SqlDbType.VarChar
                    If (Not pEx Is Nothing) Then
                        .Value = pEx.ToString()
                    Else
                        .Value = ""
                    End If
                End With
                command.Parameters.Add(neWErrorText)
                neWErrorText = Nothing

                Dim neWErrorSource As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                With neWErrorSource
                    .ParameterName = "ErrorSource"
                    .SqlDbType = Data.SqlDbType.VarChar
                    If (Not pEx Is Nothing) Then
                        ' ErrorSource is the assembly version, command line and machine name,
                        ' limited to 255 characters by CourtGlobal.Left; it is empty when no
                        ' exception is given.
                        .Value = CourtGlobal.Left(FENRIZALib.FENRIZASystemInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly()) & " " & Environment.CommandLine() & " on " & Environment.MachineName, 255)
                    Else
                        .Value = ""
                    End If
                End With
                command.Parameters.Add(neWErrorSource)
                neWErrorSource = Nothing

                Dim errorRequest As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                errorRequest.ParameterName = "ErrorRequest"
                errorRequest.SqlDbType = Data.SqlDbType.VarChar
                errorRequest.Value = ""
                command.Parameters.Add(errorRequest)
                errorRequest = Nothing

                Dim newerrorID As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                newerrorID.ParameterName = "ErrorID"
                newerrorID.SqlDbType = Data.SqlDbType.VarChar
                newerrorID.Value = ""
                command.Parameters.Add(newerrorID)
                newerrorID = Nothing

                Dim StackTrace As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                With StackTrace
                    .ParameterName = "StackTrace"
                    .SqlDbType = Data.SqlDbType.VarChar
                    If (Not pEx Is Nothing) Then
                        .Value = CStrFromObj(pEx.StackTrace)
                    Else
                        .Value = ""
                    End If
                End With
                command.Parameters.Add(StackTrace)
                StackTrace = Nothing

                Dim LoginHistoryID As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                With LoginHistoryID
                    .ParameterName = "LoginHistoryID"
                    .SqlDbType = Data.SqlDbType.Int
                    ' Login and user IDs fall back to 0 when no current user is available.
                    If Not CourtGlobal.Globals Is Nothing AndAlso Not CourtGlobal.Globals.Database Is Nothing AndAlso Not CourtGlobal.Globals.Database.CurrentUser Is Nothing Then
                        .Value = CourtGlobal.Globals.Database.CurrentUser.LoginHistoryID
                    Else
                        .Value = 0
                    End If
                End With
                command.Parameters.Add(LoginHistoryID)
                LoginHistoryID = Nothing

                Dim ShownToUser As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                With ShownToUser
                    .ParameterName = "ShownToUser"
                    .SqlDbType = Data.SqlDbType.Bit
                    .Value = False
                End With
                command.Parameters.Add(ShownToUser)
                ShownToUser = Nothing

                Dim CreateByUserID As System.Data.SqlClient.SqlParameter = command.CreateParameter()
                CreateByUserID.ParameterName = "CreateByUserID"
                CreateByUserID.SqlDbType = Data.SqlDbType.Int
                If Not CourtGlobal.Globals Is Nothing AndAlso Not CourtGlobal.Globals.Database Is Nothing AndAlso Not CourtGlobal.Globals.Database.CurrentUser Is Nothing Then
                    CreateByUserID.Value = CourtGlobal.Globals.Database.CurrentUser.PartyID
                Else
                    CreateByUserID.Value = 0
                End If
                command.Parameters.Add(CreateByUserID)
                CreateByUserID = Nothing

                command.ExecuteNonQuery()
                command.Dispose()

                connection.Close()

            End Using
        End Using

    End Sub

#End Region


End Class
