' Implements a lookup picker control. A button shows the description of the chosen code, or a
' not-selected text, and a dialog lets the user pick one or several lookups; the choice is then
' written back to a business item. The selection lives only as a list of codes in SelectedCodes,
' and each assignment to it calls the redraw. In single mode the Code property is data-bound to a
' field of BaseItem, so writes to Code reach that field. In multiple mode, codes are read from and
' written to the case charge child collection chosen by MultipleType. AllowMultiple, FieldName,
' MultipleType and LookupGroup need their values before BaseItem is set, because its setter binds
' at once.
Imports System.ComponentModel

Public Class LookupPanel_Button
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Last value written through Code. It can differ from SelectedCodes, which keeps only codes
    ''' matched in Lookups.
    ''' </summary>
    Private _code As String = String.Empty
    Private _baseItem As SharedRemoting.FENRIZABaseClassItem = Nothing

    Private _allowMultiple As Boolean = False
    Private _fieldName As String = String.Empty
    Private _multipleType As enumMultipleType = enumMultipleType.None

    ''' <summary>
    ''' Current selection as codes. The first entry is the single-mode value and also the button
    ''' text.
    ''' </summary>
    Private _selectedCodes As New List(Of String)
    Private _lookupGroup As String = String.Empty
    ''' <summary>
    ''' Lookup list built on the first read of Lookups. It is disposed when replaced or when the
    ''' control is disposed.
    ''' </summary>
    Private _lookups As Business.cLookups = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Raised after a dialog pick in single mode. The sender is the selected lookup, which can be
    ''' Nothing, rather than the control.
    ''' </summary>
    Public Event SelectedItemChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised after a dialog pick in multiple mode, with the control as sender.
    ''' </summary>
    Public Event SelectedItemsChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Property SelectedItem() As Business.cLookup
        Get
            ' Matching ignores case, so a stored code "abc" finds a lookup coded "ABC". With no
            ' lookups or no match, the result is Nothing.
            If SelectedCodes.Count > 0 Then
                Return If(Lookups Is Nothing, Nothing, Lookups.Where(Function(x) String.Compare(x.Code, SelectedCodes(0), True) = 0).FirstOrDefault)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Business.cLookup)
            ' In multiple mode the assignment is ignored. Otherwise Nothing clears the selection,
            ' and any other lookup replaces it with that lookup's one code.
            If AllowMultiple = False Then
                Dim x As New List(Of String)
                If value IsNot Nothing Then x.Add(value.Code)
                Me.SelectedCodes = x
            End If

        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Property Code() As String
        Get
            Return _code

        End Get
        Set(ByVal value As String)
            _code = value

            ' The binding updates its source on property change, so this event pushes the new
            ' value into the bound BaseItem field before the selection is recomputed.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Code"))

            ' Replaces the selection with the lookup's own spelling of the code. A code not found,
            ' including an empty one, leaves the selection empty, which shows the not-selected
            ' text. When Lookups is Nothing, the selection stays as it was.
            If Lookups Is Nothing = False Then
                SelectedCodes = Lookups.Where(Function(x) String.Compare(x.Code, _code, True) = 0).Select(Function(y) y.Code).ToList
            End If
        End Set
    End Property

    Public Property BaseItem() As SharedRemoting.FENRIZABaseClassItem
        Get
            Return _baseItem
        End Get
        Set(ByVal value As SharedRemoting.FENRIZABaseClassItem)
            ' Rebinds on every assignment, so the mode-related properties must already hold their
            ' final values.
            _baseItem = value
            BindTarget()
        End Set
    End Property

    <Browsable(True), _
    Category("Lookup Settings"), _
        Description("Text inside the panel.")> _
    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    <Browsable(True), _
    Category("Lookup Settings"), _
        Description("")> _
    Public Property AllowMultiple() As Boolean
        Get
            Return _allowMultiple
        End Get
        Set(ByVal value As Boolean)
            _allowMultiple = value
        End Set
    End Property

    <Browsable(True), _
    Category("Lookup Settings"), _
       Description("")> _
    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal value As String)
            _fieldName = value
        End Set
    End Property

    ''' <summary>
    ''' BindTarget and SetValues act only on SentenceProvisions, SpecialSentenceProvisions and
    ''' ProbationConditions. With any other value, multiple mode neither loads nor writes codes.
    ''' </summary>
    Public Enum enumMultipleType
        None
        SentenceProvisions
        SpecialSentenceProvisions
        ProbationConditions
        SentenceStatus
        ' How the in-court screens combine several picks; kept with the button.
        SingleButton
        MarkAll
        MarkNone
        Comma
        Bar
        AddWhenPlus
        Overwrite
    End Enum

    <Browsable(True), _
        Category("Lookup Settings"), _
       Description("")> _
    Public Property MultipleType() As enumMultipleType
        Get
            Return _multipleType
        End Get
        Set(ByVal value As enumMultipleType)
            _multipleType = value
        End Set
    End Property

    Private Property SelectedCodes() As List(Of String)
        Get
            If _selectedCodes Is Nothing Then _selectedCodes = New List(Of String)
            Return _selectedCodes
        End Get
        Set(ByVal value As List(Of String))
            ' Keeps the given list instance as it is and refreshes the display at once. The getter
            ' recreates an empty list if Nothing was assigned.
            _selectedCodes = value
            DisplaySelected()

        End Set
    End Property

    Private Property Lookups() As Business.cLookups
        Get
            ' The list is built only when nothing is cached. If loading throws, the exception is
            ' swallowed and _lookups stays Nothing, so the next read tries again.
            If _lookups Is Nothing Then
                Try
                    Dim lkps As Business.cLookups = Nothing

                    ' An empty group or the group "xxx" yields no list at all. Lookups then
                    ' returns Nothing, and the display falls back to raw codes.
                    If String.IsNullOrEmpty(_lookupGroup) = False AndAlso String.Equals(_lookupGroup, "xxx", StringComparison.CurrentCultureIgnoreCase) = False Then
                        lkps = New Business.cLookups(Nothing, Nothing)
                        ' Sorts the shared global county list in place by DisplayOrder, so its
                        ' order changes for other users too. Codes are the county IDs as text.
                        If String.Compare(_lookupGroup, "Counties", True) = 0 Then
                            Globals.Counties.Sort("DisplayOrder")
                            For Each c As Business.cCounty In Globals.Counties
                                Dim l As New Business.cLookup(Nothing, Nothing)
                                l.SuppressDirty = True
                                With l
                                    .Code = c.CountyID.ToString
                                    .Description = c.CountyName.ToUpper
                                    .LookupGroup = "Counties"
                                    .Active = True
                                    .ICPEnabled = True
                                    .DisplayOrder = c.DisplayOrder
                                End With
                                lkps.Add(l)
                            Next
                        ElseIf String.Compare(_lookupGroup, "CourtForms", True) = 0 Then

                            ' CourtForms and SentenceTemplates add nothing, which leaves an empty
                            ' list rather than Nothing.
                            Dim l As Business.cLookup = Nothing
                        ElseIf String.Compare(_lookupGroup, "SentenceTemplates", True) = 0 Then

                        ElseIf String.Compare(_lookupGroup, "FeesToAdd", True) = 0 Then
                            ' Reads only ICP-enabled fees, uppercases their codes and stores the
                            ' fee ID in LookupKey. The fee collection is disposed once its rows
                            ' are copied.
                            Using fees As New Business.cFees(Globals.Database, Globals)
                                fees.Load("SELECT * FROM tblFee WITH (NOLOCK) WHERE ICPEnabled = 1 ORDER BY FeeCode")
                                For Each f As Business.cFee In fees
                                    Dim l As New Business.cLookup(Nothing, Nothing)
                                    l.SuppressDirty = True
                                    With l
                                        .Code = f.FeeCode.ToUpper
                                        .Active = f.ICPEnabled
                                        .ICPEnabled = f.ICPEnabled
                                        .Description = f.FeeShortDescription.ToUpper
                                        .LookupGroup = "FeesToAdd"
                                        .LookupKey = f.FeeID.ToString
                                        .DisplayOrder = f.DisplayOrder
                                    End With
                                    lkps.Add(l)
                                Next
                            End Using
                        ElseIf LookupGroup = "ProsecutorFinalAction" Then
                            ' Reached only when LookupGroup equals "ProsecutorFinalAction"
                            ' exactly, because this test is case-sensitive unlike the ones above.
                            ' Each code is uppercased and the action ID goes into LookupKey.
                            Dim l As Business.cLookup = Nothing
                            For Each p As Business.cProsecutorFinalAction In Globals.ProsecutorFinalActions
                                l = New Business.cLookup(Globals.Database, Globals)
                                l.SuppressDirty = True
                                l.Code = p.ProsecutorCode.ToUpper
                                l.Active = p.Active
                                l.ICPEnabled = p.Active
                                l.LookupGroup = "ProsecutorFinalAction"
                                l.Description = p.Description.ToUpper
                                l.LookupKey = p.ProsecutorFinalActionID.ToString
                                lkps.Add(l)
                            Next

                        Else

                            ' Any other group name is loaded by group from the lookup table.
                            lkps.LoadByLookupGroup(_lookupGroup)

                        End If
                        ' Every built list is ordered by DisplayOrder, then Description, and
                        ' SelectedItems returns items in this order.
                        lkps.Sort("DisplayOrder, Description")
                    End If

                    _lookups = lkps

                Catch ex As Exception

                End Try

            End If
            Return _lookups
        End Get
        Set(value As Business.cLookups)
            ' The previous list is disposed before the new one is stored.
            If _lookups Is Nothing = False Then
                _lookups.Dispose()
                _lookups = Nothing
            End If
            _lookups = value
        End Set
    End Property

    <Browsable(True), Category("Lookup Settings"), Description("LookupGroup from tblLookup.")>
    Public Property LookupGroup() As String
        Get
            Return _lookupGroup
        End Get
        Set(value As String)
            ' Setting the same group does nothing. A cached list is not rebuilt here; it reflects
            ' the group in effect when Lookups was first read.
            If _lookupGroup = value Then
                Exit Property
            End If
            _lookupGroup = value

            If Me.DesignMode Then

            Else

            End If

        End Set
    End Property

    Public ReadOnly Property Deselection As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property SelectedItems() As List(Of Business.cLookup)
        Get
            If Lookups Is Nothing Then Return New List(Of Business.cLookup)
            ' Returns only codes that exist in Lookups, ignoring case, in Lookups order rather
            ' than selection order. For example, codes ["b","A"] against lookups A and B give A,
            ' then B.
            Return Lookups.Where(Function(x) SelectedCodes.Select(Function(y) y.ToLower).ToList.Contains(x.Code.ToLower)).ToList
        End Get
    End Property
    ''' <summary>
    ''' Replaces the selection and writes it to the target. Single mode sets Code from the first
    ''' code; multiple mode edits the charge collection.
    ''' </summary>
    Public Sub SetSelectedItems(lkps As List(Of Business.cLookup))
        Dim x As List(Of String) = (From y In lkps Select y.Code).ToList
        SelectedCodes = x
        SetValues(lkps)
    End Sub

    ''' <summary>
    ''' Selects one code and writes it through SetValues. In multiple mode the charge collection
    ''' ends up holding only that lookup, or nothing if the code matches no lookup.
    ''' </summary>
    Public Sub SelectButton(code As String)
        Dim lcds As New List(Of String)
        lcds.Add(code)
        SelectedCodes = lcds
        Dim x As New List(Of Business.cLookup)
        Dim found As Business.cLookup = If(Lookups Is Nothing, Nothing, Lookups.Where(Function(l) String.Compare(l.Code, SelectedCodes(0), True) = 0).FirstOrDefault)
        If found IsNot Nothing Then x.Add(found)
        SetValues(x)
    End Sub

    Private Sub DisplaySelected()
        If BaseItem Is Nothing Then Exit Sub

        ' Height resets to the one-selection size, and each code after the first adds 23. For
        ' example, three codes give 86 + 2 × 23 = 132.
        Me.Height = 86

        ' Labels from the last redraw are disposed back to front. Disposing a child removes it
        ' from the collection, which would shift the later indexes.
        For i As Integer = pnlMultiple.Controls.Count - 1 To 0 Step -1
            pnlMultiple.Controls(i).Dispose()
        Next

        If SelectedCodes.Count = 0 Then
            btnDescription.Text = NotSelectedText()
        Else

            Dim lkp As Business.cLookup = Nothing
            ' The button shows the first code's description, or the raw code when Lookups is
            ' Nothing or has no match.
            If Lookups IsNot Nothing Then lkp = Lookups.Where(Function(x) String.Compare(x.Code, SelectedCodes(0), True) = 0).FirstOrDefault
            If lkp IsNot Nothing Then
                btnDescription.Text = lkp.Description
            Else
                btnDescription.Text = SelectedCodes(0)
            End If

            If AllowMultiple = True Then
                pnlMultiple.Controls.Clear()
                If SelectedCodes.Count > 1 Then
                    Dim l As Label = Nothing
                    ' Each code from the second one on gets a label in the title font, with the
                    ' same description-or-raw-code fallback.
                    For i As Integer = 1 To SelectedCodes.Count - 1
                        Me.Height += 23
                        l = New Label
                        l.Font = lblTitle.Font
                        l.Dock = DockStyle.Top
                        l.AutoEllipsis = True
                        lkp = If(Lookups Is Nothing, Nothing, Lookups.Where(Function(x) String.Compare(x.Code, SelectedCodes(i), True) = 0).FirstOrDefault)
                        If lkp IsNot Nothing Then
                            l.Text = lkp.Description
                        Else
                            l.Text = SelectedCodes(i)
                        End If
                        pnlMultiple.Controls.Add(l)
                    Next
                    ' Forces an immediate repaint and pumps pending messages, so the resized
                    ' control shows before this method returns.
                    Me.Invalidate()
                    Me.Update()
                    Application.DoEvents()
                End If
            End If

        End If

    End Sub

    Private Function NotSelectedText() As String
        If AllowMultiple Then Return "NONE SELECTED" Else Return "NOT SELECTED"
    End Function

    Private Sub BindTarget()

        ' Drops any earlier binding first, so a new BaseItem never stays bound to the old one.
        ClearBindings()

        If _allowMultiple = False Then
            ' Just select the value
            If BaseItem IsNot Nothing AndAlso BaseItem.FieldExists(_fieldName) Then
                ' Binds Code two-way to the named field, and ReadValue then loads the field's
                ' current value into Code, which sets the selection. Nothing is bound when the
                ' field is absent.
                Dim b As New Binding("Code", BaseItem, _fieldName, False, Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, "")
                Me.DataBindings.Add(b)
                b.ReadValue()
            End If
        Else
            ' Multiple mode uses no binding. Codes are copied once from the child collection
            ' chosen by MultipleType and written back only through SetValues. A BaseItem that is
            ' not a case charge leaves the selection unchanged.
            Select Case _multipleType
                Case enumMultipleType.SentenceProvisions
                    Dim c As Business.cCaseCharge = TryCast(BaseItem, Business.cCaseCharge)
                    If c IsNot Nothing Then
                        Dim cols As Business.cCaseChargeSentenceProvisions = c.CaseChargeSentenceProvisions
                        Me.SelectedCodes = cols.Select(Function(x) x.SentenceProvision).ToList
                    End If
                Case enumMultipleType.SpecialSentenceProvisions
                    Dim c As Business.cCaseCharge = TryCast(BaseItem, Business.cCaseCharge)
                    If c IsNot Nothing Then
                        Dim cols As Business.cCaseChargeSpecialSentenceProvisions = c.CaseChargeSpecialSentenceProvisions
                        Me.SelectedCodes = cols.Select(Function(x) x.SpecialSentenceProvision).ToList
                    End If
                Case enumMultipleType.ProbationConditions
                    Dim c As Business.cCaseCharge = TryCast(BaseItem, Business.cCaseCharge)
                    If c IsNot Nothing Then
                        Dim cols As Business.cCaseChargeProbationConditions = c.CaseChargeProbationConditions
                        Me.SelectedCodes = cols.Select(Function(x) x.ProbationConditionCode).ToList
                    End If
            End Select

        End If
    End Sub

    Public Sub UnselectAllButtons()

    End Sub

    Public Sub ClearBindings()
        Me.DataBindings.Clear()
    End Sub

    Public Sub ClickButton()
        ' Runs the same dialog flow as a user click.
        btnDescription_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub btnDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescription.Click
        Dim t As String = lblTitle.Text
        ' The dialog offers only active, ICP-enabled lookups, converted to base items so that
        ' CreateLookups rebuilds them from their Code and Description fields. The current
        ' selection is preselected.
        Dim selectedLookups As List(Of Business.cLookup) = PopLookups(t, _
                                                                      CreateLookups((From x In Lookups _
                                                                      Where x.Active AndAlso x.ICPEnabled _
                                                                      Select x.ToBaseItem).ToList, "Code", "Description"), _
                                                                      (From x In Lookups _
                                                                       Where (SelectedCodes.Select(Function(y) y.ToLower).ToList.Contains(x.Code.ToLower))).ToList, _
                                                                      AllowMultiple)

        ' The result replaces the selection even when the dialog is cancelled. In that case it
        ' equals the preselected lookups, so codes missing from Lookups are dropped, and the
        ' write-back and event still happen.
        SelectedCodes = (From x In selectedLookups Select x.Code).ToList

        SetValues(selectedLookups)

        If AllowMultiple Then
            RaiseEvent SelectedItemsChanged(Me, EventArgs.Empty)
        Else
            RaiseEvent SelectedItemChanged(SelectedItem, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Writes the selection to the target. Multiple mode turns each lookup into a
    ''' code-to-description entry and passes them to the matching charge collection's edit method.
    ''' Single mode sends the first code, or an empty string, through Code into the bound field.
    ''' </summary>
    Private Sub SetValues(selected As List(Of Business.cLookup))
        If AllowMultiple Then
            Dim values As New Collections.Specialized.NameValueCollection
            Dim c As Business.cCaseCharge = TryCast(BaseItem, Business.cCaseCharge)

            Select Case MultipleType
                Case enumMultipleType.SentenceProvisions
                    If c IsNot Nothing Then
                        For Each x As Business.cLookup In selected
                            values.Add(x.Code, x.Description)
                        Next

                        c.CaseChargeSentenceProvisions.EditSentenceProvisions(values)

                    End If

                Case enumMultipleType.SpecialSentenceProvisions
                    If c IsNot Nothing Then
                        For Each x As Business.cLookup In selected
                            values.Add(x.Code, x.Description)
                        Next

                        c.CaseChargeSpecialSentenceProvisions.EditSpecialSentenceProvisions(values)

                    End If
                Case enumMultipleType.ProbationConditions
                    If c IsNot Nothing Then
                        For Each x As Business.cLookup In selected
                            values.Add(x.Code, x.Description)
                        Next

                        c.CaseChargeProbationConditions.EditProbationConditions(values)

                    End If
            End Select

        Else
            If SelectedCodes.Count > 0 Then
                Me.Code = SelectedCodes(0)
            Else
                Me.Code = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the modal picker. OK returns the form's selection; any other result returns the
    ''' passed-in list unchanged.
    ''' </summary>
    Private Function PopLookups(ByVal title As String, ByVal lookups As Business.cLookups, ByVal selected As List(Of Business.cLookup), ByVal multi As Boolean) As List(Of Business.cLookup)
        Dim s As List(Of Business.cLookup) = Nothing
        Using frm As New frmPopLookups(title, lookups, multi, False)
            frm.SelectLookupsSilent(selected)

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                s = frm.SelectedItems
            Else
                s = selected
            End If
        End Using

        Return s
    End Function

    ''' <summary>
    ''' Builds an active, ICP-enabled lookup list from any base items, reading code and description
    ''' by field name and copying ID and, where the field exists, DisplayOrder.
    ''' </summary>
    Public Shared Function CreateLookups(ByVal fenrizaCol As List(Of SharedRemoting.FENRIZABaseClassItem), ByVal codeFieldName As String, ByVal descriptionFieldName As String) As Business.cLookups
        Dim newLookups As New Business.cLookups(Globals.Database, Globals)
        Dim l As Business.cLookup = Nothing
        For Each p As SharedRemoting.FENRIZABaseClassItem In fenrizaCol
            l = New Business.cLookup(Globals.Database, Globals)
            l.SuppressDirty = True
            l.Active = True
            l.ICPEnabled = True
            l.ID = p.ID
            If p.FieldExists("DisplayOrder") Then l.DisplayOrder = FENRIZALib.Conversion.CIntFromObj(p.FieldByName("DisplayOrder"))
            ' Confidential, expunged or sealed case parties are coded by their original party ID
            ' rather than by the code field.
            If TypeOf p Is Business.cCaseParty Then
                Dim cp As Business.cCaseParty = TryCast(p, Business.cCaseParty)
                If cp.IsConfidential OrElse cp.IsExpunged OrElse cp.IsSealed Then
                    l.Code = cp.OriginalPartyID.ToString
                Else
                    l.Code = FENRIZALib.Conversion.CStrFromObj(p.FieldByName(codeFieldName))
                End If
            Else
                l.Code = FENRIZALib.Conversion.CStrFromObj(p.FieldByName(codeFieldName))
            End If
            l.Description = FENRIZALib.Conversion.CStrFromObj(p.FieldByName(descriptionFieldName))
            newLookups.Add(l)
        Next

        Return newLookups

    End Function

    ''' <summary>
    ''' On disposal, drops bindings and the base item reference and disposes the cached lookups.
    ''' </summary>
    Private Sub LookupPanel_Button_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ClearBindings()
        _baseItem = Nothing
        If _lookups Is Nothing = False Then
            _lookups.Dispose()
            _lookups = Nothing
        End If
    End Sub

End Class
