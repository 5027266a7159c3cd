' Lets the user preview a case's dockets in a read-only grid, select one or more, and copy their
' document images onto the current status docket of one case process action. The constructor
' stores the case, looks up the action by ID and keeps the warrant docket IDs. It then builds a
' horizontal split: instructions and the attach button on top, the docket grid below. The button
' orders the selected dockets by the configured scan docket codes, copies each document's current
' and original images, runs the warrant number stamp check, applies any configured finalize
' status, saves the action and closes. DisposeAllOfThisJunk releases the built controls and
' references when the caller is done.
Imports FENRIZA.Abstract.Interfaces
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting

Public Class frmAttachCurrentWarrantImage
    'Private Fields
    Private _splitter As SplitContainer
    Private _ucCaseDocketGridControl As ucCaseDocketGridControl = Nothing
    Private _Case As cCase = Nothing
    Private _CaseProcessAction As cCaseProcessAction = Nothing
    ''' <summary>
    ''' Docket IDs handed to the grid as its warrant docket IDs; it holds the constructor's own List
    ''' instance, not a copy.
    ''' </summary>
    Private _warrantCaseDocketIdList As List(Of Integer) = Nothing

    'Properties
    Public Property CaseObject() As cCase
        Get
            CaseObject = _Case
        End Get
        Set(ByVal Value As cCase)
            ' Replacing the case saves the previous one first; the constructor's assignment skips
            ' this because the field still holds Nothing.
            If _Case IsNot Nothing Then
                _Case.Save()
            End If

            _Case = Value
        End Set
    End Property


    Public Property CaseProcessAction() As cCaseProcessAction
        Get
            CaseProcessAction = _CaseProcessAction
        End Get
        Set(ByVal Value As cCaseProcessAction)
            _CaseProcessAction = Value
        End Set
    End Property

    'Constructors
    Public Sub New(ByRef pcCase As cCase, _
                    ByVal iCaseProcessActionID As Integer, _
                    ByVal lCaseDocketIDs As List(Of Integer))

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CaseObject = pcCase
        ' pcCase must not be Nothing, and iCaseProcessActionID must be a key in its
        ' CaseProcessActions collection.
        Me.CaseProcessAction = pcCase.CaseProcessActions.Item(iCaseProcessActionID)
        _warrantCaseDocketIdList = lCaseDocketIDs
        ' SetupDisplay needs the case and the docket IDs, so it must run after both are assigned.
        Call SetupDisplay()
    End Sub

    Private Sub SetupDisplay()

        ' ShowDockets must run first because it creates _splitter, which PositionDisplayItems
        ' uses.
        Call ShowDockets()
        Call PositionDisplayItems()

    End Sub

    Private Sub PositionDisplayItems()
        ' Centres the button horizontally; with a form width of 1024 and a button width of 200,
        ' Left = (1024 - 200) / 2 = 412.
        Me.btnAttachImage.Left = (Me.Width - Me.btnAttachImage.Width) / 2

        ' Keeps the top pane at the height set in ShowDockets, so the user cannot drag the
        ' divider.
        Me._splitter.IsSplitterFixed = True
    End Sub
    Private Sub ShowDockets()
        Me.BackColor = Color.AliceBlue

        Me.Size = New System.Drawing.Size(1024, 935)

        Dim panel1 As New Panel
        Me.lblAttachInstructions.Text = "Preview docket images below, then click on ""Select and Attach Image"" to attach the selected docket image to the associated case process action entry."
        lblAttachInstructions.AutoEllipsis = True
        ' The label and the button move from the form into panel1, which is then placed in the
        ' splitter's top pane.
        Me.Controls.Remove(Me.lblAttachInstructions)
        panel1.Controls.Add(Me.lblAttachInstructions)
        Me.btnAttachImage.Text = "Select and Attach Image"
        Me.btnAttachImage.Visible = True
        Me.btnAttachImage.Enabled = True
        Me.btnAttachImage.AutoSize = True
        Me.Controls.Remove(Me.btnAttachImage)
        panel1.Controls.Add(Me.btnAttachImage)
        ' The splitter and the grid control are built only once; later calls reuse them.
        If Me._splitter Is Nothing Then
            Me._splitter = New SplitContainer
            Me._splitter.Orientation = Orientation.Horizontal
            Me._splitter.SplitterWidth = 5
        End If

        If Me._ucCaseDocketGridControl Is Nothing Then
            ' Built for the current case and set read-only: no editing, no adding and no changes
            ' to the image. The form only previews and selects.
            Me._ucCaseDocketGridControl = New ucCaseDocketGridControl(Me._Case)
            Me._ucCaseDocketGridControl.CaseDocketGrid.WarrantCaseDocketIDs = Me._warrantCaseDocketIdList
            Me._ucCaseDocketGridControl.ShowDisburseFundsOnly = False
            Me._ucCaseDocketGridControl.ImageControl.ReadOnly = True
            Me._ucCaseDocketGridControl.PreventChanges = True
            Me._ucCaseDocketGridControl.CaseDocketGrid.AllowEditing = False
            Me._ucCaseDocketGridControl.CaseDocketGrid.AllowAddNew = False
            Me._ucCaseDocketGridControl.CaseDocketGrid.ShowRegistryFlagColumn = False
            Me._ucCaseDocketGridControl.Visible = True
        Else
            ' On a repeat call the existing grid control is refreshed with the current case rather
            ' than rebuilt.
            Me._ucCaseDocketGridControl.RefreshControl(Me._Case)
        End If

        If Not Me._splitter.Panel1.Controls.Contains(panel1) Then
            panel1.Dock = DockStyle.None
            Me.Controls.Remove(panel1)
            Me._splitter.Panel1.Controls.Add(panel1)
            panel1.Dock = DockStyle.Fill
        End If

        If Not Me._splitter.Panel2.Controls.Contains(Me._ucCaseDocketGridControl) Then
            Me._splitter.Panel2.Controls.Add(Me._ucCaseDocketGridControl)
            Me._ucCaseDocketGridControl.Dock = DockStyle.Fill
        End If

        If Not Me.Controls.Contains(Me._splitter) Then
            Me.Controls.Add(Me._splitter)
            Me._splitter.Visible = True
            Me._splitter.Dock = DockStyle.Fill
            ' Sets the top pane to 95 pixels, which holds the instructions and the attach button.
            Me._splitter.SplitterDistance = 95
        End If

        Me.Text = "Attach Image to Case Process Action"
    End Sub

    ''' <summary>
    ''' Public teardown for the caller. It disposes the splitter and the grid control, drops the
    ''' case and action references and detaches the form from its MDI parent.
    ''' </summary>
    Public Sub DisposeAllOfThisJunk()
        'Destructors
        DisposeSplitter()
        Dispose_ucCaseDocketGridControl()

        Me._Case = Nothing
        Me._CaseProcessAction = Nothing

        If Me._warrantCaseDocketIdList IsNot Nothing Then
            ' Clear empties the same List instance the constructor received, so the caller's list
            ' is emptied as well.
            Me._warrantCaseDocketIdList.Clear()
        End If
        Me._warrantCaseDocketIdList = Nothing
        Me.MdiParent = Nothing
    End Sub

    Private Sub DisposeSplitter()
        If Me._splitter IsNot Nothing Then
            Me._splitter.Dispose()
        End If
        Me._splitter = Nothing
    End Sub

    Private Sub Dispose_ucCaseDocketGridControl()
        If Me._ucCaseDocketGridControl IsNot Nothing Then
            Me._ucCaseDocketGridControl.Dispose()
        End If
        Me._ucCaseDocketGridControl = Nothing

    End Sub
    Private Sub btnAttachImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachImage.Click
        Dim listCaseDockets As List(Of cCaseDocket) = Nothing
        If Me._ucCaseDocketGridControl IsNot Nothing AndAlso Me._ucCaseDocketGridControl.CaseDocketGrid IsNot Nothing Then
            listCaseDockets = Me._ucCaseDocketGridControl.CaseDocketGrid.GetSelectedCaseDockets
        End If
        ' At least one docket must be selected; otherwise the user is told and nothing is changed.
        If listCaseDockets Is Nothing OrElse listCaseDockets.Count <= 0 Then
            MessageBox.Show("Please select a valid docket entry before attempting to attach the image to the current case process action.", "No Docket Entry Selected!", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim iPageSequence As Integer
        Dim oNewDocument As cDocument
        If MessageBox.Show("Do you want to attach the selected documents to the current case process action?", "Attach Images to Case Process Action?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' The page sequence runs across all selected dockets. For example, dockets with 2 and
            ' 3 documents give the copies pages 1 through 5.
            iPageSequence = 0
            ' Looks up the configuration for this case's court type and the action's process
            ' action type; if there is none, the dockets keep their selection order.
            Dim courtTypeProcessActionType As cCourtTypeProcessActionType = CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(CaseProcessAction.ParentCase.CourtTypeID, CaseProcessAction.ProcessActionTypeID)
            If courtTypeProcessActionType IsNot Nothing Then
                Dim scanDocketCodes() As String
                scanDocketCodes = courtTypeProcessActionType.ScanDocketCodes.Split(",").Select(Function(s) s.Trim()).ToArray()
                If scanDocketCodes IsNot Nothing AndAlso scanDocketCodes.Count > 0 Then
                    ' Entries are ordered by the position of their docket code in the configured
                    ' list, then by CreateDate. Codes not in the list get -1 and sort first. The
                    ' list is split on commas and each code is trimmed, so "WAR, RET" yields "RET".
                    listCaseDockets = (From x In listCaseDockets Order By Array.IndexOf(scanDocketCodes, x.DocketCode), x.CreateDate).ToList
                    scanDocketCodes = Nothing
                End If
                courtTypeProcessActionType = Nothing
            End If

            For Each CaseDocket As cCaseDocket In listCaseDockets
                ' A docket is skipped if it is Nothing or has no document collection. All dockets
                ' are skipped when the action has no current status docket to receive copies.
                If (CaseDocket IsNot Nothing) AndAlso (CaseDocket.Documents(boundType:=OnDemandServiceTypeEnum.[Default]) IsNot Nothing) AndAlso (CaseProcessAction.CurrentStatusDocket IsNot Nothing) Then
                    oNewDocument = Nothing
                    For Each oDocument As cDocument In CaseDocket.Documents(boundType:=OnDemandServiceTypeEnum.[Default]).ToList
                        iPageSequence = iPageSequence + 1
                        ' Each source document gets a new document created under the action's
                        ' current status docket.
                        oNewDocument = CaseProcessAction.CurrentStatusDocket.Documents(boundType:=OnDemandServiceTypeEnum.[Default]).CreateNew
                        With oNewDocument
                            oDocument.CopyTo(oNewDocument, "DocumentShare", "DocumentPath", "DocumentExtension", "DocumentImage", "OriginalDocumentShare", "OriginalDocumentPath", "OriginalDocumentExtension", "OriginalDocumentImage", "SourceTableID")
                            .PageSequence = iPageSequence
                            ' Ties the copy to the status docket's CaseDocketID. The copy is saved
                            ' before any image is written to it.
                            .SourceTableID = CaseProcessAction.CurrentStatusDocket.CaseDocketID
                            oNewDocument.Save()
                            If oDocument.HasCurrentImage Then
                                ' The access type is set on both documents before ImageStream is
                                ' read, so the current file is copied into the copy's current-file
                                ' slot.
                                oDocument.ImageAccessType = eImageAccessType.CurrentFile
                                oNewDocument.ImageAccessType = eImageAccessType.CurrentFile
                                .DocumentExtension = oDocument.DocumentExtension
                                oNewDocument.SaveImage(oDocument.ImageStream, False, 0, True, "", True, True)
                            End If
                            If oDocument.HasOriginalImage Then
                                ' The same steps are repeated for the original file, so a document
                                ' with both images gets both copied.
                                oDocument.ImageAccessType = eImageAccessType.OriginalFile
                                oNewDocument.ImageAccessType = eImageAccessType.OriginalFile
                                .OriginalDocumentExtension = oDocument.OriginalDocumentExtension
                                oNewDocument.SaveImage(oDocument.ImageStream, False, 0, True, "", True, True)

                            End If
                        End With
                        oNewDocument = Nothing
                    Next
                End If
            Next
            ' Runs once, after all documents have been copied.
            CaseProcessAction.CheckToApplyWarrantNumberStamp()

            'Added logic here to finalize the CaseProcessAction if applicable.
            Dim sFinalizeStatusCode As String = Nothing
            ' sFinalizeStatusCode stays Nothing unless a configuration exists for this court type
            ' and process action type and its FinalizeStatusCode is not empty.
            If (CaseProcessAction IsNot Nothing) AndAlso (CaseProcessAction.ParentCase IsNot Nothing) AndAlso (CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(CaseProcessAction.ParentCase.CourtTypeID, CaseProcessAction.ProcessActionTypeID) IsNot Nothing) AndAlso (CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(CaseProcessAction.ParentCase.CourtTypeID, CaseProcessAction.ProcessActionTypeID).FinalizeStatusCode <> String.Empty) Then
                sFinalizeStatusCode = CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(CaseProcessAction.ParentCase.CourtTypeID, CaseProcessAction.ProcessActionTypeID).FinalizeStatusCode
            End If
            ' If no finalize code is configured, the existing ExecuteStatusCode is kept. ExecuteDate
            ' changes only when the code changes and comes from the database clock.
            If sFinalizeStatusCode IsNot Nothing AndAlso CaseProcessAction.ExecuteStatusCode <> sFinalizeStatusCode Then
                CaseProcessAction.ExecuteStatusCode = sFinalizeStatusCode
                CaseProcessAction.ExecuteDate = CourtGlobal.Globals.Database.GetCurrentDateTime()
            End If

            ' The action is saved whether or not its status changed. The form closes after the
            ' user acknowledges the message.
            CaseProcessAction.Save()
            If MessageBox.Show("The docket images successfully attached to the current case process action record.", "Warrant Documents Attached!", MessageBoxButtons.OK) = System.Windows.Forms.DialogResult.OK Then
                Me.Close()
            End If
        End If
    End Sub
End Class
