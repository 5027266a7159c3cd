' Edits a Word document template in a form: LoadData fills the prompt, action, docket code and
' type controls from the template, the Load handler puts its stored WordprocessingML bytes into
' the text control, and SaveButton_Click writes everything back. The shared _changed flag decides
' whether the document body is re-serialized into FileContent on save. Prompt selection plus the
' chosen type drive GetTemplateType, which picks the object type that the builder form opened by
' ShowEditor works from. Text dragged from the generated text box or the special labels can be
' dropped into the text control.
Imports System.IO
Imports CourtDataLayer
Imports FENRIZA.Court.Business
Imports TXTextControl

Partial Public Class frmWordEditor
    ''' <summary>
    ''' Set only while LoadData fills the controls, so PromptListBox_Changed ignores the check
    ''' events raised during that fill.
    ''' </summary>
    Dim _loading As Boolean
    Public _template As cDocumentTemplate

    ''' <summary>The ID of the template this editor has open.</summary>
    Public ReadOnly Property TemplateId As Integer
        Get
            ' Stays 0 for a template that has never been saved; SaveButton_Click uses that 0 to
            ' recognise a new template.
            Return _template.ID
        End Get
    End Property
    ''' <summary>
    ''' The template is stored before InitializeComponent and LoadData because both the title line
    ''' and LoadData read it.
    ''' </summary>
    Public Sub New(template As cDocumentTemplate)


        _template = template
        ' This call is required by the designer.
        InitializeComponent()
        ' Appended after InitializeComponent so the caption set by the designer is kept and
        ' extended rather than overwritten.
        Me.Text &= _template.Title
        LoadData()
    End Sub
    Private Sub LoadData()
        _loading = True
        PromptListBox.DisplayMember = "PromptName"
        PromptListBox.ValueMember = "DocumentTemplatePromptID"
        ' Re-reads the prompt catalogue so the check list shows the current set; a prompt is
        ' pre-checked when the template already links a prompt with the same ID.
        Globals.DocumentTemplatePrompts.Refresh()
        For Each prompt In Globals.DocumentTemplatePrompts
            PromptListBox.Items.Add(prompt, _template.Prompts.Any(Function(x) x.DocumentTemplatePromptID = prompt.DocumentTemplatePromptID))
        Next

        ActionComboBox.DisplayMember = "Description"
        ActionComboBox.ValueMember = "ActionID"

        ActionComboBox.Items.AddRange(Globals.Actions.ToArray())
        ' Selects the action whose ActionID matches the template; with no match FirstOrDefault
        ' yields Nothing and no action is selected.
        ActionComboBox.SelectedItem = Globals.Actions.FirstOrDefault(Function(x) x.ActionID = _template.ActionID)

        ' Binds the docket code picker to the template's DocketCodeId; SaveButton_Click later
        ' reads its Value back into that field.
        With DocketCode
            .FENRIZASelectedObject = _template
            .FENRIZAValueFieldName = "DocketCodeId"
            .SetTranslationFromFieldDefaults()
            .FENRIZADisplayClassObject = Globals.DocketCodes
            .Init()
        End With
        TitleTextBox.Text = _template.Title
        DescriptionTextBox.Text = _template.Description
        ' Each entry's Value is the template's numeric Type as text, so the same numbers are used
        ' by GetTemplateType and SaveButton_Click.
        Dim list = {
            New ucWordForm.KV With {.Key = "Case", .Value = "0"},
            New ucWordForm.KV With {.Key = "eFile", .Value = "1"},
            New ucWordForm.KV With {.Key = "CaseEvent", .Value = "2"},
            New ucWordForm.KV With {.Key = "CaseCharge", .Value = "3"},
            New ucWordForm.KV With {.Key = "CaseProcessAction", .Value = "4"},
            New ucWordForm.KV With {.Key = "PaymentPlan", .Value = "5"},
            New ucWordForm.KV With {.Key = "CaseBond", .Value = "6"},
            New ucWordForm.KV With {.Key = "CaseDocket", .Value = "7"},
            New ucWordForm.KV With {.Key = "CaseHoldingAccount", .Value = "8"},
            New ucWordForm.KV With {.Key = "Purge", .Value = "9"},
            New ucWordForm.KV With {.Key = "Restitution", .Value = "10"},
            New ucWordForm.KV With {.Key = "Transaction", .Value = "11"}
        }
        TypeComboBox.Items.AddRange(list)
        TypeComboBox.DisplayMember = "Key"
        TypeComboBox.ValueMember = "Value"
        ' Matches on the string form of Type, e.g. a template with Type 3 selects the "CaseCharge"
        ' entry; an unlisted number leaves nothing selected.
        TypeComboBox.SelectedItem = list.FirstOrDefault(Function(x) x.Value = _template.Type.ToString())
        CaseEventCheckBox.Checked = _template.PromptForCaseEvent

        PromptComboBox.DisplayMember = "PromptName"
        PromptComboBox.ValueMember = "DocumentTemplatePromptID"

        ' A default-constructed prompt is always the first entry, ahead of the template's linked
        ' prompts; PromptListBox_Changed rebuilds the list in the same order.
        PromptComboBox.Items.Add(New cDocumentTemplatePrompt())

        PromptComboBox.Items.AddRange(_template.Prompts.ToArray())

        _loading = False
    End Sub
    ''' <summary>
    ''' True once the document body differs from FileContent; only then does SaveButton_Click
    ''' serialize the text control again.
    ''' </summary>
    Dim _changed As Boolean
    Private Sub Editor_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Yes runs the full save path, No closes without saving, and Cancel keeps the form open.
        Dim res = MessageBox.Show("Do you want to save the form before closing?", "Save", MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            SaveButton_Click(Nothing, Nothing)
        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the checked state is applied, so CheckedItems still reflects the old
    ''' state when this handler runs.
    ''' </summary>
    Private Sub PromptListBox_Changed(sender As Object, e As ItemCheckEventArgs) Handles PromptListBox.ItemCheck
        If Not _loading Then
            PromptComboBox.Items.Clear()
            PromptComboBox.Items.Add(New cDocumentTemplatePrompt())
            For Each prompt As cDocumentTemplatePrompt In PromptListBox.CheckedItems
                ' Drops the item that is being unchecked, because it is still in CheckedItems at
                ' this point.
                If Not (e.NewValue = CheckState.Unchecked AndAlso prompt Is PromptListBox.Items(e.Index)) Then
                    PromptComboBox.Items.Add(prompt)
                End If
            Next
            If e.NewValue = CheckState.Checked Then
                ' Adds the item that is being checked, because it is not yet in CheckedItems.
                PromptComboBox.Items.Add(PromptListBox.Items(e.Index))
            End If
        End If
    End Sub

    ''' <summary>
    ''' A template without content starts with an empty document.
    ''' </summary>
    Private Sub Loaded(sender As Object, e As EventArgs) Handles Me.Load
        If _template.FileContent IsNot Nothing Then
            TextControl1.Load(_template.FileContent, BinaryStreamType.WordprocessingML)
        Else
            TextControl1.Text = ""
        End If
        ' Cleared after loading so that Changed events raised by the load itself do not count as
        ' edits.
        _changed = False
    End Sub

    Private Sub PromptComboBox_SelectionChanged(sender As Object, e As EventArgs) Handles PromptComboBox.SelectedIndexChanged
        ' The multi button stays enabled when nothing is selected or when the selected prompt's
        ' selection type is anything other than IndividualValue.
        MultiButton.Enabled = PromptComboBox.SelectedItem Is Nothing OrElse CType(PromptComboBox.SelectedItem, cDocumentTemplatePrompt).SelectionTypeEnum <> DocumentTemplatePromptSelectionType.IndividualValue
    End Sub

    ''' <summary>
    ''' Starts from cCase, which also covers type values 0 and 1 and no selection. It then narrows
    ''' to the element type of the collection the selected prompt names on that type.
    ''' </summary>
    Private Function GetTemplateType() As Type
        Dim type As Type = GetType(cCase)

        If TypeComboBox.SelectedItem IsNot Nothing Then
            Select Case Convert.ToInt32(CType(TypeComboBox.SelectedItem, ucWordForm.KV).Value)
                Case 2
                    type = GetType(cCaseEvent)
                Case 3
                    type = GetType(cCaseCharge)
                Case 4
                    type = GetType(cCaseProcessAction)
                Case 5
                    type = GetType(cPaymentPlan)
                Case 6
                    type = GetType(cCaseBond)
                Case 7
                    type = GetType(cCaseDocket)
                Case 8
                    type = GetType(cCaseHoldingAccount)
                Case 9
                    type = GetType(cPurge)
                Case 10
                    type = GetType(cRestitution)
                Case 11
                    type = GetType(cTransaction)

            End Select
        End If
        If PromptComboBox.SelectedItem IsNot Nothing Then
            Dim sType = CType(PromptComboBox.SelectedItem, cDocumentTemplatePrompt).PromptType
            If Not String.IsNullOrWhiteSpace(sType) Then
                ' Plural form of the prompt type, e.g. "Party" becomes "Parties" and "Charge"
                ' becomes "Charges", which is then looked up as a property name.
                If sType.EndsWith("y") Then
                    sType = sType.Substring(0, sType.Length - 1) & "ies"
                Else
                    sType = sType & "s"
                End If
                Dim prop = type.GetProperty(sType)
                If prop IsNot Nothing Then
                    ' Takes the first generic argument of the property type's first interface as
                    ' the element type of the collection.
                    Dim newtype = prop.PropertyType.GetInterfaces().First().GetGenericArguments().First()
                    If newtype IsNot Nothing Then
                        type = newtype
                    End If
                End If

            End If

        End If
        Return type
    End Function

    Private Sub SingleButton_Click(sender As Object, e As EventArgs) Handles SingleButton.Click
        ShowEditor(False)
    End Sub
    Private Sub ShowEditor(multi As Boolean)
        Dim prompt As cDocumentTemplatePrompt = If(PromptComboBox.SelectedItem IsNot Nothing, CType(PromptComboBox.SelectedItem, cDocumentTemplatePrompt), Nothing)
        ' With no prompt selected, the builder gets an empty prompt name, and the collection flag
        ' is True only for prompts whose selection type is Collection.
        Dim form = New frmWordEditorBuilder(Me, GetTemplateType(), If(prompt IsNot Nothing, prompt.PromptName, ""), multi, If(prompt IsNot Nothing, prompt.SelectionTypeEnum = DocumentTemplatePromptSelectionType.Collection, False))
        form.Show(Me)
    End Sub
    Private Sub MultiButton_Click(sender As Object, e As EventArgs) Handles MultiButton.Click
        ShowEditor(True)
    End Sub

    Private Sub GeneratedTextBox_MouseDown(sender As Object, e As EventArgs) Handles GeneratedTextBox.MouseDown
        ' Starts a move drag of the text box contents; TextControl1_DragEnter accepts it because
        ' it is a string.
        Me.DoDragDrop(GeneratedTextBox.Text, DragDropEffects.Move)
    End Sub

    Private Sub LoadButton_Click(sender As Object, e As EventArgs) Handles LoadButton.Click
        Try
            Using Dialog As New OpenFileDialog()
                If Dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    Dim myBytes() As Byte = Nothing
                    Using ms = New IO.MemoryStream()
                        Using fs = Dialog.OpenFile()
                            fs.CopyTo(ms)
                        End Using
                        myBytes = ms.ToArray()
                        ms.Close()
                    End Using
                    ' A .doc file is loaded as MSWord, and _changed is set so the next save
                    ' re-serializes it as WordprocessingML. Any other file is stored as-is and
                    ' saved immediately.
                    If System.IO.Path.GetExtension(Dialog.FileName) = ".doc" Then
                        Me.TextControl1.Load(myBytes, TXTextControl.BinaryStreamType.MSWord)
                        _changed = True
                    Else
                        Me.TextControl1.Load(myBytes, TXTextControl.BinaryStreamType.WordprocessingML)
                        ' FileContent has to be set before SetFieldList, which extracts the field
                        ' list from these bytes.
                        _template.FileContent = myBytes
                        SetFieldList()
                        _template.Save()
                        _changed = False
                    End If
                End If
            End Using
        Catch ex As System.IO.IOException
            ' An IOException, for example when the file is locked by another program, is reported
            ' instead of being raised.
            MessageBox.Show("Make sure the word document is not opened and try again.")
        End Try


    End Sub
    Private _openPath As String
    Private Sub OpenButton_Click(sender As Object, e As EventArgs) Handles OpenButton.Click
        ' Each open removes the previous temp copy first, so only the latest one is left on disk.
        DeleteOpenPath()
        ' The file is written to the temp folder under a random name.
        _openPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName() & ".docx")
        TextControl1.Save(_openPath, StreamType.WordprocessingML)
        ' Opens the temp .docx with the shell's default handler for that extension.
        System.Diagnostics.Process.Start(_openPath)

    End Sub
    Private Sub DeleteOpenPath()
        ' A failed delete is swallowed, and the path is left as it is.
        If Not String.IsNullOrWhiteSpace(_openPath) AndAlso System.IO.File.Exists(_openPath) Then
            Try
                System.IO.File.Delete(_openPath)
            Catch

            End Try
        End If
    End Sub
    ''' <summary>
    ''' All three labels share this handler and drag their own caption text.
    ''' </summary>
    Private Sub Special_MouseDown(sender As Object, e As EventArgs) Handles Label10.MouseDown, Label11.MouseDown, Label12.MouseDown
        Me.DoDragDrop(CType(sender, Label).Text, DragDropEffects.Move)
    End Sub

    Private Sub TextControl1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextControl1.DragEnter
        ' Only string data gets a drop effect; any other data leaves the effect unchanged.
        If e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub TextControl1_Changed(sender As Object, e As EventArgs) Handles TextControl1.Changed
        _changed = True
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        _template.Title = TitleTextBox.Text
        _template.Description = DescriptionTextBox.Text
        ' If the picker's value cannot be parsed, TryParse writes 0 into DocketCodeId.
        Integer.TryParse(Convert.ToString(DocketCode.Value), _template.DocketCodeId)
        ' No type selected saves Type 0, which matches the "Case" entry.
        _template.Type = Convert.ToInt32(If(TypeComboBox.SelectedItem Is Nothing, "0", CType(TypeComboBox.SelectedItem, ucWordForm.KV).Value))
        _template.ActionID = If(ActionComboBox.SelectedItem Is Nothing, 0, CType(ActionComboBox.SelectedItem, cAction).ActionID)
        _template.PromptForCaseEvent = CaseEventCheckBox.Checked

        ' A new template is saved here first so that it has an ID before prompt links are created
        ' against it.
        If _template.ID = 0 Then
            _template.UniqueId = Guid.NewGuid()
            _template.PartyId = Database.CurrentUser.PartyID
            _template.Save()
        End If
        Dim keepids As New List(Of cDocumentTemplatePrompt)
        ' Creates a link for each checked prompt that is not yet linked, and records every checked
        ' prompt in keepids.
        For Each x As cDocumentTemplatePrompt In PromptListBox.CheckedItems
            If Not _template.Prompts.Contains(x.DocumentTemplatePromptID) Then
                Dim link As New cDocumentTemplatePromptLink(Database, Globals)
                link.DocumentTemplatePromptID = x.DocumentTemplatePromptID
                link.DocumentTemplateID = _template.ID
                link.Save()
            End If
            keepids.Add(x)
        Next
        ' Deletes the link of any previously linked prompt that is no longer checked, found
        ' through its DocumentTemplatePromptLinkID.
        For Each x As cDocumentTemplatePrompt In _template.Prompts
            If keepids.FirstOrDefault(Function(y) y.DocumentTemplatePromptID = x.DocumentTemplatePromptID) Is Nothing Then
                Dim link As New cDocumentTemplatePromptLink(Database, Globals)
                link.Load(x.DocumentTemplatePromptLinkID)
                link.Delete(True)
            End If
        Next
        ' Reloads the prompts so they reflect the link rows just added or deleted.
        _template.RefreshPrompts()
        If _changed Then
            ' Writes the current document into FileContent before SetFieldList reads it.
            TextControl1.Save(_template.FileContent, BinaryStreamType.WordprocessingML)
            SetFieldList()
            _changed = False
        End If

        ' Saves the template again to persist the edited fields, content and field list.
        _template.Save()
    End Sub

    Private Sub SetFieldList()
        ' Rebuilds FieldList from the current FileContent bytes, so callers must update
        ' FileContent first.
        _template.FieldList = BaseDocumentTemplate.GetFieldListFromWord(_template.FileContent, _template)
    End Sub
End Class
