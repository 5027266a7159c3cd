' Fills a document template's fields from a case, shows them as editable rows beside a live
' preview, and then completes, signs or queues this template together with the other templates
' selected on the parent frmWordForm. The constructor picks the viewer through ShowTemplate. Load
' then runs RenderFields, which may prompt for a case event and for prompt selections inside
' GetFields, builds the sign and queue menus, and renders the Word preview. Each field control is
' tagged "S|field" or "L|list|||id". Any value change calls RenderDocument, which copies control
' values into _data through GetFieldData and CompareValues, reloads the merged document only when
' something changed, and pushes the same change into the other selected templates. _editMode
' switches between field-driven rendering and free editing in the text control, and HideShowEdit
' recomputes button visibility from it and from the template's queued and signed state.
Imports BMCommon.Extensions
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared.ImageManipulation
Imports FENRIZA.Shared.Extensions
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.GalsaLix
Imports System.Drawing.Imaging

Public Class ucWordForm
    ''' <summary>
    ''' Word bytes of the last completed document. CompleteTemplate sets them from
    ''' GetCompletedDocument, or from the text control in edit mode, and AsWordToolStripMenuItem
    ''' opens them.
    ''' </summary>
    Private _wordCompleteCopy As Byte()
    ''' <summary>
    ''' The template version this control shows. Rows from the parent form are matched against it by
    ''' reference (Is) to find this control's own row.
    ''' </summary>
    Private ReadOnly _template As cDocumentTemplateVersion
    Private ReadOnly _version As Boolean = False
    Private ReadOnly _id As Integer
    ''' <summary>
    ''' Fields and lists built by RenderFields. Every field control writes back into this object,
    ''' and Loaded, LoadQueueParties and HideShowEdit test it for a "Signature" field, so it must be
    ''' set before any of them runs.
    ''' </summary>
    Private _data As DocumentTemplateInformation
    Private ReadOnly _t As System.Type
    Private ReadOnly _c As cCase
    ''' <summary>
    ''' When True, the text control is editable, and its content is saved in place of a re-merged
    ''' template by Queue, Complete and SaveDocument.
    ''' </summary>
    Private _editMode As Boolean = False
    ''' <summary>
    ''' Path of the last temporary file opened by OpenFile. DeleteOpenPath removes it before the
    ''' next open and on Closed.
    ''' </summary>
    Private _openPath As String
    Private _signSave As Boolean = False
    Private ReadOnly _signSavePartyId As Integer = 0
    Private ReadOnly _signImage As Image = Nothing
    Private ReadOnly _parentForm As frmWordForm = Nothing
    Private ReadOnly _q As cQuery = Nothing
    ''' <summary>
    ''' Taken from frmWordForm only for non-PDF templates. For PDF templates it stays Nothing, so
    ''' RenderDocument does nothing and HideShowEdit skips the ribbon.
    ''' </summary>
    Private _formControl As ucWordFormControl

#Region "Initialization"
    ''' <summary>
    ''' Viewer for PDF templates and for completed or printed output. PrintTemplate and the
    ''' PrintComplete callback use it.
    ''' </summary>
    Private _pdfControl As CefBrowser
    ''' <summary>
    ''' Format used whenever the text control's content is saved as PDF, in CompleteTemplate and
    ''' HandleSignSave.
    ''' </summary>
    Private ReadOnly _pdfSaveFormat As TXTextControl.BinaryStreamType = TXTextControl.BinaryStreamType.AdobePDF
    ''' <summary>
    ''' _template is set before ShowTemplate because ShowTemplate reads its DocumentType and
    ''' content. A blank title keeps the designer's Text.
    ''' </summary>
    Public Sub New(ByVal parentForm As frmWordForm, ByVal q As cQuery, ByVal template As cDocumentTemplateVersion, ByVal id As Integer, ByVal t As Type, ByVal c As cCase, Optional ByVal title As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _parentForm = parentForm


        _template = template
        ShowTemplate()
        _version = True

        _id = id
        _t = t
        _c = c
        _q = q

        ' FieldsLoaded is set only for templates with a positive ID.
        If _template.ID > 0 Then
            _template.FieldsLoaded = True
        End If
        Me.Text = If(String.IsNullOrWhiteSpace(title), Me.Text, title)

        ' Binds the docket code picker to the template's DocketCodeId, with Globals.DocketCodes as
        ' its choices. Its Value is later passed when the template is completed or signed, and it
        ' selects the prompt shown afterwards.
        Dim fenriza = DocketCode
        fenriza.FENRIZASelectedObject = _template.Template
        fenriza.FENRIZAValueFieldName = "DocketCodeId"
        fenriza.SetTranslationFromFieldDefaults
        fenriza.FENRIZADisplayClassObject = Globals.DocketCodes
        fenriza.Init
    End Sub
    ''' <summary>
    ''' When fileContent is given, it is shown in the PDF control in place of the template's own
    ''' content for this load, for Word templates too. The Word form control is removed only when it
    ''' is the first child of Panel1.
    ''' </summary>
    Private Sub ShowTemplate(Optional fileContent As Byte() = Nothing)
        If fileContent IsNot Nothing OrElse _template.DocumentType.Equals(DocumentType.PDF.ToString()) Then
            If Panel1.Controls.Count > 0 AndAlso TypeOf Panel1.Controls(0) Is ucWordFormControl Then
                Panel1.Controls.Clear()
            End If
            ' The PDF control is taken from frmWordForm once, then reused for every later load.
            If _pdfControl Is Nothing Then
                _pdfControl = frmWordForm.PDFControls
                _pdfControl.Dock = DockStyle.Fill
            End If
            Panel1.Controls.Add(_pdfControl)
            _pdfControl.ShowLoading()
            ' Bytes passed in take priority; otherwise the template's own FileContent is loaded.
            _pdfControl.Load(_template.ID, If(fileContent, _template.FileContent), 0, 1, True)
            _pdfControl.HideLoading()
        Else
            ' The Word control's contents are reset only on first use. Later calls just add it
            ' back and bring it in front of a PDF control that may still be in the panel.
            If _formControl Is Nothing Then
                _formControl = frmWordForm.WordFormControl
                _formControl.TextControl1.ResetContents
                _formControl.Dock = DockStyle.Fill
            End If
            Panel1.Controls.Add(_formControl)
            _formControl.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' RenderFields must run first because everything after it reads _data. PDF templates keep
    ''' their fields disabled and skip signature loading and the Word render.
    ''' </summary>
    Private Sub Loaded(sender As Object, e As EventArgs) Handles Me.Load
        'Loading the user control, clear the wait cursor.
        System.Windows.Forms.Application.UseWaitCursor = False

        Dim isPDF As Boolean = _template.DocumentType.Equals(DocumentType.PDF.ToString())

        'Populate all of the Fields
        RenderFields()

        If Not isPDF Then
            'Always try and load the signatures on the document so we can easily figure out when to put the signature blocks on the screen.
            LoadSignatures()
        End If

        'Hide the Cancel button to edit the document.
        HideShowEdit()

        EnableDisableEdit(Not isPDF)

        'If the document is queueable and has not been signed, then you can show the signature button to someone other than the assigned user.
        If _data.SingleValues.Any(Function(x) x.Field = "Signature") Then
            LoadSignParties(SignButton)
        End If

        ' Alway show the Queue button to someone other than the assigned user
        LoadQueueParties()

        'Always render the document to make sure it is populated correctly.
        If Not isPDF Then
            ' firstTime makes GetFieldData return _data's JSON without reading the controls, so
            ' the first render always loads, with highlighting on.
            RenderDocument(True, False, True)
        End If
    End Sub
    Private Sub LoadSignatures()
        ' Fills _template.Signatures, which AddSignatureBox checks to decide whether a field can
        ' still be signed.
        _template.LoadSignatures(_q)
    End Sub


#End Region

#Region "Prompts"
    ''' <summary>
    ''' Asks only when the template has prompts and no stored PromptSelection, so a saved selection
    ''' is never asked for again. Non-StaysTogether prompts are asked first so their answers can be
    ''' copied into the templates spawned below. A cancelled dialog adds nothing for that prompt.
    ''' </summary>
    Private Sub SelectPrompts()
        If _template.Prompts.Items.Count > 0 AndAlso String.IsNullOrWhiteSpace(_template.PromptSelection) Then
            Dim selections As New DocumentTemplatePromptSelections
            For Each Prompt In _template.Prompts.Where(Function(x) x.SelectionTypeEnum <> DocumentTemplatePromptSelectionType.StaysTogether)
                Using frm As New frmPromptSelectItems(Prompt)
                    If frm.ShowDialog() = DialogResult.OK Then
                        selections.Add(
                            new DocumentTemplatePromptSelection With { 
                                .DocumentTemplatePromptID = Prompt.DocumentTemplatePromptID, 
                                .Selections = frm.SelectedItems.ToList()
                            }
                        )
                    End If
                End Using
            Next
            ' For a StaysTogether prompt, every selected item after the first gets its own
            ' template on the parent form, and the first item stays with this one. Example:
            ' choosing items 4, 7 and 9 spawns two templates, for 7 and for 9, while this one
            ' keeps 4. All three carry AllSelections [4, 7, 9].
            For Each Prompt In _template.Prompts.Where(Function(x) x.SelectionTypeEnum = DocumentTemplatePromptSelectionType.StaysTogether)
                Using frm As New frmPromptSelectItems(Prompt)
                    If frm.ShowDialog() = DialogResult.OK Then
                        For Each s In frm.SelectedItems.Skip(1)
                            Dim allSelections As New DocumentTemplatePromptSelections
                            ' Each spawned template receives the selections gathered so far plus
                            ' its single item. StaysTogether prompts asked later are not included
                            ' in it.
                            allSelections.AddRange(selections)
                            allSelections.Add(
                                New DocumentTemplatePromptSelection With {
                                    .DocumentTemplatePromptID = Prompt.DocumentTemplatePromptID,
                                    .Selections = New List(Of Integer) From {s},
                                    .AllSelections = frm.SelectedItems.ToList()
                                }
                            )
                            _parentForm.AddPromptTemplate(_template, _c, _id, _t, _q, allSelections)
                        Next

                        selections.Add(
                            new DocumentTemplatePromptSelection With {
                                .DocumentTemplatePromptID = Prompt.DocumentTemplatePromptID,
                                .AllSelections = frm.SelectedItems.ToList(),
                                .Selections = New List(Of Integer) From {frm.SelectedItems(0)}
                            }
                        )
                    End If
                End Using
            Next
            ' The selections are stored on the template and persisted, so the guard above skips
            ' the prompts next time.
            _template.PromptSelections = selections
            _template.SavePromptSelections(selections)
        End If

    End Sub
    ''' <summary>
    ''' One event chosen here is saved to every template on the parent form that has no event yet,
    ''' so those templates do not prompt again. Cancelling, or confirming with nothing selected,
    ''' leaves every event unset.
    ''' </summary>
    Private Sub SelectPromptEvent()
        'If the template needs an event and the event has not been set, try and prompt for it.
        If _template.Template.PromptForCaseEvent AndAlso _template.CaseEventId = 0 Then
            Using frm As New frmNextEvent2(Nothing, Nothing, 0, True)
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    If frm.SelectedEvents.Items.Count > 0 Then
                        Dim ev = frm.SelectedEvents.Items(0)
                        For Each template In _parentForm._templates.Where(Function(x) x.CaseEventId = 0)
                            template.SaveEvent(ev)
                        Next
                    End If
                End If
            End Using
        End If
    End Sub
#End Region

#Region "Fields"

    ''' <summary>
    ''' The event is chosen before GetFields because GetFields may show the prompt dialogs and needs
    ''' the template state they depend on.
    ''' </summary>
    Private Sub RenderFields()

        SelectPromptEvent()

        _data = GetFields(_template, _c, _id, _t)

        TableLayoutPanel1.SuspendLayout()

        ' Each field adds a label row and then its control row. AddRow appends rows in the order
        ' they are added, so single values come above lists, and each group appears in reverse of
        ' its data order.
        For Each singleValue In _data.SingleValues.AsEnumerable.Reverse
            AddLabel(singleValue)
            HandleSingleField(singleValue, False)
        Next

        ' A list whose template field is a prompt gets a button as its label. The button keeps the
        ' list in its Tag.
        For Each list In _data.Lists.AsEnumerable.Reverse
            If list.TemplateField IsNot Nothing AndAlso list.TemplateField.Prompt Then
                AddLabelButton(list)
            Else
                AddLabel(list)
            End If

            If list.Values IsNot Nothing Then
                For Each v In list.Values
                    ' Each list item becomes its own control, named "list|||id" so that
                    ' CompareValues can split it back. Example: item 12 of list "Children" gets
                    ' the tag "L|Children|||12".
                    HandleSingleField(New DocumentTemplateFieldAndValue With {.TemplateField = list.TemplateField, .Value = v.Value, .Field = list.Field + "|||" + v.Id.ToString()}, True)
                Next
            End If
        Next

        TableLayoutPanel1.ResumeLayout()

        TitleTextBox.Text = _template.Title
        DescriptionTextBox.Text = _template.Description

    End Sub

    ''' <summary>
    ''' On the first call for a template (Loaded False), it loads prompts, asks for selections, adds
    ''' the prompt data and normalises the values. Later calls only refetch fields and refresh
    ''' FieldList. SelectPrompts always works on this control's _template, whichever template is
    ''' passed in.
    ''' </summary>
    Private Function GetFields(template As cDocumentTemplateVersion, c As cCase, id As Integer, t As Type) As DocumentTemplateInformation

        If Not template.Loaded Then

            Dim data = BaseDocumentTemplate.GetFields(id, template, t)
            BaseDocumentTemplate.LoadPrompts(template, c)

            SelectPrompts()

            AsposeWordsProcessor.AddPrompts(data, template, c)

            template.Loaded = True

            For Each item In data.SingleValues
                If item.TemplateField IsNot Nothing Then
                    ' A combo with exactly one option fills an empty value with that option, as
                    ' AddComboBox does.
                    If item.TemplateField.ComboListData IsNot Nothing AndAlso item.TemplateField.ComboListData.Count = 1 Then
                        item.Value = If(
                            String.IsNullOrWhiteSpace(item.Value), 
                            item.TemplateField.ComboListData.Values.ElementAtOrDefault(0),
                            item.Value
                        )
                    ElseIf item.TemplateField.FieldType = FieldType.Money.ToString()
                        ' Empty money becomes "$0.00"; "1234.5" becomes "$1,234.50".
                        item.Value = CDec(If(String.IsNullOrWhiteSpace(item.Value), "0", item.Value)).ToString("$#,##0.00")
                    ElseIf item.TemplateField.FieldType = FieldType.Date.ToString() AndAlso Not String.IsNullOrWhiteSpace(item.Value)
                        ' A field name such as Hearing.ToString("yyyy") supplies its own format,
                        ' so the value is rendered as just its year. Other dates use the current
                        ' culture's short date.
                        If item.Field.Contains("ToString") Then
                            Dim match = Regex.Match(item.Field, "ToString\(""(.+)""\)")
                            item.Value = Convert.ToDateTime(item.Value).ToString(match.Groups(1).Value)
                        Else
                            item.Value = Convert.ToDateTime(item.Value).ToShortDateString()
                        End If
                    End If


                End If
            Next
            ' Data is stored only on this first-load path. FieldList, the JSON of the fields, is
            ' refreshed on both paths and is what later saves pass on.
            template.Data = data
            template.FieldList = BaseDocumentTemplate.GetJson(data)
            Return data
        Else
            Dim data = BaseDocumentTemplate.GetFields(id, template, t)
            template.FieldList = BaseDocumentTemplate.GetJson(data)
            Return data
        End If

    End Function
#End Region

#Region "Control Rendering"

#Region "Signing"
    ''' <summary>
    ''' Menu order is Sign Pad (party -1), the logged-in party, then every party in
    ''' DocumentTemplateAccess; the first two are bold. The identifier is the signature field's name
    ''' for per-field sign boxes and empty for the toolbar Sign button.
    ''' </summary>
    Private Sub LoadSignParties(signButton As ToolStripDropDownButton, Optional identifier As String = "")
        AddHandler AddMenuButton(signButton, "Sign Pad", -1, True, identifier).Click, AddressOf SignButton_Click
        AddHandler AddMenuButton(signButton, Globals.LoggedInParty.DisplayName, Globals.LoggedInParty.PartyID, True, identifier).Click, AddressOf SignButton_Click
        For Each item In Globals.DocumentTemplateAccess
            AddHandler AddMenuButton(signButton, item.PartyDisplayName, item.PartyId, False, identifier).Click, AddressOf SignButton_Click
        Next
    End Sub

#End Region

#Region "Queueing"
    Private Sub LoadQueueParties()
        ' Queue targets are offered only for templates with a "Signature" field. Their tags hold
        ' just a party id, which QueueButton_Click converts directly.
        If _data.SingleValues.Any(Function(x) x.Field = "Signature") Then
            AddHandler AddMenuButton(QueueButton, Globals.LoggedInParty.DisplayName, Globals.LoggedInParty.PartyID, False).Click, AddressOf QueueButton_Click
            For Each item In Globals.DocumentTemplateSharedWithParties
                AddHandler AddMenuButton(QueueButton, item.DisplayName, item.PartyId, False).Click, AddressOf QueueButton_Click
            Next
        End If
    End Sub
#End Region

#Region "Adding Rows"

    Private Function AddMenuButton(strip As ToolStripDropDownButton, text As String, partyId As Integer, bold As Boolean, Optional identifier As String = "") As ToolStripMenuItem
        Dim menuItem As New ToolStripMenuItem()
        menuItem.Text = text
        ' Tag format read by SignButton_Click: party 15 with identifier "JudgeSig" gives
        ' "15|JudgeSig"; Sign Pad with no identifier gives "-1".
        menuItem.Tag = partyId.ToString() + If(String.IsNullOrWhiteSpace(identifier), "", "|" + identifier)
        If bold Then
            menuItem.Font = New Font(menuItem.Font, FontStyle.Bold)
        End If
        strip.DropDownItems.Add(menuItem)
        Return menuItem
    End Function

    ''' <summary>
    ''' Combo data takes precedence over field type, and MONTH_AMOUNT is treated as money whatever
    ''' its type. Without a template field, a Sign value gets a sign box unless it is SigningDate,
    ''' Signature, or its name contains SignatureDate (ignoring case); everything else becomes a
    ''' text box.
    ''' </summary>
    Private Sub HandleSingleField(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        If singleValue.TemplateField IsNot Nothing Then
            If singleValue.TemplateField.ComboListData IsNot Nothing Then
                AddComboBox(singleValue, list)
            ElseIf singleValue.TemplateField.FieldType = FieldType.Checkbox.ToString()
                AddCheckBox(singleValue, list)
            ElseIf singleValue.TemplateField.FieldType = FieldType.Date.ToString()
                AddDateBox(singleValue, list)
            ElseIf singleValue.TemplateField.FieldType = FieldType.Number.ToString()
                AddNumberBox(singleValue, list)
            ElseIf singleValue.TemplateField.FieldType = FieldType.Money.ToString() OrElse singleValue.TemplateField.FieldDefaultName = "MONTH_AMOUNT"
                AddMoneyBox(singleValue, list)
            Else
                AddTextBox(singleValue, list)
            End If
        ElseIf singleValue.Sign AndAlso singleValue.Field <> "SigningDate" AndAlso singleValue.Field <> "Signature" AndAlso singleValue.Field.IndexOf("SignatureDate", StringComparison.CurrentCultureIgnoreCase) < 0
            AddSignatureBox(singleValue, list)
        Else
            AddTextBox(singleValue, list)
        End If

    End Sub
    ''' <summary>
    ''' A button used as the label for prompt lists. The list stays in Tag for the click handler.
    ''' </summary>
    Private Sub AddLabelButton(list As DocumentTemplateList)
        Dim btn As New Button
        btn.Font = New Font(btn.Font.FontFamily, 9, FontStyle.Bold)
        btn.Text = list.Display & ":"
        btn.Tag = list

        AddHandler btn.Click, AddressOf LabelButton_Click
        

        AddRow(btn)
    End Sub
    Private Sub LabelButton_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The strip stays disabled when a signature already exists for this field (EnteredValue equals
    ''' the field name). Otherwise its menu items carry the field name so that only this field is
    ''' signed.
    ''' </summary>
    Private Sub AddSignatureBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        Dim toolStrip As New ToolStrip()
        toolStrip.Dock = DockStyle.Fill
        toolStrip.GripStyle = ToolStripGripStyle.Hidden
        toolStrip.BackColor = Color.AliceBlue
        toolStrip.Enabled = False

        Dim signButton As New ToolStripDropDownButton()
        signButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        signButton.Text = "Sign"
        signButton.Image = My.Resources.Edit_16
        toolStrip.Items.Add(signButton)

        If Not _template.Signatures.Any(Function(x) x.EnteredValue = singleValue.Field) Then
            toolStrip.Enabled = True
            LoadSignParties(signButton, singleValue.Field)
        End If


        AddRow(toolStrip)
    End Sub
    Private Sub AddLabel(singleValue As DocumentTemplateFieldAndValue)
        Dim text = New Label()
        text.Font = New Font(text.Font.FontFamily, 9, FontStyle.Bold)
        text.Text = singleValue.Display & ":"
        ' Uses the same rule as the text and date boxes, so a hidden "Signature" field hides its
        ' label and control together.
        text.Visible = Not singleValue.Hidden AndAlso (Not singleValue.Sign OrElse singleValue.Field <> "Signature")
        AddRow(text)
    End Sub
    Private Sub AddLabel(singleValue As DocumentTemplateList)
        Dim text = New Label()
        text.Font = New Font(text.Font.FontFamily, 9, FontStyle.Bold)
        text.Text = singleValue.Display & ":"
        AddRow(text)
    End Sub
    ''' <summary>
    ''' Example: with 4 controls already in the panel, the next one goes to row 5 and RowCount
    ''' becomes 5.
    ''' </summary>
    Private Sub AddRow(text As Control)
        text.Width = 340
        TableLayoutPanel1.Controls.Add(text, 0, TableLayoutPanel1.Controls.Count + 1)
        TableLayoutPanel1.RowCount = TableLayoutPanel1.Controls.Count
    End Sub
    Private Sub AddComboBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        ' A single-option combo is shown as a text box prefilled with its only option.
        If singleValue.TemplateField.ComboListData.Count = 1 Then
            singleValue.Value = If(String.IsNullOrWhiteSpace(singleValue.Value), singleValue.TemplateField.ComboListData.Values.ElementAtOrDefault(0), singleValue.Value)
            AddTextBox(singleValue, list)
        Else
            Dim combo As New ComboBox()
            Dim x = (From y In singleValue.TemplateField.ComboListData
                     Select New KV With {.Key = y.Key, .Value = y.Value}).ToList()

            combo.Items.AddRange(x.ToArray())
            combo.DisplayMember = "Value"
            combo.ValueMember = "Key"
            ' Items are matched on Key, so the stored value is the key, not the displayed text.
            ' With no match the index is -1 and nothing is selected. The handler is attached after
            ' this line, so the initial selection does not trigger a render.
            combo.SelectedIndex = x.FindIndex(Function(y) y.Key = singleValue.Value)
            combo.Visible = Not singleValue.Hidden
            combo.Tag = (If(list, "L", "S") + "|" + singleValue.Field)
            AddHandler combo.SelectedValueChanged, AddressOf Controls_ValueChanged

            AddRow(combo)
        End If
    End Sub
    Private Sub AddMoneyBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        Dim text = New TextBox()
        ' "$" and "," are stripped before conversion, so a stored "$1,234.5" shows as "$1,234.50".
        ' KeyPress filters the typing and Leave reformats the text.
        text.Text = FENRIZALib.Conversion.CDecFromObj(If(String.IsNullOrWhiteSpace(singleValue.Value), "0", singleValue.Value.Replace("$", "").Replace(",", ""))).ToString("$#,##0.00")
        text.Visible = Not singleValue.Hidden
        text.Tag = (If(list, "L", "S") + "|" + singleValue.Field)
        AddHandler text.KeyPress, AddressOf Currency_KeyPress
        AddHandler text.Leave, AddressOf Currency_Leave

        'Adds a LostFocus EventHandler To The Control
        AddHandler text.LostFocus, AddressOf Controls_ValueChanged
        AddRow(text)
    End Sub
    Private Sub AddNumberBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        Dim numberBox As New NumericUpDown()
        ' Allows any Int32 with no decimals, matching UpdateDataFromNumberBox, which writes back
        ' an integer string. Empty values start at 0.
        numberBox.Minimum = Integer.MinValue
        numberBox.Maximum = Integer.MaxValue
        numberBox.Value = If(String.IsNullOrWhiteSpace(singleValue.Value), 0D, Convert.ToDecimal(singleValue.Value, CultureInfo.CurrentCulture))
        numberBox.DecimalPlaces = 0
        numberBox.Visible = Not singleValue.Hidden
        numberBox.Tag = (If(list, "L", "S") + "|" + singleValue.Field)
        AddHandler numberBox.ValueChanged, AddressOf Controls_ValueChanged
        AddRow(numberBox)
    End Sub
    Private Sub AddDateBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        Dim datebox As New CourtDateBox()
        ' An empty value leaves the box without a date. Values are parsed in the current culture.
        datebox.Value = If(String.IsNullOrWhiteSpace(singleValue.Value), Nothing, Convert.ToDateTime(singleValue.Value, CultureInfo.CurrentCulture))
        datebox.Visible = Not singleValue.Hidden AndAlso (Not singleValue.Sign OrElse singleValue.Field <> "Signature")
        datebox.Tag = (If(list, "L", "S") + "|" + singleValue.Field)
        datebox.BackColor = Color.White
        AddHandler datebox.ValueChanged, AddressOf Controls_ValueChanged
        AddRow(datebox)
    End Sub
    Private Sub AddTextBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        Dim text = New TextBox()
        text.Text = singleValue.Value
        text.Visible = Not singleValue.Hidden AndAlso (Not singleValue.Sign OrElse singleValue.Field <> "Signature")
        text.Tag = (If(list, "L", "S") + "|" + singleValue.Field)
        ' Values that already contain line breaks, and Custom fields, get a 50-pixel multiline box
        ' that accepts Enter.
        If (singleValue.Value IsNot Nothing AndAlso singleValue.Value.Contains(Environment.NewLine)) OrElse (singleValue.TemplateField IsNot Nothing AndAlso singleValue.TemplateField.FieldType = FieldType.Custom.ToString())
            text.AcceptsReturn = True
            text.Multiline = True
            text.ScrollBars = ScrollBars.Vertical
            text.Height = 50
        End If

        'Adds a LostFocus EventHandler To The Control
        AddHandler text.LostFocus, AddressOf Controls_ValueChanged
        AddRow(text)
    End Sub
    Private Sub AddCheckBox(singleValue As DocumentTemplateFieldAndValue, list As Boolean)
        Dim check As New CheckBox()
        ' "X" is turned into "True" before parsing, so "X" and "True" check the box and empty
        ' leaves it clear. UpdateDataFromCheckBox writes "X" or "" back.
        check.Checked = Not String.IsNullOrWhiteSpace(singleValue.Value) AndAlso Convert.ToBoolean(singleValue.Value.Replace("X", "True"))
        check.Visible = Not singleValue.Hidden
        check.Tag = (If(list, "L", "S") + "|" + singleValue.Field)
        AddHandler check.CheckedChanged, AddressOf Controls_ValueChanged

        AddRow(check)
    End Sub
#End Region

#End Region

#Region "Control Event Handlers"
    ''' <summary>
    ''' Re-renders this control's document first, which also stores the change in _data. Then the
    ''' same control's value is applied to every other selected template by matching the field name
    ''' in the tag and saving that template's data. A template without that field is still saved,
    ''' unchanged.
    ''' </summary>
    Private Sub Controls_ValueChanged(sender As Object, e As EventArgs)
        RenderDocument()
        Dim control = DirectCast(sender, Control)

        Dim otherTemplates = _parentForm.GetSelectedTemplates().Where(Function(x) x.Template IsNot _template)
        For Each otherTemplate In otherTemplates
            Dim data = BaseDocumentTemplate.GetFields(otherTemplate.ID, otherTemplate.Template, otherTemplate.TemplateType)
            Dim changed As Boolean = False

            If control.Tag IsNot Nothing Then
                If TypeOf control Is NumericUpDown Then
                    UpdateDataFromNumberBox(changed, control, data)
                ElseIf TypeOf control Is CourtDateBox
                    UpdateDataFromDateBox(changed, control, data)
                ElseIf TypeOf control Is CheckBox
                    UpdateDataFromCheckBox(changed, control, data)
                ElseIf TypeOf control Is TextBox
                    UpdateDataFromTextBox(changed, control, data)
                ElseIf TypeOf control Is ComboBox
                    UpdateDataFromComboBox(changed, control, data)
                End If
            End If

            otherTemplate.Template.UpdateDocumentTemplateVersionData(data, False)
        Next

    End Sub
    ''' <summary>
    ''' Returns Nothing when no control differs from _data and force is off, which RenderDocument
    ''' treats as nothing to reload. Only the five input types are read; a prompt button also has a
    ''' Tag but matches none of the branches.
    ''' </summary>
    Private Function GetFieldData(Optional firstTime As Boolean = False, Optional force As Boolean = False) As String
        If Not firstTime
            Dim changed As Boolean = False

            For Each control As Control In TableLayoutPanel1.Controls
                If control.Tag IsNot Nothing Then
                    If TypeOf control Is NumericUpDown Then
                        UpdateDataFromNumberBox(changed, control, _data)
                    ElseIf TypeOf control Is CourtDateBox
                        UpdateDataFromDateBox(changed, control, _data)
                    ElseIf TypeOf control Is CheckBox
                        UpdateDataFromCheckBox(changed, control, _data)
                    ElseIf TypeOf control Is TextBox
                        UpdateDataFromTextBox(changed, control, _data)
                    ElseIf TypeOf control Is ComboBox
                        UpdateDataFromComboBox(changed, control, _data)
                    End If
                End If
            Next
            If Not changed AndAlso Not force
                Return Nothing
            End If
        End If
        Return BaseDocumentTemplate.GetJson(_data)
    End Function
    Private Sub UpdateDataFromTextBox(ByRef changed As Boolean, control As Control, data As DocumentTemplateInformation)

        
        Dim text = CType(control, TextBox).Text

        CompareValues(changed, text, control, data, False)

    End Sub

    ''' <summary>
    ''' The tag's first two characters ("S|" or "L|") are dropped. "S|Judge" looks up single value
    ''' "Judge"; "L|Children|||12" looks up list "Children", item 12. A field or item that is not
    ''' found is skipped without marking a change.
    ''' </summary>
    Private Sub CompareValues(ByRef changed As Boolean, text As String, control As Control, data As DocumentTemplateInformation, Optional IsDate As Boolean=False)
        Dim [name] = control.Tag.ToString()
        
        If [name].StartsWith("S")
            Dim singleValue = data.SingleValues.FirstOrDefault(Function(x) x.Field = [name].Substring(2))
            If singleValue IsNot Nothing
                ' Dates are reformatted exactly as GetFields did, so a date compares equal to the
                ' stored value unless the day itself changed.
                If IsDate AndAlso Not String.IsNullOrWhiteSpace(text)
                    If singleValue.Field.Contains("ToString") Then
                        Dim match = Regex.Match(singleValue.Field, "ToString\(""(.+)""\)")
                        text = Convert.ToDateTime(text).ToString(match.Groups(1).Value)
                    Else
                        text = Convert.ToDateTime(text).ToShortDateString()
                    End If
                End If
                ' VB's <> treats Nothing and "" as equal, so a combo with nothing selected does
                ' not count as a change against an empty value.
                If singleValue.Value <> text
                    singleValue.Value = text
                    changed = True
                End If
            End If
        Else
            Dim key = [name].Substring(2).Split(New String(){"|||"}, StringSplitOptions.RemoveEmptyEntries)
            Dim list = data.Lists.FirstOrDefault(Function(x) x.Field = key(0))
            If list IsNot Nothing
                Dim listValue = list.Values.FirstOrDefault(Function(x) x.Id = Convert.ToInt32(key(1)))
                If listValue IsNot Nothing
                    If listValue.Value <> text
                        listValue.Value = text
                        changed = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub UpdateDataFromComboBox(ByRef changed As Boolean, control As Control, data As DocumentTemplateInformation)
        Dim combo = DirectCast(control, ComboBox)
        ' The selected item's Key is written back, or Nothing when nothing is selected.
        Dim text As String = If(combo.SelectedIndex >= 0, CType(combo.Items(combo.SelectedIndex), KV).Key, Nothing)

        CompareValues(changed, text, control, data)

    End Sub

    Private Sub UpdateDataFromCheckBox(ByRef changed As Boolean, control As Control, data As DocumentTemplateInformation)
        Dim check = DirectCast(control, CheckBox)
        Dim text As String
        If check.Checked Then
            text = "X"
        Else
            text = ""
        End If

        CompareValues(changed, text, control, data)

    End Sub
    Private Sub UpdateDataFromNumberBox(ByRef changed As Boolean, control As Control, data As DocumentTemplateInformation)
        Dim num = DirectCast(control, NumericUpDown)
        Dim text = Convert.ToInt32(num.Value).ToString(CultureInfo.CurrentCulture)

        CompareValues(changed, text, control, data)

    End Sub
    Private Sub UpdateDataFromDateBox(ByRef changed As Boolean, control As Control, data As DocumentTemplateInformation)
        Dim dateBox = DirectCast(control, CourtDateBox)
        Dim dateVal = dateBox.Value
        ' An unset date is written as empty text. Any other date is reformatted in CompareValues
        ' because IsDate is passed as True.
        Dim text = If(dateVal = Nothing, "", dateVal.ToString())

        CompareValues(changed, text, control, data, True)

    End Sub
#End Region

    Private Sub RenderDocument(Optional firstTime as boolean = False, Optional force as Boolean = False, Optional highlight as boolean=true)
        ' The scroll position is taken before the reload and restored after it, so the preview
        ' stays in place while fields are edited. Nothing is rendered without _formControl, which
        ' ShowTemplate creates only for non-PDF templates.
        If _formControl Is Nothing Then Return
        Dim scrollLocation = _formControl.TextControl1.ScrollLocation
        ' GetFieldData also copies the control values into _data. Calling this method is therefore
        ' how edits reach _data, and force reloads even when nothing changed.
        Dim json As String = GetFieldData(firstTime, force)

        If Not String.IsNullOrWhiteSpace(json) OrElse force
            _formControl.ClearSearch()
            If _template.DocumentType.Equals(DocumentType.PDF.ToString()) Then
                _formControl.TextControl1.Load(_template.FileContent, _pdfSaveFormat)
            Else
                ' Merges the JSON into the template's content for its case number. highlight is
                ' True on first load and on Cancel, and False before signing and editing.
                Dim completed = BaseDocumentTemplate.GetWordFromTemplate(_template, _c, _template.FileContent, json, _template.CaseNumber, highlight)
                _formControl.TextControl1.Load(completed, TXTextControl.BinaryStreamType.InternalUnicodeFormat)
            End If
            _formControl.TextControl1.ScrollLocation = scrollLocation
        End If
    End Sub


    Private Sub RefreshButton_Click(sender As Object, e As EventArgs)
        RenderDocument()
    End Sub

#Region "Sign"
    ''' <summary>
    ''' Examples: "15|JudgeSig" gives party 15 and field "JudgeSig"; "-1" gives the Sign Pad with no
    ''' field. Per-field strips are disabled at once and re-enabled only if the pad capture returns
    ''' nothing.
    ''' </summary>
    Private Sub SignButton_Click(sender As Object, e As EventArgs)
        Dim rawTag As String = Convert.ToString(DirectCast(sender, ToolStripMenuItem).Tag)
        Dim signatureImage As Bitmap = Nothing
        Dim partyId As Integer = 0
        Dim identifier As String = Nothing
        If rawTag.Contains("|")
            Dim tag = rawTag.Split("|"c)
            partyId = Convert.ToInt32(tag(0))
            identifier = String.Join("", tag.Skip(1))
            DirectCast(sender, ToolStripMenuItem).GetCurrentParent().Enabled = False
        Else
            partyId = Convert.ToInt32(rawTag)
        End If

        If partyId = -1
            ' The captured image is copied into a new Bitmap because the Using block disposes the
            ' original. Parties other than -1 pass no image, and GetCompletedDocument loads their
            ' stored signature.
            Using sign = Globals.GetSignature("Signature")
                If sign IsNot Nothing Then
                    signatureImage = New Bitmap(sign)
                Else
                    If identifier IsNot Nothing Then DirectCast(sender, ToolStripMenuItem).GetCurrentParent().Enabled = True
                    Return
                End If
            End Using
        End If
        HandleSign(partyId, signatureImage, identifier)
    End Sub
    ''' <summary>
    ''' Outside edit mode, a forced render without highlighting puts the current field values into
    ''' the text control before it is saved. Edit mode is then cleared, so CompleteTemplate
    ''' regenerates every document, this one included.
    ''' </summary>
    Private Sub HandleSign(id As Integer, signatureImage As Bitmap, identifier As String)
        If Not _editMode
            RenderDocument(False, True, False)
        End If
        _editMode = False
        Dim items = _parentForm.GetSelectedTemplates()
        ' Templates that are already signed are skipped both here and in CompleteTemplate.
        For Each item As WordFormRow In items.Where(Function(x) Not x.Template.IsSigned)
            GetFields(item.Template, item.TemplateCase, item.ID, item.TemplateType)
            Dim fileContent As Byte() = Nothing
            If item.Template Is _template Then _formControl.TextControl1.Save(fileContent, TXTextControl.BinaryStreamType.InternalUnicodeFormat)
            ' FileContent is base64 text elsewhere (see PrintButton_Click), so CObj lets If choose
            ' between the saved bytes and the stored content.
            item.Template.UpdateDocumentTemplateVersion(TitleTextBox.Text, DescriptionTextBox.Text, If(fileContent, CObj(item.Template.FileContent)), item.Template.FieldList, "word", True)
        Next

        CompleteTemplate(
        False, 
        new Signature With {
            .Id = id,
            .Identifier = identifier,
            .Signature = signatureImage
        })
    End Sub
#End Region

#Region "Queue"
    ''' <summary>
    ''' The tag is just the target party id. Unlike signing, templates that are already signed are
    ''' not filtered out before being saved and queued.
    ''' </summary>
    Private Sub QueueButton_Click(sender As Object, e As EventArgs)
        Dim [to] = Convert.ToInt32(DirectCast(sender, ToolStripMenuItem).Tag)
        Dim items = _parentForm.GetSelectedTemplates()
        For Each item As WordFormRow In items
            GetFields(item.Template, item.TemplateCase, item.ID, item.TemplateType)
            ' In edit mode this control's template is saved with the text control's current
            ' content. Every other template keeps its stored content before queueing.
            If _editMode AndAlso item.Template Is _template
                Dim fileContent As Byte() = Nothing
                _formControl.TextControl1.Save(fileContent, TXTextControl.BinaryStreamType.InternalUnicodeFormat)
                item.Template.UpdateDocumentTemplateVersion(TitleTextBox.Text, DescriptionTextBox.Text, fileContent, item.Template.FieldList, "word", True)

            Else
                item.Template.UpdateDocumentTemplateVersion(TitleTextBox.Text, DescriptionTextBox.Text, item.Template.FileContent, item.Template.FieldList, "word", True)
            End If

            item.Template.QueueDocumentTemplateVersion([to], item.Query, Nothing, True)
        Next
        HideShowEdit()
    End Sub

#End Region

#Region "Complete"
    Private Sub SaveTemplateButton_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Completes without printing and then offers the Print button for the stored PDF.
    ''' </summary>
    Private Sub CompleteTemplateButton_Click(sender As Object, e As EventArgs) Handles CompleteButton.Click
        CompleteTemplate(False)
        PrintButton.Visible = True
    End Sub
    ''' <summary>
    ''' For each unsigned selected template, it refreshes the fields, produces Word and PDF copies,
    ''' saves the PDF as the template content, then signs or completes the template with the docket
    ''' code. _wordCompleteCopy is overwritten on each pass, so it ends with the last template's
    ''' Word copy.
    ''' </summary>
    Private Sub CompleteTemplate(print As Boolean, Optional signatureInfo As Signature = Nothing)
        Dim items = _parentForm.GetSelectedTemplates()
        Dim [byVal] As Byte() = Nothing
        Dim firstTime As Boolean = False
        Using printDoc As New WebSupergoo.ABCpdf11.Doc
            For Each item As WordFormRow In items.Where(Function(x) Not x.Template.IsSigned)
                GetFields(item.Template, item.TemplateCase, item.ID, item.TemplateType)

                Dim pdfCopy As Byte() = Nothing
                ' Only this control's own template in edit mode keeps the user's edited text;
                ' every other template is regenerated from its fields.
                If _template IsNot item.Template OrElse Not _editMode
                    _wordCompleteCopy = GetCompletedDocument(signatureInfo, item, True)
                    pdfCopy = GetCompletedDocument(signatureInfo, item, False)
                Else
                    _formControl.TextControl1.Save(_wordCompleteCopy, TXTextControl.BinaryStreamType.InternalUnicodeFormat)
                    _formControl.TextControl1.Save(pdfCopy, _pdfSaveFormat)
                End If

                item.Template.UpdateDocumentTemplateVersion(TitleTextBox.Text,
                    DescriptionTextBox.Text, pdfCopy, 
                    item.Template.FieldList, DocumentType.Word.ToString())

                If signatureInfo IsNot Nothing
                    item.Template.SignDocumentTemplateVersion(signatureInfo.Id, signatureInfo.Identifier, _q, Convert.ToInt32(DocketCode.Value), signatureInfo.Signature)
                Else
                    item.Template.CompleteDocumentTemplateVersion(Convert.ToInt32(DocketCode.Value))
                End If

                ' The first PDF is read straight into printDoc and each later one is appended
                ' through a temporary Doc, so the print job holds every completed template in
                ' order. The flag is True once the first PDF is in.
                If print
                    If firstTime
                        Using inner As New WebSupergoo.ABCpdf11.Doc
                            inner.Read(pdfCopy)
                            printDoc.Append(inner)
                        End Using
                    Else
                        printDoc.Read(pdfCopy)
                        firstTime = True
                    End If
                End If
            Next

            If print
                [byVal] = PDFHelper.GetPDFBytes(printDoc, True, False, False, False)
            End If
        End Using
        ' After completion the fields stay disabled and editing is off.
        _editMode = False
        HideShowEdit()
        EnableDisableEdit(False)
        
        If print
            ShowTemplate([byVal])
    
        
            ' Printing finished: a parent with a single template closes; otherwise the template
            ' view returns.
            _pdfControl.PrintComplete = Sub()
                If _parentForm._count = 1 
                    Me.ParentForm.Close()
                Else
                    ShowTemplate()
                End If
            End Sub
            PrintTemplate()
        Else
            ShowTemplate()

        End If
        

        ' The docket code's PromptDialogue is shown only when it has non-blank text.
        If Globals.DocketCodes(Convert.ToInt32(DocketCode.Value)) IsNot Nothing AndAlso Globals.DocketCodes(Convert.ToInt32(DocketCode.Value)).PromptDialogue.Trim().Length > 0 Then
            MessageBox.Show(Globals.DocketCodes(Convert.ToInt32(DocketCode.Value)).PromptDialogue, "Benchmark")
        End If
    End Sub
    ''' <summary>
    ''' For a party signature without an image, the party's stored signature is loaded once and kept
    ''' on the shared signatureInfo, so later templates in the same loop reuse it. returnWord
    ''' chooses Word output instead of PDF.
    ''' </summary>
    Private Shared Function GetCompletedDocument(signatureInfo As Signature, item As WordFormRow, returnWord As Boolean) As Byte()
        If signatureInfo IsNot Nothing AndAlso signatureInfo.Signature Is Nothing AndAlso signatureInfo.Id > 0
            Using c = new cParty(Globals.Database, Globals)
                c.Load(signatureInfo.Id)
                signatureInfo.Signature = New Bitmap(c.GetSignature())
            End Using
        End If
        Return BaseDocumentTemplate.GetPDFFromTemplate(item.Template, item.TemplateCase, 0, item.Template.FileContent, item.Template.FieldList, False, True, Nothing, [Enum].Parse(GetType(DocumentType), item.Template.DocumentType, True), item.Template.CaseNumber, If(signatureInfo IsNot Nothing, signatureInfo.Signature, Nothing), returnWord)
    End Function

    ''' <summary>
    ''' Combo item: Key is stored in the field data and Value is displayed.
    ''' </summary>
    Public Class KV
        Public Property Key As String
        Public Property Value As String
    End Class

    ''' <summary>
    ''' Signer party id (-1 for the Sign Pad), the signature field name (Nothing when the whole
    ''' document is signed), and the image.
    ''' </summary>
    Public Class Signature
        Public Property Signature As Bitmap
        Public Property Id As Integer
        Public Property Identifier As String
    End Class
#End Region

    Private Sub PrintTemplate()
        ' Prints whatever the PDF control holds, so ShowTemplate must have created it first.
        _pdfControl.Print()

    End Sub

    Private Sub CompleteAndPrintTemplateButton_Click(sender As Object, e As EventArgs) Handles CompleteAndPrintButton.Click
        CompleteTemplate(True)
        PrintButton.Visible = True
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        ' With no viewer yet, the stored content (the PDF copy after completion) is decoded from
        ' base64 and shown first.
        If _pdfControl Is Nothing Then ShowTemplate(Convert.FromBase64String(_template.FileContent))
        PrintTemplate()
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        HandleEdit()
    End Sub
    Private Sub SaveSignButton_Click(sender As Object, e As EventArgs) Handles SaveSignatureButton.Click
        HandleSignSave()
    End Sub

    ''' <summary>
    ''' Leaving edit mode throws away the text edits: the document is force-rendered from the
    ''' fields, with highlighting, and the fields are enabled again.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        _editMode = False
        HideShowEdit()
        RenderDocument(False, True, True)
        EnableDisableEdit(True)
    End Sub

#Region "EditMode"
    ''' <summary>
    ''' Exits edit mode and saves the text control as PDF. The Finally block always clears _signSave
    ''' and refreshes the buttons, even if the save throws.
    ''' </summary>
    Private Sub HandleSignSave()
        Try
            _editMode = False
            Dim fileContent As Byte() = Nothing
            
            _formControl.TextControl1.Save(fileContent, _pdfSaveFormat)
            If _signImage IsNot Nothing Then _signImage.Dispose()
            
        Finally
            _signSave = False
            HideShowEdit()
        End Try
    End Sub
    ''' <summary>
    ''' Entering edit mode asks for confirmation, and No reverts the flag. It then disables the
    ''' fields and renders without highlighting, so the text being edited carries no highlight.
    ''' Leaving edit mode through this method saves the text control's content.
    ''' </summary>
    Private Sub HandleEdit()
        _editMode = Not _editMode
        If _editMode Then
            If MessageBox.Show("Editing the document will result in fields being disabled, Are you sure you want to edit this document?", "Edit Document", MessageBoxButtons.YesNo) = DialogResult.No
                _editMode = False
                Return
            End If
            EnableDisableEdit(False)
            RenderDocument(False, True, False)
        End If
        If Not _editMode Then
            SaveDocument(_template)
        End If
        HideShowEdit()
    End Sub
    ''' <summary>
    ''' Requires _data. Templates with a Signature field hide queue, sign, complete and edit once
    ''' queued, and hide Sign once signed. Other templates always offer Complete and never Queue or
    ''' Sign. A signed template then overrides all of this, leaving only Open (Word only when a copy
    ''' is held) and Print.
    ''' </summary>
    Private Sub HideShowEdit()
        If _formControl IsNot Nothing
            _formControl.Ribbon1.Visible = _editMode
        End If
            
        CancelButton.Visible = _editMode
        EditButton.Visible = Not _editMode

        If _data.SingleValues.Any(Function(x) x.Field = "Signature") Then
            QueueButton.Visible = Not _template.IsQueued
            SignButton.Visible = Not _template.IsQueued AndAlso Not _template.IsSigned
            CompleteAndPrintButton.Visible = Not _template.IsQueued
            CompleteButton.Visible = Not _template.IsQueued
            EditButton.Visible = Not _template.IsQueued
            CancelButton.Visible = _editMode AndAlso Not _template.IsQueued
        Else
            CompleteAndPrintButton.Visible = True
            CompleteButton.Visible = True
            QueueButton.Visible = False
            SignButton.Visible = False
        End If

        If _template.IsSigned
            QueueButton.Visible = False
            OpenCompleteButton.Visible = True
            AsWordToolStripMenuItem.Enabled = _wordCompleteCopy IsNot Nothing
            EditButton.Visible = False
            CancelButton.Visible = False
            CompleteAndPrintButton.Visible = False
            CompleteButton.Visible = False
            PrintButton.Visible = True
        End If

        If _formControl IsNot Nothing Then
            _formControl.TextControl1.EditMode = If(_editMode, TXTextControl.EditMode.Edit, TXTextControl.EditMode.ReadAndSelect)
        End If
        
    End Sub
    ''' <summary>
    ''' Applies to every row in the panel, labels and signature strips included.
    ''' </summary>
    Private Sub EnableDisableEdit(enable As Boolean)
        For Each control As Control In TableLayoutPanel1.Controls
            control.Enabled = enable
        Next
    End Sub
    ''' <summary>
    ''' Saves the text control's current content with the template's FieldList as a Word version.
    ''' </summary>
    Private Sub SaveDocument(template As cDocumentTemplateVersion)
        Dim fileContent As Byte() = Nothing
        _formControl.TextControl1.Save(fileContent, TXTextControl.BinaryStreamType.InternalUnicodeFormat)

        template.UpdateDocumentTemplateVersion(TitleTextBox.Text, DescriptionTextBox.Text, fileContent, template.FieldList, "word", True)
    End Sub
#End Region

#Region "Currency"
    ''' <summary>
    ''' Allows only numeric values, a period (decimal point) and controls to be entered
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Currency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'Verify that the pressed key Is a number Or Control (Like Backspace). 
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "."c Then
            'And Mark The Event As Handled If Neither
            e.Handled = True
        End If
        'Special Handling Of The Decimal Place
        If e.KeyChar = "."c Then
            'Only Allow One Decimal Place
            If (TryCast(sender, TextBox)).Text.IndexOf("."c) > -1 Then
                'If There Is Already One In The TextBox, Don't Let Another Be Added
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips $, commas, and % signs from textl and returns decimal value done so that the
    ''' result will always be at least 0.00.
    ''' </summary>
    ''' <param name="input"></param>
    ''' <returns></returns>
    Private Function GetValueFromTextBox(ByVal input As String) As Decimal
        ' Strip out commas, dollar signs and percent signs.  Note: replace of % is just incase someone pastes a social with a % in it.
        input = Regex.Replace(input, "[,$%]", String.Empty)
        ' Example: "$1,234.50" becomes 1234.50, and "%" is stripped the same way.
        Return FENRIZALib.Conversion.CDecFromObj(input)
    End Function

    ''' <summary>
    ''' Reformats the input as Currency (i.e. $10.00, $100, $1,000.00, etc... )
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Currency_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Grab a refrence to the Textbox
        Dim textbox As TextBox = DirectCast(sender, TextBox)

        ' Grab the value of the TextBox
        Dim input As Decimal = GetValueFromTextBox(textbox.Text)

        ' Fix the Culture
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("en")
        ' The thread culture set above stays in effect after this handler, so later CurrentCulture
        ' conversions in this control, such as those in the number and date boxes, use it too.
        textbox.Text = FormatCurrency(input)
    End Sub
#End Region

    Private Sub AsPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsPDFToolStripMenuItem.Click
        ' The stored content is base64 text. After completion it holds the PDF copy.
        OpenFile(Convert.FromBase64String(_template.FileContent), ".pdf")
    End Sub

    Private Sub AsWordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsWordToolStripMenuItem.Click
        ' _wordCompleteCopy is filled only by CompleteTemplate, and the Open button is shown only
        ' for signed templates; HideShowEdit enables this item only while the copy is held.
        OpenFile(_wordCompleteCopy, ".docx")
    End Sub
    Private Sub OpenFile(fileContent As Byte(), ByVal extension As String)
        ' Only one opened file exists at a time, because the previous one is deleted first.
        ' The file is written to the temp folder under a random name.
        DeleteOpenPath()
        _openPath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName + extension)
        File.WriteAllBytes(_openPath, fileContent)
        ' Opens the file with whatever application is registered for the extension.
        System.Diagnostics.Process.Start(_openPath)
    End Sub
    ''' <summary>
    ''' Reads the chosen file whole, saves it as the template's content, and shows it in the text
    ''' control in its internal format.
    ''' </summary>
    Private Sub LoadButton_Click(sender As Object, e As EventArgs)
        Using [of] = New OpenFileDialog()
            If [of].ShowDialog(Me) = DialogResult.OK
                Dim fileContent As Byte() = Nothing
                Using ms = New MemoryStream()
                    Using fs = [of].OpenFile()
                        fs.CopyTo(ms)
                    End Using
                    fileContent = ms.ToArray()
                End Using
                
                _template.UpdateDocumentTemplateVersion(TitleTextBox.Text, DescriptionTextBox.Text, fileContent, _template.FieldList, Nothing, False)
                _formControl.TextControl1.Load(fileContent, TXTextControl.BinaryStreamType.InternalUnicodeFormat)
            End If
        End Using
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click

    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached or called elsewhere. It removes the
    ''' last opened temporary file.
    ''' </summary>
    Public Sub Closed(sender As Object, e As EventArgs)
        DeleteOpenPath()
    End Sub

    ''' <summary>
    ''' Delete errors are ignored, so a file still held open by its viewer is left in the temp
    ''' folder.
    ''' </summary>
    Private Sub DeleteOpenPath()
        If Not String.IsNullOrWhiteSpace(_openPath) AndAlso File.Exists(_openPath)
            Try
                File.Delete(_openPath)
            Catch
            End Try
        End If
    End Sub

End Class
