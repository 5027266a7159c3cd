' Collects a court transcript's date, text and the way it will be added, and writes them into the
' index entry given to the constructor. That entry is marked as a transcript whose pages are not
' renumbered. Choosing import opens a file picker and counts the pages of the chosen TIFF, Word or
' PDF file, using the imaging library, Word automation or a plain text search. The date and text
' handlers copy values into the entry as their boxes lose focus. OK closes the dialog only when an
' add method is chosen and, for manual entry, both page boxes hold whole numbers.
Imports FENRIZA.Court.Business
Imports System.IO
Imports Microsoft.Office.Interop.Word

Public Class frmTranscript

#Region "Member Variables..."
    ''' <summary>
    ''' Never null after construction, because the constructor throws on a null argument.
    ''' </summary>
    Private Entry As cIndexEntry = Nothing
    ''' <summary>
    ''' True only while SetupDisplay resets the radio buttons, so their CheckedChanged handlers
    ''' neither change the entry nor open a file picker.
    ''' </summary>
    Private mbLoading As Boolean = False
#End Region

#Region "Construction/Initialization..."
    Public Sub New(ByVal pEntry As cIndexEntry)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        IXXP.Licensing.UnlockRuntime(1908224971, 373671632, 1341321345, 16819)

        IXXP.Licensing.LicenseEditionChoice = Drarivan.ImagXpressSdk.LicenseEditionType.ImagXpressProfessional

        ' A null entry is refused at once, because the rest of the constructor and every handler
        ' write to it.
        If pEntry Is Nothing Then
            Throw New ApplicationException("Passed entry is nothing")
        Else
            Entry = pEntry
        End If

        '-- Transcipt as Index entry
        Entry.CaseNumber = "TRANSCRIPT"
        Entry.RenumberPages = False

    End Sub

    Private Sub frmTranscript_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' SetupDisplay clears both radio buttons, so the dialog opens with no add method chosen.
        ' The page boxes show only if the entry already has ManualAdd set.
        Call SetupDisplay()
        txtDate.Focus()

    End Sub
#End Region

#Region "Event Handlers..."
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Leaving DialogResult unset keeps the dialog open so the user can correct the input.
        If Not ValidateEntry() Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub radManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radManual.CheckedChanged

        If mbLoading Then Exit Sub

        Entry.ManualAdd = radManual.Checked
        ' The start and end page boxes and their labels are visible only for manual entry, and
        ' Refresh repaints them at once.
        lblEnd.Visible = Entry.ManualAdd
        lblStart.Visible = Entry.ManualAdd

        txtStart.Visible = Entry.ManualAdd
        txtEnd.Visible = Entry.ManualAdd

        lblEnd.Refresh()
        lblStart.Refresh()
        txtStart.Refresh()
        txtEnd.Refresh()

    End Sub

    Private Sub radImport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radImport.CheckedChanged

        If mbLoading Then Exit Sub

        ' Unchecking import also runs this handler again and clears the transcript path. That
        ' includes the unchecking done below when the picker is cancelled.
        If radImport.Checked Then

            'Browse to the transcript
            Using ofd As New OpenFileDialog
                ofd.CheckPathExists = True
                ofd.Multiselect = False
                ofd.Title = "Please navigate to the transcript(.tif .doc OR .pdf only)."
                ofd.CheckFileExists = True
                ofd.InitialDirectory = "c:"

                'Found it
                If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The page count is worked out right away from the chosen file, so
                    ' TranscriptPageCount follows TranscriptPath.
                    Entry.TranscriptPath = ofd.FileName
                    DetermineTranscriptPageCount(Entry)
                Else
                    'Didn't find it
                    radImport.Checked = False
                End If

            End Using

        Else
            Entry.TranscriptPath = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Picks a counting method from the lowercased extension. An extension matching no case, or the
    ''' empty one returned for a missing file, leaves TranscriptPageCount unchanged.
    ''' </summary>
    Public Sub DetermineTranscriptPageCount(ByVal pEntry As cIndexEntry)

        'Get the path extension
        Dim sExt As String = GetExtension(pEntry.TranscriptPath).ToLower

        'Format Appropriately
        Select Case sExt

            Case "tif"

                ' Every page of a multi-page TIFF is counted, and the image is disposed once the
                ' count is read.
                Dim image As Drarivan.ImagXpressSdk.ImageX = Drarivan.ImagXpressSdk.ImageX.FromFile(IXXP, pEntry.TranscriptPath)
                pEntry.TranscriptPageCount = image.PageCount
                image.Dispose()

            Case "doc"

                Dim word As [Microsoft].Office.Interop.Word._Application = New [Microsoft].Office.Interop.Word.Application()

                Dim doc As [Microsoft].Office.Interop.Word.Document = Nothing
                Try
                Dim docs As [Microsoft].Office.Interop.Word.Documents = word.Documents
                doc = docs.Open(pEntry.TranscriptPath)

                ' Word reports the page count of the opened document.
                pEntry.TranscriptPageCount = doc.ComputeStatistics(WdStatistic.wdStatisticPages)
                Finally
                ' Closing the document and quitting inside Finally ends the Word instance even
                ' when Open or the count throws.
                If doc IsNot Nothing Then doc.Close()
                doc = Nothing

                word.Quit()
                End Try

            Case "pdf"

                If File.Exists(pEntry.TranscriptPath) Then

                    Dim reader As New StreamReader(pEntry.TranscriptPath)
                    Try
                        ' The whole file is read as text and searched for the first "/N" and first
                        ' "/T" markers.
                        Dim pdfObjects As String = reader.ReadToEnd
                        Dim IndexNumPages As Integer = pdfObjects.IndexOf("/N")
                        Dim IndexTabs As Integer = pdfObjects.IndexOf("/T")
                        ' The count is read from the text between the first "/N" and the first
                        ' "/T". For example, "/N 12 /T" gives " 12 ", which converts to 12. If
                        ' "/T" comes first, "/N" is missing or the text is not a number, the
                        ' count keeps its earlier value.
                        If IndexNumPages >= 0 AndAlso IndexTabs >= IndexNumPages Then
                            Dim testNumPages As String = pdfObjects.Substring(IndexNumPages, IndexTabs - IndexNumPages).Replace("/N", "")
                            Dim pageCount As Integer
                            If Integer.TryParse(testNumPages, pageCount) Then pEntry.TranscriptPageCount = pageCount
                        End If
                    Finally
                        ' Disposing in Finally releases the file even if the search or substring
                        ' throws.
                        reader.Dispose()
                    End Try

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Returns the text after the last dot, for example "tif" for "C:\scans\case.tif". An empty
    ''' string comes back when the file does not exist or the path ends in a dot.
    ''' </summary>
    Public Function GetExtension(ByVal pPath As String) As String

        If Not File.Exists(pPath) Then
            Return String.Empty
        End If

        Dim iIndex As Integer = pPath.LastIndexOf(".")
        If (pPath.Length - 1) > iIndex Then
            Return pPath.Substring(iIndex + 1)
        Else
            Return String.Empty
        End If

    End Function

#End Region

#Region "Display Entry..."
    Private Sub SetupDisplay()

        Try

            mbLoading = True

            lblEnd.Visible = Entry.ManualAdd
            lblStart.Visible = Entry.ManualAdd
            txtStart.Visible = Entry.ManualAdd
            txtEnd.Visible = Entry.ManualAdd

            lblEnd.Refresh()
            lblStart.Refresh()
            txtStart.Refresh()
            txtEnd.Refresh()

            'Initializes all Radio buttons to false
            For Each control As Control In Me.Controls

                ' Only radio buttons placed directly on the form are reached here, since
                ' Me.Controls does not include controls nested in containers.
                If TypeOf (control) Is RadioButton Then
                    DirectCast(control, RadioButton).Checked = False
                End If

            Next
            radManual.Checked = False
            radImport.Checked = False

        Catch ex As Exception
            ' The error is shown, and Finally still clears the loading flag so the radio handlers
            ' work afterwards.
            CourtGlobal.ShowError(ex, "")
        Finally
            mbLoading = False
        End Try

    End Sub
#End Region

#Region "Validation..."
    Private Sub txtDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating

        Dim dt As DateTime = Nothing

        ' A date that does not parse cancels the focus change, so the user cannot leave the box
        ' until it holds a date. A valid date sets both the item date and the docket date.
        If Not DateTime.TryParse(txtDate.Text, dt) Then
            MessageBox.Show("Please enter a valid date.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
            txtDate.Focus()
        Else
            Entry.ItemDate = dt
            Entry.CaseDocketDate = dt
        End If

    End Sub

    Private Sub txtText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtText.Validating

        ' The text is copied each time the box loses focus, with no check on its content.
        Entry.Text = txtText.Text

    End Sub

    Private Function ValidateEntry() As Boolean

        ' Both checks run, and each shows its own message. True means a method was chosen and, for
        ' manual entry, both page boxes parse as integers; any pair of integers passes.
        ValidateEntry = True

        'Check to ensure that they indicated a preference.
        If Not radManual.Checked AndAlso Not radImport.Checked Then
            MessageBox.Show("Please indicate how the transcript will be added.", "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ValidateEntry = False
        End If

        If radManual.Checked Then

            Dim st As Integer = 0
            Dim ed As Integer = 0

            If (Not Integer.TryParse(txtStart.Text, st)) OrElse (Not Integer.TryParse(txtEnd.Text, ed)) Then
                MessageBox.Show("Please supply valid start and end pages for the transcript.", "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ValidateEntry = False
            End If

        End If

    End Function

#End Region

End Class
