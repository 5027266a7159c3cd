' Hosts a ucImage viewer in a modal dialog where the user picks the image class, document and page
' an image operation should target, then hands the choice back through ImageObject, DocSeq,
' PageSeq and the possibly revised ActionMode and ReplaceMode. The constructor keeps the caller's
' ListDictionary and builds the viewer from it. Load binds the combo from that same dictionary,
' preselects the first entry with a positive ClassID and shows its case number; after that, combo
' changes and case searches drive the viewer. OK validates the choice through ConfirmChoices or,
' in e-record mode, demands the last page and a stamping confirmation, which FormClosing also
' enforces for every other close.
Option Compare Binary
Option Explicit On
Option Strict On

Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Text
Imports System.Collections.Specialized

Public Class frmImageControl
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Public Enum eSelectMode
        Document
        Page
        None
    End Enum

    ''' <summary>
    ''' Both modes are set by the constructor and can be rewritten by ConfirmChoices, so callers
    ''' should read ActionMode and ReplaceMode after the dialog closes rather than reuse the values
    ''' they passed in.
    ''' </summary>
    Private _ActionMode As ucImage.eActionMode = ucImage.eActionMode.None
    Private _ReplaceMode As ucImage.eReplaceMode = ucImage.eReplaceMode.None
    ''' <summary>
    ''' The same ListDictionary object the caller passed in, not a copy, so the Clear and Add calls
    ''' in butSearch_Click change the caller's collection too.
    ''' </summary>
    Private colImageClasses As ListDictionary
    ''' <summary>
    ''' Backing array for cboParents, filled by BindCombo; a combo index maps directly to a position
    ''' here, which cboParents_SelectedValueChanged relies on.
    ''' </summary>
    Private aryImageClasses() As IImageClass = Nothing
    Private _ImageControl As ucImage = Nothing
    ''' <summary>
    ''' True only while Load runs, so that binding the combo does not trigger a second SelectImage
    ''' through the SelectedValueChanged handler.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' Outputs read by the caller after the dialog closes; they are filled by butOK_Click, or by
    ''' FormClosing when an e-record close is confirmed there.
    ''' </summary>
    Public ImageObject As IImageClass = Nothing
    Public DocSeq As Int32 = 0
    Public PageSeq As Int32 = 0
    ''' <summary>
    ''' Private, so outside code has to use the constructor that supplies the collection and modes.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByRef pcolImageClasses As ListDictionary,
                   ByRef peActionMode As ucImage.eActionMode,
                   ByRef peReplaceMode As ucImage.eReplaceMode)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _ActionMode = peActionMode
        _ReplaceMode = peReplaceMode
        colImageClasses = pcolImageClasses
        ' Runs while the restamp flag still holds its default False, so the viewer starts without
        ' the option until the property setter below turns it on.
        CreateImageControl()
    End Sub
    Public ReadOnly Property ActionMode() As ucImage.eActionMode
        Get
            Return _ActionMode
        End Get
    End Property
    Public ReadOnly Property ReplaceMode() As ucImage.eReplaceMode
        Get
            Return _ReplaceMode
        End Get
    End Property
    Public ReadOnly Property ImageControl() As ucImage
        Get
            Return _ImageControl
        End Get
    End Property

    ''' <summary>
    ''' Setting True is pushed straight into an existing viewer, and CreateImageControl copies the
    ''' flag into each replacement viewer; setting False is not pushed to the current viewer.
    ''' </summary>
    Public Property ProvideRestampeRecordOption() As Boolean
        Set(value As Boolean)
            _provideRestampeRecordOption = value
            If _provideRestampeRecordOption AndAlso _ImageControl IsNot Nothing Then
                _ImageControl.ProvideRestampeRecordOption = True
            End If
        End Set
        Get
            Return _provideRestampeRecordOption
        End Get
    End Property
    Private _provideRestampeRecordOption As Boolean = False
    ''' <summary>
    ''' Set by butOK_Click after the user confirms stamping, so the close that follows does not ask
    ''' the same question again in FormClosing.
    ''' </summary>
    Private _ConfirmedERecordStamped As Boolean = False

    ''' <summary>
    ''' Handles every close, including those started by butOK_Click and butCancel_Click setting
    ''' DialogResult, so in e-record mode even Cancel is refused until the last page is showing.
    ''' </summary>
    Private Sub frmImageControl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If _ImageControl IsNot Nothing AndAlso _ImageControl.CurrentDocument IsNot Nothing Then
            If _provideRestampeRecordOption Then
                ' In e-recording mode the dialog only closes once the current page is the last
                ' one, i.e. its page (the viewer page for TIF files) equals the page count of the
                ' first document (e.g. page 5 of 5); otherwise the close is cancelled.
                Dim iPage As Int32 = Me._ImageControl.CurrentDocument.PageSequence
                If Me._ImageControl.CurrentDocument.eDocumentExtension = eImageType.eTIF Then iPage = Me._ImageControl.CurrentPage
                If iPage <> _ImageControl.CurrentImageClass.Documents(1).Count Then
                    MessageBox.Show("All pages must be reviewed before closing screen.  Please view all pages to ensure the recording stamp has been applied.", "All Pages Not Reviewed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                Else
                    ' Reached only when closing by another route than a confirmed OK; a Yes here
                    ' fills the same outputs butOK_Click would, so the caller still gets a
                    ' selection.
                    If Not _ConfirmedERecordStamped Then
                        Dim resp = MessageBox.Show("Are all pages stamped with the e-record stamp?", "Confirm Pages Stamped", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If resp = System.Windows.Forms.DialogResult.Yes Then
                            Me.ImageObject = Me._ImageControl.CurrentImageClass
                            Me.DocSeq = Me._ImageControl.CurrentDocument.DocumentSequence
                            Me.PageSeq = iPage
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Else
                            ' ver 2.2.14.1 12/20/11 fix form closing event (set to Cancel)
                            e.Cancel = True
                        End If
                    End If
                End If
            End If
            ' The image stream is released only when the close goes ahead, so a refused close
            ' leaves the viewer still showing its page.
            If Not e.Cancel Then _ImageControl.CurrentDocument.DisposeOfImageStream()
        End If
    End Sub
    Private Sub frmImageControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mbLoading = True
            ' NewDocument and Append share a caption, and Replace picks its caption by
            ' ReplaceMode; InsertBefore and None keep the caption set in the designer.
            Select Case _ActionMode
                Case ucImage.eActionMode.NewDocument, ucImage.eActionMode.Append

                    Me.Text = "Please select the document you wish to modify"

                Case ucImage.eActionMode.Replace
                    Select Case _ReplaceMode
                        Case ucImage.eReplaceMode.ReplaceAll
                            Me.Text = "Please select the document you wish to modify"

                        Case ucImage.eReplaceMode.ReplacePage
                            Me.Text = "Please select the page of the document you wish to modify"

                    End Select
                Case ucImage.eActionMode.InsertBefore

            End Select
            ' Setting the DataSource here can raise SelectedValueChanged, which mbLoading silences
            ' so that only the explicit SelectImage below runs.
            Me.BindCombo(colImageClasses)
            'searching for the first selectable Image Class to show as default
            Dim oSelectedClass As IImageClass = Nothing

            If Me.colImageClasses.Count > 0 Then
                ' Uses the same filter as BindCombo, so the preselected class is also the first
                ' combo item.
                For Each ocls As Object In colImageClasses.Values
                    Dim oCandidate As IImageClass = TryCast(ocls, IImageClass)
                    If oCandidate IsNot Nothing AndAlso oCandidate.ClassID > 0 Then
                        oSelectedClass = oCandidate
                        Exit For
                    End If
                Next

                Dim oCurrentClass As FENRIZA.SharedRemoting.FENRIZABaseClassItem = Nothing

                ' When no class qualified, oSelectedClass is Nothing, TypeOf returns False, and
                ' the text falls through to "Case Not Assigned".
                If TypeOf oSelectedClass Is IImageParent Then
                    oCurrentClass = TryCast(oSelectedClass, IImageParent).ImageParent
                End If
                If oCurrentClass IsNot Nothing Then
                    ' Climbs ImageParent links until it reaches a cCase, for example from a docket
                    ' up to its owning case, and shows that case's CaseNumber.
                    Do
                        If TypeOf oCurrentClass Is cCase Then Exit Do
                        oCurrentClass = TryCast(oCurrentClass, IImageParent).ImageParent
                    Loop

                    txtCaseNumber.Text = CType(oCurrentClass, cCase).CaseNumber
                Else
                    txtCaseNumber.Text = "Case Not Assigned"
                End If
            End If ' Me.colImageClasses.count>0

            If Not oSelectedClass Is Nothing Then
                _ImageControl.SelectImage(oSelectedClass.ClassGetTableName, oSelectedClass.ClassID.ToString, 1, 1, False, 0)
            ElseIf _ImageControl.TheImageCollection.Count > 0 Then
                Dim pclass = CType(_ImageControl.CurrentImageClass, FENRIZABaseClassItem)
                _ImageControl.SelectImage(pclass.GetTableName, pclass.ID.ToString, 1, 1, False, 0)
            End If
            mbLoading = False
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    Private Sub AddeRestampeRecordOption()
    End Sub
    Private Sub CreateImageControl()
        Try

            ' Order matters: release the old document's stream, detach the old viewer from the
            ' panel, dispose it, and only then add a new viewer built on the current
            ' colImageClasses.
            Dim oOldControl As ucImage = _ImageControl
            If oOldControl IsNot Nothing AndAlso oOldControl.CurrentDocument IsNot Nothing Then oOldControl.CurrentDocument.DisposeOfImageStream()
            pnlControl.Controls.Clear()
            If oOldControl IsNot Nothing Then oOldControl.Dispose()

            _ImageControl = New ucImage(Me.colImageClasses)
            _ImageControl.Name = "ucImage"
            _ImageControl.Dock = System.Windows.Forms.DockStyle.Fill

            Me._ImageControl.utmMain.Tools("ccImages").SharedProps.Visible = True
            ' ver 2.2.1.0 11/28/11 add new Scan function - to provide restamp record option  (only works for new scanning, no update for importing)
            _ImageControl.ProvideRestampeRecordOption = ProvideRestampeRecordOption
            pnlControl.Controls.Add(_ImageControl)

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Only entries that are IImageClass with ClassID above zero are kept, in dictionary order; for
    ''' values A (ClassID 5), a non-image object, B (ClassID 0) and C (ClassID 9), the combo gets
    ''' [A, C].
    ''' </summary>
    Private Sub BindCombo(ByVal pCol As ListDictionary)
        Try
            ' These three lines leave the array as Nothing, so the loop starts from empty; if
            ' nothing qualifies, the combo is bound to Nothing.
            ReDim aryImageClasses(0)
            aryImageClasses(0) = Nothing
            aryImageClasses = Nothing
            For Each oItem As Object In colImageClasses.Values
                Dim ocls As IImageClass = TryCast(oItem, IImageClass)
                If ocls Is Nothing OrElse ocls.ClassID <= 0 Then Continue For
                If aryImageClasses Is Nothing Then
                    ReDim aryImageClasses(0)
                    aryImageClasses(0) = ocls
                Else
                    Dim iUBound = aryImageClasses.GetUpperBound(0)
                    ' Grows the array by one slot per accepted item, keeping the earlier entries.
                    ReDim Preserve aryImageClasses(iUBound + 1)
                    aryImageClasses(iUBound + 1) = ocls
                End If
            Next
            Me.cboParents.DisplayMember = "DisplayText"
            Me.cboParents.ValueMember = "ClassID"
            Me.cboParents.DataSource = aryImageClasses
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub butOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOK.Click
        Try
            Me.ImageObject = Me._ImageControl.CurrentImageClass
            ' TIF documents take their page from the viewer's current page, and other types from
            ' the document's PageSequence; with no document open, both outputs default to 1.
            If Me._ImageControl.CurrentDocument IsNot Nothing Then
                Me.DocSeq = Me._ImageControl.CurrentDocument.DocumentSequence
                If Me._ImageControl.CurrentDocument.eDocumentExtension = eImageType.eTIF Then
                    Me.PageSeq = Me._ImageControl.CurrentPage
                Else
                    Me.PageSeq = Me._ImageControl.CurrentDocument.PageSequence
                End If
            Else
                DocSeq = 1
                PageSeq = 1
            End If
            If _provideRestampeRecordOption Then
                ' Exiting without setting DialogResult keeps the dialog open so the user can page
                ' on to the last page.
                If Me.PageSeq <> Me.ImageObject.Documents(1).Count Then
                    MessageBox.Show("All pages must be reviewed before closing screen.  Please view all pages to ensure the recording stamp has been applied.", "All Pages Not Reviewed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Dim resp = MessageBox.Show("Are all pages stamped with the e-record stamp?", "Confirm Pages Stamped", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If resp = System.Windows.Forms.DialogResult.Yes Then
                        _ConfirmedERecordStamped = True
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Else
                        Exit Sub
                    End If
                End If
            Else
                ' A Cancel result from ConfirmChoices closes the dialog as cancelled, and any mode
                ' change it made is left for the caller to read.
                Me.DialogResult = ConfirmChoices(Me.ImageObject, Me.DocSeq, Me.PageSeq)
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Try
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    Private Sub butSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' The case is looked up from whatever is typed in the case number box, and the
            ' load-time case number can be replaced by the user.
            Dim oCase As cCase = Globals.OpenGlobalCase(Me.txtCaseNumber.Text)
            If oCase Is Nothing Then
                MessageBox.Show("No case found", "No Case Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            colImageClasses.Clear()
            For Each odck As cCaseDocket In oCase.CaseDockets
                ' Each docket is keyed as its table name, a pipe, then its ID; a docket with
                ' CaseDocketID 42 gets its table name followed by "|42".
                Me.colImageClasses.Add(String.Concat(odck.GetTableName, "|", odck.CaseDocketID.ToString), odck)
            Next
            ' The viewer is rebuilt before the combo is rebound, so it reads the refilled
            ' collection; mbLoading is False here, so rebinding can select the first docket
            ' through the combo handler.
            CreateImageControl()

            Me.BindCombo(colImageClasses)
            Globals.CloseGlobalCase(oCase, False)
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Function ConfirmChoices(ByRef pcImageClass As IImageClass, ByVal piDocSeq As Integer, ByVal piPageSequence As Integer) As System.Windows.Forms.DialogResult
        Dim retResult As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.Cancel
        If _provideRestampeRecordOption Then
            Return System.Windows.Forms.DialogResult.OK
        End If
        Try
            ' A DocSeq of 0 is treated as document 1 before the existence checks below.
            If piDocSeq = 0 Then piDocSeq = 1
            Select Case Me._ActionMode

                Case ucImage.eActionMode.Append
                    ' Append and Replace aimed at a document sequence that has no images quietly
                    ' become NewDocument with no replace mode and still return OK.
                    If pcImageClass.Documents(0).Count(piDocSeq) = 0 Then
                        'If doc does not exist
                        _ActionMode = ucImage.eActionMode.NewDocument
                        _ReplaceMode = ucImage.eReplaceMode.None
                    End If
                    retResult = System.Windows.Forms.DialogResult.OK

                Case ucImage.eActionMode.NewDocument
                    If pcImageClass.Documents(0).Count(piDocSeq) > 0 Then
                        ' doc exists
                        Dim sbMessage As New StringBuilder
                        sbMessage.Append("You had chosen to make a new document but the ")
                        ' Builds a readable noun from the table name by removing "tbl" and "Case",
                        ' so a name of tblCaseDocket would read Docket.
                        sbMessage.Append(String.Concat(pcImageClass.ClassGetTableName.Replace("tbl", "").Replace("Case", ""), " you have selected"))
                        sbMessage.Append(" already has images." & vbLf)
                        sbMessage.Append("Please choose what action you would like to take instead" & vbLf)
                        sbMessage.Append("(Cancelling will cancel the entire image operation.)")

                        Dim newfrm As New frmSelectMode(sbMessage.ToString)
                        ' Accepting frmSelectMode adopts whatever modes the user picked there;
                        ' declining clears ImageObject and cancels the whole operation.
                        If newfrm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            _ActionMode = newfrm.ChangedActionMode
                            _ReplaceMode = newfrm.ChangedReplaceMode
                            retResult = System.Windows.Forms.DialogResult.OK
                        Else
                            Me.ImageObject = Nothing
                            retResult = System.Windows.Forms.DialogResult.Cancel
                        End If
                    Else
                        retResult = System.Windows.Forms.DialogResult.OK
                    End If

                Case ucImage.eActionMode.Replace
                    If pcImageClass.Documents(0).Count(piDocSeq) = 0 Then
                        'If doc does not exist
                        _ActionMode = ucImage.eActionMode.NewDocument
                        _ReplaceMode = ucImage.eReplaceMode.None
                    End If
                    retResult = System.Windows.Forms.DialogResult.OK

                ' InsertBefore has no case, so it and None both return the initial Cancel; an
                ' exception also returns Cancel unless a result was already set.
                Case ucImage.eActionMode.None
                    retResult = System.Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return retResult
    End Function
    Private Sub cboParents_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParents.SelectedValueChanged
        Try

            If mbLoading Then Exit Sub
            If Me.cboParents.SelectedIndex < 0 Then Exit Sub
            ' Indexes the bound array by SelectedIndex rather than reading SelectedValue, relying
            ' on BindCombo's array order matching the combo order.
            Dim oIClass As IImageClass = CType(cboParents.DataSource, IImageClass())(CInt(Me.cboParents.SelectedIndex))
            If Not oIClass Is Nothing Then
                ' Unlike the calls in Load, the fifth argument here is True, marking the selection
                ' as made from the combo.
                _ImageControl.SelectImage(oIClass.ClassGetTableName, oIClass.ClassID.ToString, 1, 1, True, 0)
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

End Class
