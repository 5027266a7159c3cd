''' <summary>
''' Lets the user set a replacement text and a hidden flag for each text-bearing control, tool strip
''' item or tab found around a given control. The main constructor finds a base container with
''' FindBaseControl, then LoadList collects the candidate controls through GetControls. LoadList
''' matches each one to an entry in PersistTextData by name, parent and element name, or creates and
''' appends an entry when none matches, and shows each in lstControls with that entry as the row's
''' Tag. Selecting a row sets CurrentPersistText, whose setter refills the detail panel through
''' UpdateDetail. Edits in txtReplace and chkHidden write straight into the tagged entry and its
''' row, and _loadingDetail keeps UpdateDetail's own assignments from counting as edits.
''' </summary>
Public Class frmTextReplacement2

    Public Sub New()

        InitializeComponent()

        ' With this constructor PersistTextData stays Nothing and LoadList never runs, so the list
        ' starts empty.
        ControlParentForm = Nothing
        BaseControl = Nothing
    End Sub

    Public Sub New(ByVal pcontrol As Control, ByVal pPersistTextData As List(Of SharedRemoting.PersistText))

        InitializeComponent()

        ControlParentForm = Nothing
        BaseControl = Nothing

        ' The caller's list is held by reference, so entries that LoadList appends and the edits
        ' made in this form are visible to the caller without copying back.
        PersistTextData = pPersistTextData
        ' Without a control nothing is loaded, and UpdateDetail is not called, so the detail
        ' panels keep their designer visibility.
        If pcontrol IsNot Nothing Then
            FindBaseControl(pcontrol)
            LoadList()
        End If

    End Sub

    ''' <summary>
    ''' Walks up the parent chain from pcontrol until BaseControl is set. Because parentlevels is
    ''' already 2 after the first step, a tab control or a qualifying UserControl is only chosen
    ''' when it is pcontrol itself; otherwise only a Form ends the walk. For example, a TextBox
    ''' inside a "uc" UserControl skips the UserControl at level 2 and resolves to the enclosing
    ''' Form. The loop depends on a Form being found above pcontrol.
    ''' </summary>
    Private Sub FindBaseControl(ByVal pcontrol As Control)

        ' backs up from the current control until it finds the parent form
        Dim ct As Control = pcontrol
        Dim parentlevels As Integer = 1
        ' The form found here supplies FormName for every entry that LoadList creates.
        ControlParentForm = pcontrol.FindForm()
        While BaseControl Is Nothing

            If TypeOf ct Is Form Then
                BaseControl = ct
            ElseIf TypeOf ct Is Infragistics.Win.UltraWinTabControl.UltraTabControl AndAlso parentlevels = 1 Then
                BaseControl = ct
            ElseIf TypeOf ct Is UserControl Then
                ' A UserControl qualifies only if its type name starts with "uc" or its Name
                ' starts with "FENRIZA".
                If ct.GetType().Name.StartsWith("uc") OrElse ct.Name.StartsWith("FENRIZA") Then
                    If parentlevels = 1 Then
                        BaseControl = ct
                    End If
                End If
            End If

            parentlevels += 1
            ct = ct.Parent
        End While

    End Sub

    Private Property ControlParentForm As Form
    Private Property BaseControl As Control

    ''' <summary>
    ''' Owned by the caller. LoadList searches it and appends to it, and the event handlers change
    ''' its entries in place.
    ''' </summary>
    Private _PersistTextData As List(Of SharedRemoting.PersistText)
    Property PersistTextData As List(Of SharedRemoting.PersistText)
        Get
            Return _PersistTextData
        End Get
        Set(value As List(Of SharedRemoting.PersistText))
            _PersistTextData = value
        End Set
    End Property

    Private _persistText As SharedRemoting.PersistText = Nothing
    ''' <summary>
    ''' Assigning this property refreshes the detail panel through UpdateDetail, so a row selection
    ''' needs no separate refresh call.
    ''' </summary>
    Private Property CurrentPersistText() As SharedRemoting.PersistText
        Get
            Return _persistText
        End Get
        Set(ByVal value As SharedRemoting.PersistText)
            _persistText = value

            UpdateDetail()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds lstControls from the base control. Each row is tied to exactly one PersistText,
    ''' either found by key or newly created and appended, so running this again after edits reuses
    ''' the same entries. Every row uses the column order name, type, current text, replacement,
    ''' hidden, and the edit handlers rely on indexes 3 and 4.
    ''' </summary>
    Private Sub LoadList()

        lstControls.Items.Clear()

        Dim newlistviewitem As System.Windows.Forms.ListViewItem = Nothing
        Dim ptext As SharedRemoting.PersistText = Nothing
        Dim replaceText As String = String.Empty
        ' hidden and replaceText are reassigned in both the found and the created branch of each
        ' case, so no value carries over from the previous row.
        Dim hidden As Boolean

        ' get the controls up to 1 level deep
        If TypeOf BaseControl Is Infragistics.Win.UltraWinTabControl.UltraTabControl Then
            For Each ctab As Infragistics.Win.UltraWinTabControl.UltraTab In (TryCast(BaseControl, Infragistics.Win.UltraWinTabControl.UltraTabControl)).Tabs
                replaceText = ""
                ' Tab entries match on ParentContainerName rather than ParentName. VB's And
                ' evaluates all three comparisons for every candidate entry.
                ptext = PersistTextData.Where(Function(x) x.ControlName = ctab.Key And x.ParentContainerName = SharedRemoting.PersistText.GetControlName(BaseControl) And x.ElementName = PersistUICollection.GetElementNameRefined(BaseControl)).FirstOrDefault
                If ptext IsNot Nothing Then
                    replaceText = ptext.TextReplacement
                    hidden = ptext.Hidden
                Else
                    ptext = New SharedRemoting.PersistText
                    ptext.ControlName = ctab.Key
                    ptext.ControlType = ctab.GetType.Name
                    ptext.ElementName = PersistUICollection.GetElementNameRefined(BaseControl)
                    ptext.FormName = ControlParentForm.Name
                    ptext.ParentName = GetParentControlName(BaseControl)
                    ptext.ParentContainerName = SharedRemoting.PersistText.GetControlName(BaseControl)
                    ptext.TextReplacement = ""
                    ptext.Hidden = False
                    replaceText = ""
                    hidden = False
                    ' Appending here means the next LoadList finds this entry instead of creating
                    ' a duplicate.
                    PersistTextData.Add(ptext)

                End If
                ' For tabs, CurrentText is the Key and not the tab's Text, so the detail label
                ' quotes the Key while column 2 shows the Text.
                ptext.CurrentText = ctab.Key

                newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {ctab.Key, ctab.GetType.Name, ctab.Text, replaceText, hidden.ToString})
                newlistviewitem.Tag = ptext
                lstControls.Items.Add(newlistviewitem)
            Next
        Else 'not tab control
            ' A tab-control base is handled above, so the False argument has no effect on this
            ' call. Nested calls inside GetControls pass True.
            For Each c As Control In GetControls(BaseControl, False)

                ' Only labels, drop-down buttons, buttons and separators in a tool strip get rows.
                ' Other item types are skipped, and the ToolStrip itself gets no row of its own.
                If TypeOf c Is ToolStrip Then
                    For Each ctsitem As ToolStripItem In CType(c, ToolStrip).Items
                        If TypeOf ctsitem Is ToolStripLabel Then
                            ' Tool strip item entries match on ParentName, the nearest "uc" or
                            ' Form ancestor of the strip, rather than on the strip's own name.
                            ptext = PersistTextData.Where(Function(x) x.ControlName = ctsitem.Name And x.ParentName = GetParentControlName(c) And x.ElementName = PersistUICollection.GetElementNameRefined(c)).FirstOrDefault
                            If ptext IsNot Nothing Then
                                replaceText = ptext.TextReplacement
                                hidden = ptext.Hidden
                            Else
                                ptext = New SharedRemoting.PersistText
                                ptext.ControlName = ctsitem.Name
                                ptext.ControlType = ctsitem.GetType.Name
                                ptext.ElementName = PersistUICollection.GetElementNameRefined(c)
                                ptext.FormName = ControlParentForm.Name
                                ptext.ParentContainerName = c.Name
                                ptext.ParentName = GetParentControlName(c)
                                ptext.TextReplacement = ""
                                ptext.Hidden = False
                                replaceText = ""
                                hidden = False
                                PersistTextData.Add(ptext)

                            End If
                            ptext.CurrentText = ctsitem.Text

                            newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {ctsitem.Name, ctsitem.GetType.Name, ctsitem.Text, replaceText, hidden.ToString})
                            newlistviewitem.Tag = ptext
                            lstControls.Items.Add(newlistviewitem)
                        ElseIf TypeOf ctsitem Is ToolStripDropDownButton Then

                            ' Only menu items directly under the drop-down are listed. Deeper
                            ' submenus are not walked.
                            For Each dropdwnitem As ToolStripItem In TryCast(ctsitem, ToolStripDropDownButton).DropDownItems
                                If TypeOf dropdwnitem Is ToolStripMenuItem Then
                                    replaceText = ""
                                    ' The key joins the button name and item name with "|", for
                                    ' example button "btnA" and item "itemB" give "btnA|itemB", so
                                    ' items with equal names under different buttons stay
                                    ' distinct.
                                    ptext = PersistTextData.Where(Function(x) x.ControlName = ctsitem.Name & "|" & dropdwnitem.Name And x.ParentName = GetParentControlName(c) And x.ElementName = PersistUICollection.GetElementNameRefined(c)).FirstOrDefault
                                    If ptext IsNot Nothing Then
                                        replaceText = ptext.TextReplacement
                                        hidden = ptext.Hidden
                                    Else
                                        ptext = New SharedRemoting.PersistText
                                        ptext.ControlName = ctsitem.Name & "|" & dropdwnitem.Name
                                        ptext.ControlType = dropdwnitem.GetType.Name
                                        ptext.ElementName = PersistUICollection.GetElementNameRefined(c)
                                        ptext.FormName = ControlParentForm.Name
                                        ptext.ParentContainerName = c.Name
                                        ptext.ParentName = GetParentControlName(c)
                                        ptext.TextReplacement = ""
                                        ptext.Hidden = False
                                        replaceText = ""
                                        hidden = False
                                        PersistTextData.Add(ptext)

                                    End If
                                    ptext.CurrentText = dropdwnitem.Text

                                    newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {dropdwnitem.Name, dropdwnitem.GetType.Name, dropdwnitem.Text, replaceText, hidden.ToString})
                                    newlistviewitem.Tag = ptext
                                    lstControls.Items.Add(newlistviewitem)
                                End If
                            Next
                        ElseIf TypeOf ctsitem Is ToolStripButton Then
                            replaceText = ""
                            ptext = PersistTextData.Where(Function(x) x.ControlName = ctsitem.Name And x.ParentName = GetParentControlName(c) And x.ElementName = PersistUICollection.GetElementNameRefined(c)).FirstOrDefault
                            If ptext IsNot Nothing Then
                                replaceText = ptext.TextReplacement
                                hidden = ptext.Hidden
                            Else
                                ptext = New SharedRemoting.PersistText
                                ptext.ControlName = ctsitem.Name
                                ptext.ControlType = ctsitem.GetType.Name
                                ptext.ElementName = PersistUICollection.GetElementNameRefined(c)
                                ptext.FormName = ControlParentForm.Name
                                ptext.ParentContainerName = c.Name
                                ptext.ParentName = GetParentControlName(c)
                                ptext.TextReplacement = ""
                                ptext.Hidden = False
                                replaceText = ""
                                hidden = False


                                PersistTextData.Add(ptext)
                            End If
                            ptext.CurrentText = ctsitem.Text

                            newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {ctsitem.Name, ctsitem.GetType.Name, ctsitem.Text, replaceText, hidden.ToString})
                            newlistviewitem.Tag = ptext
                            lstControls.Items.Add(newlistviewitem)
                        ElseIf TypeOf ctsitem Is ToolStripSeparator Then
                            replaceText = ""
                            ptext = PersistTextData.Where(Function(x) x.ControlName = ctsitem.Name And x.ParentName = GetParentControlName(c) And x.ElementName = PersistUICollection.GetElementNameRefined(c)).FirstOrDefault
                            If ptext IsNot Nothing Then
                                replaceText = ptext.TextReplacement
                                hidden = ptext.Hidden
                            Else
                                ptext = New SharedRemoting.PersistText
                                ptext.ControlName = ctsitem.Name
                                ptext.ControlType = ctsitem.GetType.Name
                                ptext.ElementName = PersistUICollection.GetElementNameRefined(c)
                                ptext.FormName = ControlParentForm.Name
                                ptext.ParentContainerName = c.Name
                                ptext.ParentName = GetParentControlName(c)
                                ptext.TextReplacement = ""
                                ptext.Hidden = False
                                replaceText = ""
                                hidden = False


                                PersistTextData.Add(ptext)

                            End If
                            ptext.CurrentText = ctsitem.Text

                            newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {ctsitem.Name, ctsitem.GetType.Name, ctsitem.Text, replaceText, hidden.ToString})
                            newlistviewitem.Tag = ptext
                            lstControls.Items.Add(newlistviewitem)
                        End If
                    Next
                ElseIf TypeOf c Is Infragistics.Win.UltraWinTabControl.UltraTabControl Then

                    ' Tabs of a nested tab control are keyed to BaseControl, through
                    ' ParentContainerName, ElementName and ParentName, rather than to the tab
                    ' control c itself.
                    For Each ctab As Infragistics.Win.UltraWinTabControl.UltraTab In (TryCast(c, Infragistics.Win.UltraWinTabControl.UltraTabControl)).Tabs
                        replaceText = ""
                        ptext = PersistTextData.Where(Function(x) x.ControlName = ctab.Key And x.ParentContainerName = SharedRemoting.PersistText.GetControlName(BaseControl) And x.ElementName = PersistUICollection.GetElementNameRefined(BaseControl)).FirstOrDefault
                        If ptext IsNot Nothing Then
                            replaceText = ptext.TextReplacement
                            hidden = ptext.Hidden
                        Else
                            ptext = New SharedRemoting.PersistText
                            ptext.ControlName = ctab.Key
                            ptext.ControlType = ctab.GetType.Name
                            ptext.ElementName = PersistUICollection.GetElementNameRefined(BaseControl)
                            ptext.FormName = ControlParentForm.Name
                            ptext.ParentName = GetParentControlName(BaseControl)
                            ptext.ParentContainerName = SharedRemoting.PersistText.GetControlName(BaseControl)

                            ptext.TextReplacement = ""
                            ptext.Hidden = False
                            replaceText = ""
                            hidden = False
                            PersistTextData.Add(ptext)

                        End If
                        ptext.CurrentText = ctab.Key

                        newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {ctab.Key, ctab.GetType.Name, ctab.Text, replaceText, hidden.ToString})
                        newlistviewitem.Tag = ptext
                        lstControls.Items.Add(newlistviewitem)
                    Next
                Else

                    replaceText = ""
                    ' Ordinary controls match on ParentName equal to the base control's name. New
                    ' entries here leave ParentContainerName unset, unlike the tool strip and tab
                    ' branches.
                    ptext = PersistTextData.Where(Function(x) x.ControlName = c.Name And x.ParentName = SharedRemoting.PersistText.GetControlName(BaseControl) And x.ElementName = PersistUICollection.GetElementNameRefined(c)).FirstOrDefault
                    If ptext IsNot Nothing Then
                        replaceText = ptext.TextReplacement
                        hidden = ptext.Hidden
                    Else
                        ptext = New SharedRemoting.PersistText
                        ptext.ControlName = c.Name
                        ptext.ControlType = c.GetType.Name
                        ptext.ElementName = PersistUICollection.GetElementNameRefined(c)
                        ptext.FormName = ControlParentForm.Name
                        ptext.ParentName = SharedRemoting.PersistText.GetControlName(BaseControl)
                        ptext.TextReplacement = ""
                        ptext.Hidden = False
                        replaceText = ""
                        hidden = False
                        PersistTextData.Add(ptext)

                    End If
                    ptext.CurrentText = c.Text

                    newlistviewitem = New System.Windows.Forms.ListViewItem(New String() {c.Name, c.GetType.Name, c.Text, replaceText, hidden.ToString})
                    newlistviewitem.Tag = ptext
                    lstControls.Items.Add(newlistviewitem)
                End If

            Next
        End If

        ' CurrentPersistText is still unset after the first load, so this hides the detail panels
        ' until a row is selected.
        UpdateDetail()

    End Sub

    ''' <summary>
    ''' Returns pcontrol first if it is a text-bearing type, then descends into its children
    ''' depth-first, so each control comes before its descendants. Child calls pass True, which lets
    ''' tab controls below the top level be walked as well. The Contains checks keep each control in
    ''' the list once.
    ''' </summary>
    Private Function GetControls(ByVal pcontrol As Control, Optional allowtabcontrol As Boolean = False) As List(Of Control)

        Dim clist As New List(Of Control)

        'to text controls, include the base control if not included
        If TypeOf pcontrol Is Form OrElse _
           TypeOf pcontrol Is Label OrElse _
            TypeOf pcontrol Is RadioButton OrElse _
            TypeOf pcontrol Is CheckBox OrElse _
            TypeOf pcontrol Is Button OrElse _
            TypeOf pcontrol Is Infragistics.Win.Misc.UltraGroupBox OrElse _
            TypeOf pcontrol Is ToolStrip OrElse _
            TypeOf pcontrol Is TextBox OrElse _
            TypeOf pcontrol Is Infragistics.Win.UltraControlBase OrElse _
            TypeOf pcontrol Is ComboBox OrElse _
            TypeOf pcontrol Is MaskedTextBox OrElse _
             TypeOf pcontrol Is DateTimePicker OrElse _
           TypeOf pcontrol Is C1.Win.C1FlexGrid.C1FlexGrid Then
            If clist.Contains(pcontrol) = False Then
                clist.Add(pcontrol)
            End If
        End If

        'recurse on subcontrols for the controls
        'do not handle for Ultratabcontrol
        If Not TypeOf pcontrol Is Infragistics.Win.UltraWinTabControl.UltraTabControl OrElse allowtabcontrol Then
            For Each sci As Control In pcontrol.Controls
                For Each crecurse As Control In GetControls(sci, True)
                    If clist.Contains(crecurse) = False Then
                        clist.Add(crecurse)
                    End If
                Next
                'to text controls, include the base control if not included
                If TypeOf sci Is Label OrElse _
                    TypeOf sci Is RadioButton OrElse _
                    TypeOf sci Is CheckBox OrElse _
                    TypeOf sci Is Button OrElse _
                    TypeOf sci Is Infragistics.Win.Misc.UltraGroupBox OrElse _
                    TypeOf sci Is ToolStrip OrElse _
                    TypeOf sci Is TextBox OrElse _
                    TypeOf sci Is Infragistics.Win.UltraControlBase OrElse _
                    TypeOf sci Is ComboBox OrElse _
                    TypeOf sci Is MaskedTextBox OrElse _
                     TypeOf sci Is DateTimePicker OrElse _
                    TypeOf sci Is C1.Win.C1FlexGrid.C1FlexGrid Then
                    ' The recursive call above can already have returned sci. sci is added here
                    ' only if it is not yet present, its type name lacks "translated" and its text
                    ' lacks "{".
                    If sci.GetType.Name.ToLower.Contains("translated") = False AndAlso sci.Text.Contains("{") = False AndAlso clist.Contains(sci) = False Then
                        clist.Add(sci)
                    End If
                End If
            Next
        End If

        Return clist

    End Function

    ''' <summary>
    ''' Walks up from c itself, inclusive, to the first control whose type name starts with "uc" or
    ''' that is a Form, and returns that control's persisted name. It returns an empty string when c
    ''' is Nothing or no such ancestor exists. Unlike FindBaseControl, it has no level limit and no
    ''' "FENRIZA" name test.
    ''' </summary>
    Private Function GetParentControlName(ByVal c As Control) As String
        Dim parentname As String = String.Empty
        If c IsNot Nothing Then
            Dim pnlparent As Control = Nothing
            Dim ctestparent As Control = c
            While pnlparent Is Nothing AndAlso ctestparent IsNot Nothing
                If ctestparent.GetType.Name.StartsWith("uc") OrElse TypeOf ctestparent Is Form Then
                    pnlparent = ctestparent
                    Exit While
                End If
                ctestparent = ctestparent.Parent
            End While

            If pnlparent IsNot Nothing Then
                parentname = SharedRemoting.PersistText.GetControlName(pnlparent)
            End If

        End If
        Return parentname
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Edits have already been written into the shared PersistText entries, so Cancel only
        ' reports the result and does not undo them.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Setting DialogResult closes the form when it was shown with ShowDialog. The caller reads
        ' the entries from the list it passed in.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lstControls_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstControls.ItemSelectionChanged

        ' Deselect events are ignored, so the detail panel keeps the last selected entry until
        ' another row is selected.
        If e.IsSelected Then
            CurrentPersistText = TryCast(e.Item.Tag, SharedRemoting.PersistText)
        End If

    End Sub
    ''' <summary>
    ''' True only while UpdateDetail fills the controls, so the change handlers can tell program
    ''' updates from user edits.
    ''' </summary>
    Private _loadingDetail As Boolean = False

    ''' <summary>
    ''' Copies the current entry into the detail controls, or hides the panels when there is none.
    ''' The Finally block clears the guard even if filling fails, so later user edits are not
    ''' ignored.
    ''' </summary>
    Private Sub UpdateDetail()

        Try
            _loadingDetail = True

            If CurrentPersistText Is Nothing Then
                pnlLeft.Visible = False
                pnlText.Visible = False
            Else
                pnlLeft.Visible = True
                pnlText.Visible = True

                lblStart.Text = String.Format("Replace  ""{0}""  with: ", CurrentPersistText.CurrentText)
                ' pnlLeft is sized to end 10 pixels after the label. For example, a label at X=5
                ' with width 150 gives a panel width of 165.
                pnlLeft.Width = lblStart.Location.X + lblStart.Size.Width + 10
                txtReplace.Text = CurrentPersistText.TextReplacement
                chkHidden.Checked = CurrentPersistText.Hidden
            End If
        Finally
            _loadingDetail = False
        End Try

    End Sub

    ''' <summary>
    ''' Writes the typed text into the current entry at once, then updates column 3 of the row whose
    ''' Tag is that same object, compared by reference.
    ''' </summary>
    Private Sub txtReplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReplace.TextChanged

        If _loadingDetail = False AndAlso CurrentPersistText IsNot Nothing Then
            CurrentPersistText.TextReplacement = txtReplace.Text
            For Each lvi As System.Windows.Forms.ListViewItem In lstControls.Items
                If lvi.Tag Is CurrentPersistText Then lvi.SubItems(3).Text = txtReplace.Text
            Next

        End If

    End Sub

    ''' <summary>
    ''' Stores the hidden flag and updates column 4 of the matching row. When the replacement is
    ''' blank or whitespace, it is first set to the current text, and txtReplace shows that value
    ''' the next time UpdateDetail runs.
    ''' </summary>
    Private Sub chkHidden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHidden.CheckedChanged

        If _loadingDetail = False AndAlso CurrentPersistText IsNot Nothing Then
            CurrentPersistText.Hidden = chkHidden.Checked
            If CurrentPersistText.TextReplacement.Trim.Length = 0 Then
                CurrentPersistText.TextReplacement = CurrentPersistText.CurrentText
            End If
            For Each lvi As System.Windows.Forms.ListViewItem In lstControls.Items
                If lvi.Tag Is CurrentPersistText Then lvi.SubItems(4).Text = chkHidden.Checked.ToString
            Next
        End If

    End Sub


End Class
