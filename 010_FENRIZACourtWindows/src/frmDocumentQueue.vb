' Lists the current user's unsigned queued judge warrants, shows the opened warrant's template and
' docket image, and signs it by saving a document produced by Printing.PrintToFile over the
' docket's document image. The constructor loads the user party before SetupDisplay checks its
' signature, then LoadItems fills the left panel. Opening a queue item sets _current and
' _selectedItem, which every signing path needs; pad and file signing first import a signature
' into _user and then run the on-file path. After the first signing the judge decides whether the
' signature is kept for the session; if not, it is reset to the blank image and saved after each
' signing.
Imports System.Collections.Specialized
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class frmDocumentQueue

#Region " Private Variables "

    Private _ucImage As ucImage
    Private _ucTemplate As ucQueueWarrantTemplate
    ''' <summary>
    ''' Warrant of the most recently opened item; signing, viewing the case and LoadImage all read
    ''' it.
    ''' </summary>
    Private _current As cQueueJudgeWarrant
    Private _user As cParty
    Private _selectedItem As ucQueueItem
    ''' <summary>
    ''' When False, the user's signature is reset to the blank image and saved after every signing.
    ''' </summary>
    Private _saveSignature As Boolean
    ''' <summary>
    ''' Set once the judge has answered the save-signature question, so it is asked at most once per
    ''' form instance.
    ''' </summary>
    Private _saveSignatureFlag As Boolean

#End Region

#Region "Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _user = New cParty(Globals.Database, Globals)
        ' Must load before SetupDisplay, which reads this party's Signature.
        _user.Load(Globals.Database.CurrentUser.PartyID)

        SetupDisplay()
        LoadItems()

    End Sub

#End Region

#Region "Private Methods"

    Private Sub SetupDisplay()

        ' Created without images; LoadImage supplies the collection when an item is opened.
        _ucImage = New ucImage(Nothing)
        _ucImage.Dock = DockStyle.Fill
        sc.Panel2.Controls.Add(_ucImage)

        ' Signing from the signature on file stays disabled until a real signature exists. The blank
        ' signature is stored as the bytes that ImportSignature makes of the blank image.
        Dim blankSignature As New cParty(Globals.Database, Globals)
        blankSignature.ImportSignature(My.Resources.party_signature_blank)
        ' SequenceEqual compares contents, so a stored blank signature counts the same as having
        ' none.
        If (_user.Signature Is Nothing) OrElse (_user.Signature.SequenceEqual(blankSignature.Signature)) Then
            utmMain.Tools("signfromonfile").SharedProps.Enabled = False
        End If

    End Sub

    Private Sub LoadItems()

        scLeft.Panel1.SuspendLayout()
        scLeft.Panel1.Controls.Clear()

        Dim ucItem As ucQueueItem
        For Each jw As cQueueJudgeWarrant In _user.QueueJudgeWarrants
            ' Only unsigned warrants are listed; LoadItems runs only from the constructor, so
            ' items signed later stay in the list with a check icon.
            If Not jw.SignatureComplete Then
                ucItem = New ucQueueItem(jw)
                AddHandler ucItem.ItemOpened, AddressOf ItemOpened
                AddHandler ucItem.ItemOpened_Complete, AddressOf ItemOpened_Complete
                ucItem.Dock = DockStyle.Top
                scLeft.Panel1.Controls.Add(ucItem)
            End If
        Next

        scLeft.Panel1.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Suspends the left panel's layout and sets the wait cursor; only ItemOpened_Complete resumes
    ''' the layout.
    ''' </summary>
    Private Sub ItemOpened(sender As ucQueueItem, e As EventArgs)

        Application.UseWaitCursor = True

        scLeft.Panel1.SuspendLayout()

        Me._selectedItem = sender

        ' close all open queue items
        Dim ucItem As ucQueueItem
        ' Casts every control in the panel to ucQueueItem, which holds because LoadItems adds
        ' nothing else there.
        For Each ucItem In scLeft.Panel1.Controls
            ' Compared by gID so the item just opened stays open while the others close.
            If ucItem.QueueJudgeWarrant.gID <> sender.QueueJudgeWarrant.gID Then
                If ucItem.IsOpen Then
                    ucItem.Close()
                End If
            End If

            ' Updates icons for warrants signed since the list was built.
            If ucItem.QueueJudgeWarrant.SignatureComplete Then
                ucItem.picIcon.Image = My.Resources.Document_Check_32
            End If
        Next

        ' display warrant template
        If _ucTemplate Is Nothing Then
            _ucTemplate = New ucQueueWarrantTemplate(sender.QueueJudgeWarrant)
            _ucTemplate.Dock = DockStyle.Fill
            scLeft.Panel2.Controls.Add(_ucTemplate)
        Else
            _ucTemplate.QueueJudgeWarrant = sender.QueueJudgeWarrant
        End If

        Me._current = sender.QueueJudgeWarrant

        LoadImage()

    End Sub

    Private Sub LoadImage()

        Application.UseWaitCursor = True

        Dim lst As New ListDictionary()
        ' The key joins the docket's table name and CaseDocketID with "|", so a docket with
        ' CaseDocketID 42 gets the table name followed by "|42"; SelectImage below is given ID
        ' instead.
        lst.Add(Me._current.CaseDocket.GetTableName & "|" & Me._current.CaseDocket.CaseDocketID.ToString, Me._current.CaseDocket)
        _ucImage.TheImageCollection = lst
        _ucImage.SelectImage(Me._current.CaseDocket.GetTableName, Me._current.CaseDocket.ID.ToString, 1, 1, False, 1)

        ' This also ends the wait cursor set by ItemOpened before ItemOpened_Complete runs.
        Application.UseWaitCursor = False

    End Sub

    Private Sub ItemOpened_Complete(sender As Object, e As EventArgs)

        scLeft.Panel1.ResumeLayout()
        Application.UseWaitCursor = False

    End Sub

    Private Sub utmMain_ToolClick(sender As Object, e As ToolClickEventArgs) Handles utmMain.ToolClick

        ' The "print" key is matched but does nothing.
        Select Case e.Tool.Key
            Case "viewcase"
                ' Viewing needs an opened warrant with a positive CaseID.
                If Not Me._current Is Nothing AndAlso Me._current.CaseID > 0 Then
                    HandleToMainForm.OpenSingleCase(Me._current.CaseID)
                End If
            Case "signfromfile"
                SignDocument_FromFile()
            Case "fromsignpad"
                SignDocument_SignPad()
            Case "signfromonfile"
                SignDocument_FromOnFile()
            Case "print"
        End Select


    End Sub

    Private Sub SignDocument_SignPad()

        ' Signing runs only when a signature was actually imported, so cancelling the pad leaves
        ' the warrant unsigned.
        Dim hasImportedSignature As Boolean = Me.ImportSignature(True)

        If hasImportedSignature Then
            SignDocument_FromOnFile()
        End If

    End Sub

    Private Sub SignDocument_FromFile()

        Dim hasImportedSignature As Boolean = Me.ImportSignature(False)

        If hasImportedSignature Then
            SignDocument_FromOnFile()
        End If

    End Sub

    ''' <summary>
    ''' Expects an opened item; without one the judge is told to open a document first. Any
    ''' exception is logged rather than shown to the judge.
    ''' </summary>
    Private Sub SignDocument_FromOnFile()

        ' Also covers pad and file signing, which reach here after importing a signature.
        If Me._current Is Nothing OrElse Me._selectedItem Is Nothing Then
            MessageBox.Show("Please open a document from the queue before signing.", "Sign Document", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Application.UseWaitCursor = True

        Try

            Dim newStream As System.IO.Stream = Nothing
            ' The warrant's creator supplies data for the printed document and receives the
            ' notification.
            Dim u As New cParty(Globals.Database, Globals)
            u.Load(Me._current.CreateByUserID)

            Dim q As cQuery = Me._current.Query
            Dim items As New List(Of FENRIZABaseClassItem)
            items.Add(Me._current.CaseProcessAction.ToBaseItem)
            items.Add(u.ToBaseItem)

            ' When printing fails nothing is saved or marked signed, but the save-signature prompt
            ' and blank reset below still run.
            If Printing.PrintToFile(q, items.ToArray, newStream) Then

                ' get the document object
                Dim doc As cDocument = Me._current.CaseDocket.Documents(0).Items(0)

                ' make sure we have an original image at this point in case of a rip stop
                Try
                    ' A failed backup is logged and does not stop the signed image from being
                    ' saved.
                    doc.CreateOriginalImage()
                Catch ex As Exception
                    LogMessage("Could not create original image for backup", ex, TraceEventType.Error)
                End Try

                doc.SaveImage(newStream, True, 0, True, "", True, True)

                ' The warrant is marked complete only after the signed image has been saved.
                Me._current.SignatureComplete = True
                Me._current.ModifyByUserID = Globals.Database.CurrentUser.PartyID
                Me._current.ModifyDate = Globals.Database.GetCurrentDateTime()
                Me._current.Save()

                Me._selectedItem.picIcon.Image = My.Resources.Document_Check_32
                Me._selectedItem.Refresh()

                ' send notification
                Dim pn As cPartyNotification = u.PartyNotifications.CreateNewNoAdd()
                pn.CaseID = Me._current.CaseID
                pn.CreateDate = Globals.Database.GetCurrentDateTime()
                pn.CreateByUserID = Globals.Database.CurrentUser.PartyID
                pn.NotificationTitle = String.Concat(Me._current.CaseProcessAction.ProcessActionTypeDescription, " - Signed.")
                ' For a process action type T with description D, the text is "Process Action (T -
                ' D has been signed by judge."
                pn.NotificationMessage = String.Format("Process Action ({0} - {1} has been signed by judge.", Me._current.CaseProcessAction.ProcessActionType, Me._current.CaseProcessAction.ProcessActionTypeDescription)
                pn.NotificationSeverity = SharedConstants.SeverityNotificationType.Normal
                pn.PartyID = u.PartyID
                pn.Save()

            End If

            If Not Me._saveSignatureFlag Then
                If MessageBox.Show("Would you like to save your signature for signing further documents for this session?", "Save Signature", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Me._saveSignatureFlag = True
                    Me._saveSignature = True
                    ' Enables on-file signing even when SetupDisplay disabled it for a missing or
                    ' blank signature.
                    Me.utmMain.Tools("signfromonfile").SharedProps.Enabled = True
                Else
                    Me._saveSignatureFlag = True
                    Me._saveSignature = False
                End If
            End If

            If Not Me._saveSignature Then
                ' Storing the blank image again makes SetupDisplay treat the user as having no
                ' signature next time.
                _user.ImportSignature(My.Resources.party_signature_blank)
                _user.Save()
            End If

            ' Reloads the docket so the viewer shows the newly saved image.
            LoadImage()

        Catch ex As Exception
            LogMessage("Error in queue signing document process.", ex, TraceEventType.Error)
        Finally
            Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only after a signature has been imported into _user; a cancelled dialog, a null
    ''' pad signature, an empty or missing file name, or an exception (shown through ShowError) all
    ''' give False.
    ''' </summary>
    Private Function ImportSignature(fromPad As Boolean) As Boolean

        Try

            If fromPad Then

                Using frmSig As New frmSignature
                    If frmSig.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        If Not frmSig.Signature Is Nothing Then
                            Me._user.ImportSignature(frmSig.Signature)
                            Return True
                        End If
                    End If
                End Using

            Else
                Dim signatureFile As String = String.Empty

                Using dlg As New OpenFileDialog
                    dlg.Title = "Choose Signature File"
                    dlg.InitialDirectory = "c:\"
                    dlg.Multiselect = False

                    If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        If dlg.FileName.Length > 0 Then
                            If IO.File.Exists(dlg.FileName) Then
                                Me._user.ImportSignature(dlg.FileName)
                                Return True
                            End If
                        End If
                    End If
                End Using
            End If

        Catch ex As Exception
            ShowError(ex)
            Return False
        End Try

    End Function

    Private Sub ViewCase()

        HandleToMainForm.OpenSingleCase(Me._current.CaseID)

    End Sub

    Private Sub _Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' Assumes the form is hosted in a frmMain MDI parent.
        Dim mdiTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = CType(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)

        If Not mdiTab Is Nothing Then
            ' The tab image is set only once, while the tab has none.
            If mdiTab.Settings.TabAppearance.Image Is Nothing Then
                mdiTab.Settings.TabAppearance.Image = My.Resources.Reports_24
            End If
        End If

    End Sub

    ''' <summary>
    ''' Disposes the controls and warrant this form holds, each only when it was ever set.
    ''' </summary>
    Private Sub frmDocumentQueue_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' clear the signature from the user so we are not poluting his object at all
        _user.ClearSignature()

        If Not _ucImage Is Nothing Then
            _ucImage.Dispose()
        End If

        If Not _ucTemplate Is Nothing Then
            _ucTemplate.Dispose()
        End If

        If Not _current Is Nothing Then
            _current.Dispose()
        End If

        If Not _selectedItem Is Nothing Then
            _selectedItem.Dispose()
        End If

    End Sub

#End Region

End Class
