' Wires the main MDI window's tab events, admin-menu dispatch, status-bar indicators and the
' empty-workspace background painting. The Infragistics tabbed-MDI manager utMDI drives most of
' it. When tabs are activated, displayed or closed, toolbar buttons and print menus are switched
' according to whether the tab holds a frmCaseInformation, and according to that form's case, view
' mode and open mode. Transaction and load stacks report through TransChangeHandler and
' LoadChangeHandler, which update status-bar icons unless CourtGlobal.SuppressBGUIUpdates is set.
' ShowBackground must run first: it finds the MdiClient and picks the image that BackgroundPaint
' later draws while no child window is open.
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Collections.Generic

Imports FENRIZA.BMDTOs
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.ConsolidatedHearings

Imports FENRIZA.CourtConstants
Imports FENRIZA.FENRIZALib
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Controls
Imports Court.InCourt
Imports FENRIZA.Court.Windows.Printing
Imports FENRIZA.Shared.WinForms
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTabControl

Imports Infragistics.Win.UltraWinToolbars
Imports Infrag = Infragistics.Win.Misc


Partial Public Class frmMain
    Inherits FENRIZAForm

    ''' <summary>
    ''' Opens a modal case-style editor for the active tab. Nothing happens unless that tab is a
    ''' frmCaseInformation holding a case with CaseID above zero. On OK, the case's CaseStyleEdited
    ''' flag is set from how the new text compares with the generated style, the text is stored, and
    ''' the case tab is redisplayed.
    ''' </summary>
    Public Sub HandleEditCaseStyleText(sender As Object, e As EventArgs)
        If (utMDI.ActiveTab IsNot Nothing) Then
            If (TypeOf utMDI.ActiveTab.Form Is frmCaseInformation) Then
                Dim lForm As frmCaseInformation = CType(utMDI.ActiveTab.Form, frmCaseInformation)
                If (lForm.CaseObject IsNot Nothing) Then
                    If (lForm.CaseObject.CaseID > 0) Then
                        Using lDialog = New frmGeneric
                            lDialog.Name = "frmEditCaseStyleText"
                            lDialog.Text = ""
                            lDialog.StartPosition = FormStartPosition.CenterScreen
                            lDialog.BackColor = Color.AliceBlue
                            Dim lNewControl As New ucEditCaseStyleText
                            lNewControl.CaseObject = lForm.CaseObject
                            lNewControl.CaseStyle = lForm.CaseObject.CaseStyle
                            lNewControl.Dock = DockStyle.Fill
                            lDialog.MainContainer.Controls.Add(lNewControl)
                            If (lDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                                ' A reset that leaves the text equal to GetCaseStyle counts as
                                ' unedited, so the flag is cleared rather than kept from an
                                ' earlier edit.
                                If (lNewControl.ResetCaseStyle AndAlso lNewControl.CaseStyle = lNewControl.CaseObject.GetCaseStyle) Then
                                    'This user reset the style to edit a blank version, lets make sure we aren't flagged as edited.
                                    lNewControl.CaseObject.CaseStyleEdited = False
                                    lNewControl.CaseObject.CaseStyle = lNewControl.CaseStyle
                                Else
                                    ' The comparison ignores case, so typing "state v. doe" over a
                                    ' generated "STATE V. DOE" leaves CaseStyleEdited as it was.
                                    ' Only a real text difference sets it True, and this branch
                                    ' never sets it False.
                                    If (String.Compare(lNewControl.CaseStyle, lNewControl.CaseObject.GetCaseStyle, True) <> 0) Then
                                        lNewControl.CaseObject.CaseStyleEdited = True
                                    End If
                                    lNewControl.CaseObject.CaseStyle = lNewControl.CaseStyle
                                End If
                                ' Redisplays the case tab so the stored style shows at once.
                                lForm.DisplayTopMostCaseTab(lForm.CaseObject)
                            End If
                        End Using
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints whatever form the active tab holds; with no tab open it does nothing.
    ''' </summary>
    Public Sub PrintTab(sender As Object, e As EventArgs)
        If utMDI.ActiveTab IsNot Nothing Then
            PrintWindowsForm(utMDI.ActiveTab.Form)
        End If
    End Sub

    Public Sub CloseOtherTabs(sender As Object, e As EventArgs)
        ' Walks backwards because each Close removes a tab from the collection, so counting upward
        ' would skip the tab that slides into a closed one's index. Only the first tab group is
        ' visited.
        For ix As Integer = utMDI.TabGroups(0).Tabs.Count - 1 To 0 Step -1
            Dim oTab As MdiTab = utMDI.TabGroups(0).Tabs(ix)
            If oTab IsNot utMDI.ActiveTab Then oTab.Close()
        Next
    End Sub

    Public Sub HandleCopyDriversLicenseToClipboard(sender As Object, e As EventArgs)
        If utMDI.ActiveTab IsNot Nothing AndAlso _
            TypeOf utMDI.ActiveTab.Form Is frmCaseInformation Then
            Dim lForm As frmCaseInformation = CType(utMDI.ActiveTab.Form, frmCaseInformation)
            ' The null-conditional makes a tab without a case behave like a blank licence number,
            ' so the clipboard is left untouched in both cases.
            If (lForm IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(lForm.CaseObject?.FirstDefendantDLNumber)) Then
                Clipboard.Clear()
                Clipboard.SetText(lForm.CaseObject.FirstDefendantDLNumber, TextDataFormat.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Detaches the main form's handlers from a closing case form's copy, paste, attachment and
    ''' e-mail events, so the closed form no longer calls into the main form.
    ''' </summary>
    Private Sub utMDI_TabClosing(sender As Object, e As CancelableMdiTabEventArgs) Handles utMDI.TabClosing
        If TypeOf e.Tab.Form Is frmCaseInformation Then
            Dim lForm As frmCaseInformation = CType(e.Tab.Form, frmCaseInformation)
            RemoveHandler lForm.CopyFromThisCaseDocket, AddressOf HoldImagesToCopy
            RemoveHandler lForm.PasteToThisCaseDocket, AddressOf PasteImages
            RemoveHandler lForm.PasteToThisCaseNote, AddressOf PasteImagesToNote
            RemoveHandler lForm.AddAttachment, AddressOf AddAttachment
            RemoveHandler lForm.ClearAttachments, AddressOf ClearAttachments
            RemoveHandler lForm.SendEmail, AddressOf SendEmail
        End If
    End Sub

    Private Sub utMDI_TabClosed(sender As Object, e As MdiTabEventArgs) Handles utMDI.TabClosed
        If (Me.utMDI.ActiveTab IsNot Nothing) Then
            Me.mnuPrint.Enabled = (TypeOf Me.utMDI.ActiveTab.Form Is frmCaseInformation)
        Else
            ' With no tab left, print is disabled and every case still held open through Globals
            ' is closed.
            Me.mnuPrint.Enabled = False
            Globals.CloseAllOpenCases()
        End If
    End Sub

    Private Sub utMDI_TabDisplayed(sender As Object, e As MdiTabEventArgs) Handles utMDI.TabDisplayed
        If TypeOf e.Tab.Form Is frmCaseInformation Then
            Dim lForm As frmCaseInformation = CType(e.Tab.Form, frmCaseInformation)
            If (lForm.CaseObject IsNot Nothing) Then
                ' A closed case ("CLOS") can be transferred only by a user with the
                ' TransferClosedCase right. A tab whose case is Nothing leaves the button as it
                ' was.
                btnTransferCase.Enabled = (lForm.CaseObject.CaseStatus <> "CLOS" OrElse DataLayer.CurrentUser.Rights.OnlyCanAccess("TransferClosedCase"))
            End If
        Else
            btnTransferCase.Enabled = False
        End If
    End Sub

    Private Sub utMDI_TabActivated(sender As Object, e As MdiTabEventArgs) Handles utMDI.TabActivated
        ' Consolidation starts disabled on every activation and is re-enabled further down only
        ' for a case form opened in list mode.
        btnConsolidateOpenCases.Enabled = False
        e.Tab.EnsureTabInView()
        ' Disposed or disposing forms are skipped so their state is never read.
        If TypeOf e.Tab.Form Is frmCaseInformation AndAlso Not e.Tab.Form.IsDisposed AndAlso Not e.Tab.Form.Disposing Then
            Dim lForm As frmCaseInformation = CType(e.Tab.Form, frmCaseInformation)

            ' A list view counts as printable even with no case loaded.
            If lForm.CaseObject IsNot Nothing Or lForm.ViewMode = frmCaseInformation.eViewMode.List Then
                mnuPrint.Enabled = True
                mnuPrint.Visible = True
                If Not lForm.CaseObject Is Nothing Then
                    ' Only a loaded case gets the VOR button rights check and its floating pane.
                    btnVORRequired.Visible = Globals.Database.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
                    lForm.ShowFloatingPane()
                End If
            Else
                mnuPrint.Enabled = False
            End If
            UpdatePrintMenu(lForm.ViewMode, lForm.OpenMode)
            If lForm.OpenMode = frmCaseInformation.eOpenMode.List Then btnConsolidateOpenCases.Enabled = True
        Else
            mnuPrint.Enabled = False
        End If

        ' Globals.SuppressRefresh lets a caller stop the repaint of the newly active form.
        If Not e.Tab.Form Is Nothing AndAlso Not e.Tab.Form.IsDisposed AndAlso Not e.Tab.Form.Disposing AndAlso Not Globals.SuppressRefresh Then
            e.Tab.Form.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Before another tab is selected, each currently selected case tab in every tab group gets its
    ''' utcCase_SelectedTabChanging called with its inner tab control's current tab, and is scrolled
    ''' into view.
    ''' </summary>
    Private Sub utMDI_TabSelecting(sender As Object, e As CancelableMdiTabEventArgs) Handles utMDI.TabSelecting
        For ix As Integer = 0 To utMDI.TabGroups.Count - 1
            For Each oTab As MdiTab In Me.utMDI.TabGroups(ix).Tabs
                If oTab.IsSelected AndAlso TypeOf oTab.Form Is frmCaseInformation Then
                    CType(oTab.Form, frmCaseInformation).utcCase_SelectedTabChanging(Me, New SelectedTabChangingEventArgs(CType(oTab.Form, frmCaseInformation).utcCase.SelectedTab))
                    oTab.EnsureTabInView()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the rights editor only if a tab of that type is already open.
    ''' </summary>
    Public Sub RefreshRightsEditor()
        Dim lTab As MdiTab = GetTabByType(GetType(frmRightsEditor))
        If (lTab IsNot Nothing) Then
            CType(lTab.Form, frmRightsEditor).RefreshDisplay()
        End If
    End Sub

    ''' <summary>
    ''' The text between the first and second underscore of the tool key, lowercased, picks the
    ''' form; for example "Menu_Parties" gives "parties". The key must contain an underscore, or the
    ''' index into the split fails.
    ''' </summary>
    Private Sub ShowAdminForm(e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        ' The wait cursor is cleared first; only the generic admin branch turns it back on while
        ' its form loads.
        Application.UseWaitCursor = False
        Select Case e.Tool.Key.Split("_"c)(1).ToLower
            Case "rights", "roles"
                Dim lRE As New frmRightsEditor
                lRE.MdiParent = Me
                lRE.Show()
            Case "tblcommandmap"
                ' The keyboard customizer is modal and disposed when closed, unlike the other
                ' forms, which open as MDI children.
                Using lForm As New frmKeyboardCustomize
                    lForm.ShowDialog()
                End Using
            Case "parties"
                Dim lParty As New frmSearchParty(True, True)
                lParty.MdiParent = Me
                lParty.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
                lParty.ShowMerge = True
                lParty.Show()
            Case Else
                ' The tab title is "Admin > " plus the caption with its '&' accelerator markers
                ' removed, so an admin tab that is already open is found instead of a duplicate
                ' being opened.
                If Not DoesTabExist("Admin > " & e.Tool.SharedProps.Caption.Replace("&", ""), True) Then
                    Application.UseWaitCursor = True
                    Dim lForm As New frmAdmin(e.Tool.Key)
                    lForm.MdiParent = Me
                    lForm.Show()
                    ' The new form's tab is the selected one in group 0, and its key becomes the
                    ' lowercased tool key.
                    utMDI.TabGroups(0).SelectedTab.Key = e.Tool.Key.ToLower
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same dispatch as the toolbar overload, driven by a ToolStrip item: its Name takes the place
    ''' of the tool key and its Text the place of the caption.
    ''' </summary>
    Private Sub ShowAdminForm(e As ToolStripItemClickedEventArgs)
        Application.UseWaitCursor = False
        Select Case e.ClickedItem.Name.Split("_"c)(1).ToLower
            Case "rights", "roles"
                Dim lRE As New frmRightsEditor
                lRE.MdiParent = Me
                lRE.Show()
            Case "tblcommandmap"
                Using lForm As New frmKeyboardCustomize
                    lForm.ShowDialog()
                End Using
            Case "parties"
                Dim lParty As New frmSearchParty(True, True)
                lParty.MdiParent = Me
                lParty.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
                lParty.ShowMerge = True
                lParty.Show()
            Case Else
                If Not DoesTabExist("Admin > " & e.ClickedItem.Text.Replace("&", ""), True) Then
                    Application.UseWaitCursor = True
                    Dim lForm As New frmAdmin(e.ClickedItem.Name)
                    lForm.MdiParent = Me
                    lForm.Show()
                    utMDI.TabGroups(0).SelectedTab.Key = e.ClickedItem.Name.ToLower
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Maps the depth of the transaction stack onto the save indicator. A depth of 0 hides it and 1
    ''' shows it; anything higher only updates the tooltip, since the indicator is already showing
    ''' from when the depth was 1. The tooltip is the top entry's class name plus the depth, e.g. a
    ''' top class cCase with three entries gives "cCase (3)".
    ''' </summary>
    Public Sub TransChangeHandler(pTransItem As PTGDBStack)
        Select Case pTransItem.Count
            Case 0
                If Not CourtGlobal.SuppressBGUIUpdates Then tsslSaveIndicator.Visible = False
            Case 1
                If Not CourtGlobal.SuppressBGUIUpdates Then
                    tsslSaveIndicator.ToolTipText = pTransItem.PeekTrans.CurrentActiveClassName & " (" & pTransItem.Count & ")"
                    tsslSaveIndicator.Visible = True
                End If
            Case Else
                If Not CourtGlobal.SuppressBGUIUpdates Then
                    tsslSaveIndicator.ToolTipText = pTransItem.PeekTrans.CurrentActiveClassName & " (" & pTransItem.Count & ")"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Drives the load indicator from the load stack and the network state. _LoadIndicatorUp
    ''' records whether the busy or error image is showing, so the image is swapped and the status
    ''' bar repainted only on a change.
    ''' </summary>
    Public Sub LoadChangeHandler(pLoadItem As PTGDBStack)
        If (NetworkAvailable) Then
            If (pLoadItem IsNot Nothing AndAlso pLoadItem.Count > 0) Then
                ' LoadCount rises for every non-empty notification, even while background UI
                ' updates are suppressed.
                LoadCount = LoadCount + 1
                If (Not (CourtGlobal.SuppressBGUIUpdates)) Then
                    If (Not (_LoadIndicatorUp)) Then
                        ToolStripLoadIndicator.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Data_Green_Refresh
                        _LoadIndicatorUp = True
                        StatusBar.Refresh()
                    End If
                    ToolStripLoadIndicator.ToolTipText = (pLoadItem.PeekTrans.CurrentActiveClassName & (" (" _
                                                                            & (pLoadItem.Count & ")")))
                End If
            Else
                ' An empty or null stack restores the connected image only if a busy or error
                ' image is up.
                If (Not (CourtGlobal.SuppressBGUIUpdates)) Then
                    If (_LoadIndicatorUp) Then
                        ToolStripLoadIndicator.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Data_green
                        ToolStripLoadIndicator.ToolTipText = ("Connected to " _
                                                            + ActiveSetting.FriendlyName)
                        _LoadIndicatorUp = False
                    End If
                End If
            End If
        Else
            If (Not (CourtGlobal.SuppressBGUIUpdates)) Then
                ' Setting the flag while offline makes the first empty-stack notification after
                ' the network returns restore the connected image and tooltip.
                _LoadIndicatorUp = True
                ToolStripLoadIndicator.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Data_Green_Error16
                ToolStripLoadIndicator.ToolTipText = ("CONNECTIVITY LOST TO " + ActiveSetting.FriendlyName)
                StatusBar.Refresh()
            End If
        End If
    End Sub

    Public Property StatusBarText() As String
        Get
            Return Me.StatusBarTextPanel.Text
        End Get
        Set(ByVal Value As String)
            Me.StatusBarTextPanel.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes through this method respect the suppression flag; the WarningStatusText property
    ''' itself writes unconditionally.
    ''' </summary>
    Public Sub SetWarningStatusText(psText As String)
        If Not CourtGlobal.SuppressBGUIUpdates Then
            WarningStatusText = psText
        End If
    End Sub

    ''' <summary>
    ''' The warning text is held in the StatusLabelLoadCount label.
    ''' </summary>
    Public Property WarningStatusText() As String
        Get
            Return Me.StatusLabelLoadCount.Text
        End Get
        Set(ByVal Value As String)
            Me.StatusLabelLoadCount.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Spaces are stripped and both a menu right and a category right must pass. For example, "Case
    ''' Search" checks "Menu_CaseSearch" and "MenuCategory_CaseSearch".
    ''' </summary>
    Public Shared Function CanAccessMenu(psKeyName As String) As Boolean
        Dim lMenuName As String = "Menu_" & psKeyName.Replace(" ", "")
        Dim lCategoryMenuName As String = "MenuCategory_" & psKeyName.Replace(" ", "")
        Return CurrentUser.Rights.CanAccess(lMenuName) AndAlso CurrentUser.Rights.CanAccess(lCategoryMenuName)
    End Function

    ''' <summary>
    ''' Only top-level utmMain items are checked, each by its Name; items in their drop-downs keep
    ''' their current state.
    ''' </summary>
    Public Sub CheckRightsToAscertainClickability()
        For Each lMI As ToolStripItem In utmMain.Items
            lMI.Enabled = CanAccessMenu(lMI.Name)
        Next
    End Sub

    Public Sub BackgroundPaint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles _mdiClientController.Paint
        _mdiClientController.BorderStyle = BorderStyle.None
        Dim clientHandle As MdiClient = _mdiClient
        ' Any open MDI child skips painting entirely.
        If Me.MdiChildren.Length > 0 Then
            Exit Sub
        End If

        Dim g = e.Graphics
        Dim currentContext = BufferedGraphicsManager.Current
        Dim buffer = currentContext.Allocate(g, clientHandle.ClientRectangle)
        Using lClip As New Region(clientHandle.ClientRectangle)
            buffer.Graphics.Clip = lClip
        End Using

        Dim textY As Integer
        Dim textX As Integer
        Dim bottomY As Integer
        Dim centerX As Integer
        Dim stringY As Integer
        Dim multHeight As Decimal = clientHandle.ClientRectangle.Width / 1280
        Dim multWidth As Decimal = clientHandle.ClientRectangle.Height / 1024

        stringY = clientHandle.ClientRectangle.Height
        Dim text As String = ""
        Dim captionFont = New SolidBrush(Color.FromArgb(29, 111, 66))
        ' _CustomBackgroundImage is set before the file load is tried. A file that fails to load
        ' therefore lands here with no image, and the area is filled with the configured
        ' BackgroundColor.
        If _CustomBackgroundImage Then
            If _BackgroundImage IsNot Nothing Then
                buffer.Graphics.DrawImage(_BackgroundImage, 0, 0, clientHandle.ClientRectangle.Width, clientHandle.ClientRectangle.Height)
            Else
                Using lFillBrush As New System.Drawing.SolidBrush(My.Settings.BackgroundColor)
                    buffer.Graphics.FillRectangle(lFillBrush, clientHandle.ClientRectangle)
                End Using

            End If
        Else
            ' Without a custom image, the text and logos are drawn over the default image.
            buffer.Graphics.DrawImage(_BackgroundImage, 0, 0, clientHandle.ClientRectangle.Width, clientHandle.ClientRectangle.Height)
            ' Font size scales with client width: 1136 pixels at 96 DPI gives 1136 / 96 / 0.7889 ≈
            ' 15 points. The font is created only while _textFont is Nothing, so it keeps the size
            ' from the first paint.
            Dim lFontSize As Double = clientHandle.ClientRectangle.Width / e.Graphics.DpiX / 0.7888888888888889
            If _textFont Is Nothing Then
                Try
                    _textFont = New Font("Copperplate Gothic Light", Convert.ToSingle(lFontSize), FontStyle.Regular)
                Catch ex As Exception
                    ' If the named face cannot be created, the form's own font family is used at
                    ' the same size.
                    _textFont = New Font(Me.Font.FontFamily, Convert.ToSingle(lFontSize), FontStyle.Regular)
                End Try
            End If
            If _verFont Is Nothing Then
                Try
                    _verFont = New Font("Arial", 8.0F, FontStyle.Regular)
                Catch ex As Exception
                    _verFont = New Font(Me.Font.FontFamily, Convert.ToSingle(8), FontStyle.Regular)
                End Try
            End If

            text = "For more information contact 1-800-555-0199"

            Dim MeasuredString = e.Graphics.MeasureString(text, _textFont, 0, StringFormat.GenericTypographic)
            ' Centred horizontally: half the client width minus half the measured text width.
            centerX = (clientHandle.ClientRectangle.Width / 2) - (MeasuredString.Width / 2)
            stringY = stringY - MeasuredString.Height - 5

            If My.Settings.ShowLogoOnBackground Then buffer.Graphics.DrawString(text, _textFont, captionFont, centerX, stringY)

            ' The year is taken from today's date at paint time.
            text = String.Format("Copyright © {0} Example Software Inc.", Date.Today.Year.ToString)

            MeasuredString = e.Graphics.MeasureString(text, _textFont, 0, Drawing.StringFormat.GenericTypographic)
            centerX = (clientHandle.ClientRectangle.Width / 2) - (MeasuredString.Width / 2)
            stringY = stringY - MeasuredString.Height - 5

            buffer.Graphics.DrawString(text, _textFont, captionFont, centerX, stringY)

            ' Built from the application version and the version postfix, plus the data layer's
            ' date string when a DataLayer exists.
            Dim lVersion As String = "v" & My.Application.Info.Version.ToString & DataLayerVersion.VersionPostfix
            If DataLayer IsNot Nothing Then
                lVersion = lVersion & " (" & DataLayer.VerDateString & ")"
            End If
            MeasuredString = e.Graphics.MeasureString(lVersion, _verFont, 0, Drawing.StringFormat.GenericTypographic)
            Dim lBrush As Brush = Brushes.DarkGray

            ' The version goes in the bottom-right corner, 5 pixels in from both edges,
            ' independent of stringY.
            buffer.Graphics.DrawString(lVersion, _verFont, lBrush, clientHandle.ClientRectangle.Width - MeasuredString.Width - 5, clientHandle.ClientRectangle.Height - MeasuredString.Height - 5)

            If My.Settings.ShowLogoOnBackground Then
                ' textY holds the x position and textX the drawn width. Both start at a third of
                ' the client width, and bottomY is the height that keeps the logo's aspect ratio.
                textY = (0.33333333333333331 * clientHandle.ClientSize.Width)
                textX = (0.33333333333333331 * clientHandle.ClientSize.Width)

                bottomY = CInt(My.Resources.FENRIZA_Logo_NoBg.Height / My.Resources.FENRIZA_Logo_NoBg.Width * textX)

                ' A height over 213 is capped, and the width is fixed at 639 and centred. For a
                ' client width of 1600 this gives x = CInt(800 - 319.5) = 480, since CInt rounds
                ' halves to even.
                If bottomY > 213 Then

                    bottomY = 213
                    textY = CInt(clientHandle.ClientSize.Width / 2 - 639 / 2)
                    textX = 639

                End If

                stringY = stringY - bottomY

                buffer.Graphics.DrawImage(My.Resources.FENRIZA_Logo_NoBg, textY, stringY, textX, bottomY)
            End If

            ' The test logo is inset 50 pixels per side and the normal one 100. Each is capped in
            ' height (392 or 290) and then given width 1918, centred. Both sit above the stack
            ' with a gap of 17.5% of the client height, e.g. 175 pixels for a client 1000 pixels
            ' high.
            If IsTestVersion Then
                textY = 50
                textX = clientHandle.ClientSize.Width - 100

                bottomY = CInt(My.Resources.CourtLogoTest.Height / My.Resources.CourtLogoTest.Width * textX)

                If bottomY > 392 Then
                    bottomY = 392
                    textY = CInt(clientHandle.ClientSize.Width / 2 - 1918 / 2)
                    textX = 1918
                End If

                stringY = stringY - (bottomY + CInt(0.175 * clientHandle.ClientSize.Height))
                buffer.Graphics.DrawImage(My.Resources.CourtLogoTest, textY, stringY, textX, bottomY)

            Else
                textY = 100
                textX = clientHandle.ClientSize.Width - 200
                bottomY = CInt(My.Resources.CourtLogo.Height / My.Resources.CourtLogo.Width * textX)

                If bottomY > 290 Then
                    bottomY = 290
                    textY = CInt(clientHandle.ClientSize.Width / 2 - 1918 / 2)
                    textX = 1918
                End If
                stringY = stringY - (bottomY + CInt(0.175 * clientHandle.ClientSize.Height))
                buffer.Graphics.DrawImage(My.Resources.CourtLogo, textY, stringY, textX, bottomY)
            End If
        End If

        ' Copies the finished buffer to the screen in one step.
        buffer.Render(g)
        buffer.Dispose()
        currentContext.Dispose()
        captionFont.Dispose()
    End Sub

    ''' <summary>
    ''' Finds the MdiClient among the form's controls, loads the background image once (the
    ''' configured file first, otherwise the built-in resource), and hooks a repaint to every resize
    ''' of the client.
    ''' </summary>
    Public Sub ShowBackground()
        For Each ctl As Control In Controls
            If TypeOf (ctl) Is MdiClient Then
                _mdiClient = DirectCast(ctl, MdiClient)
                If _mdiClient IsNot Nothing Then
                    ' A blank setting selects the built-in image. A load failure is logged as a
                    ' warning and leaves _BackgroundImage Nothing.
                    If _BackgroundImage Is Nothing AndAlso My.Settings.BackgroundImageFile.Trim() <> "" Then
                        Try
                            _CustomBackgroundImage = True
                            _BackgroundImage = Image.FromFile(My.Settings.BackgroundImageFile)
                        Catch ex As Exception
                            My.Application.Log.WriteEntry("Could not load background image file " + My.Settings.BackgroundImageFile + " - " + ex.Message, TraceEventType.Warning)
                        End Try
                    ElseIf _BackgroundImage Is Nothing Then
                        _BackgroundImage = My.Resources.CourtAppBackground
                    End If

                    AddHandler _mdiClient.SizeChanged, New EventHandler(AddressOf SizeClientBG)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Errors raised by the refresh are discarded.
    ''' </summary>
    Protected Sub SizeClientBG(ByVal sender As Object, ByVal e As EventArgs)
        Try
            _mdiClientController.Refresh()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Maps a width to its matching size: 1280×1024, 1024×768, 800×600 or 640×480.
    ''' </summary>
    Private Sub SizeWindow(ByVal size As Integer)
        Dim newSize As Size
        ' ReSharper disable once SwitchStatementMissingSomeCases
        Select Case size
            Case 1280
                newSize = New Size(1280, 1024)
            Case 1024
                newSize = New Size(1024, 768)
            Case 800
                newSize = New Size(800, 600)
            Case 640
                newSize = New Size(640, 480)
        End Select

        ' Maximises when the primary screen is exactly that size, e.g. 1024 on a 1024×768 screen.
        ' Otherwise the window is set to normal and resized.
        If Screen.PrimaryScreen.Bounds = New Rectangle(Screen.PrimaryScreen.Bounds.Location, newSize) Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Size = newSize
    End Sub

    ''' <summary>
    ''' Consolidates the cases listed in the active tab into one target case; the active tab must
    ''' hold a frmCaseInformation. It proceeds only when the ID list is non-empty and
    ''' lNumberOfCasesAllowed is above zero after GetAllCaseIdsFromList. It then opens the case with
    ''' that ID as the target.
    ''' </summary>
    Private Sub ConsolidateOpenCases()
        Dim lNumberOfCasesAllowed As Integer = 0
        Dim Cases As List(Of Integer) = CType(utMDI.ActiveTab.Form, frmCaseInformation).GetAllCaseIdsFromList(lNumberOfCasesAllowed)
        Dim lCase As cCase = Nothing
        If Cases.Count > 0 AndAlso lNumberOfCasesAllowed > 0 Then
            Try
                lCase = Globals.OpenGlobalCase(lNumberOfCasesAllowed)
                ' Consolidating into a closed target needs the user's confirmation.
                If lCase.CaseStatus = "CLOS" Then
                    If MessageBox.Show("The case you are consolidating to is closed.  Do you wish to continue?", "Target Case Closed", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                Dim lThisCase As cCase = Nothing
                Dim lString As New StringBuilder
                Dim lConsCaseNumber As String = String.Empty

                ' Each listed case is opened only to read ConsolidatedToCaseID and is closed in
                ' its Finally, so no source case stays open through Globals. Cases already
                ' consolidated to a case whose number lookup is not "NOT PRESENT" are gathered
                ' into one warning.
                For Each we In Cases
                    Try
                        lThisCase = Globals.OpenGlobalCase(we)
                        If Not lThisCase Is Nothing Then
                            If lThisCase.CaseID > 0 Then
                                If lThisCase.ConsolidatedToCaseID > 0 Then
                                    lConsCaseNumber = cCase.CaseNumberFromCaseID(lThisCase.ConsolidatedToCaseID)
                                    If String.Compare(lConsCaseNumber, "NOT PRESENT", True) <> 0 Then
                                        If lString.Length = 0 Then
                                            lString.AppendLine("The following problems exist:")
                                        End If
                                        lString.AppendFormat("Case {0} has already been consolidated to {1}.{2}", lThisCase.CaseNumber, lConsCaseNumber, vbCrLf)
                                    End If
                                End If
                            End If
                        End If
                    Finally
                        If lThisCase IsNot Nothing Then
                            Globals.CloseGlobalCase(lThisCase)
                            lThisCase = Nothing
                        End If
                    End Try
                Next
                ' Any gathered problems are shown together, and answering No abandons the
                ' consolidation.
                If lString.Length > 0 Then
                    lString.AppendLine("Do you wish to continue?")
                    If MessageBox.Show(lString.ToString, "Possible Problems", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                End If

                Application.UseWaitCursor = False
                ' The dialog receives the target case and the full list of IDs.
                Using lDialog As New frmConsolidateMultipleCase_New(lCase, Cases)
                    lDialog.StartPosition = FormStartPosition.CenterScreen
                    lDialog.ShowDialog()
                End Using
            Catch ex As Exception
                Throw
            Finally
                ' Either Exit Sub above still runs this Finally, so once opened, the target case
                ' is closed on every exit path.
                If lCase IsNot Nothing Then
                    Globals.CloseGlobalCase(lCase)
                End If
            End Try
        Else
            MessageBox.Show("There are no cases to consolidate, please select more cases for the list", "Not enough cases", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
