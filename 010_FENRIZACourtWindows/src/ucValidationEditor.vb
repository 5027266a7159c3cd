' Provides a user control for editing the validation conditions of a cFieldDefault. Each condition
' is one line of the form Level~|~Type~|~Message~|~Text, and the lines are kept in
' ValidationConditions. Assigning FieldDefault fills the type list, the property reference and the
' condition list, where each item is a cVal whose Tag holds its line. Moving between items goes
' through CurrentValidation, which writes the editor back into the outgoing item's Tag before
' loading the incoming one. The Tags are therefore the working copy that
' FieldDefaultValidationContitions joins back into one string, and the Test button evaluates the
' current condition against a stored record.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib

Public Class ucValidationEditor

#Region "Constructor"
    Public Sub New(ByVal fd As cFieldDefault)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Assigning the property runs the whole setup, so it must come after InitializeComponent
        ' has created the controls.
        FieldDefault = fd

    End Sub
#End Region 'Constructor

#Region "FieldName"
    Private _fieldDefault As cFieldDefault = Nothing

    ''' <summary>
    ''' Setting the property rebuilds the display from the new field default, which drops list edits
    ''' not yet read through FieldDefaultValidationContitions.
    ''' </summary>
    Public Property FieldDefault As cFieldDefault
        Get
            Return _fieldDefault
        End Get
        Set(ByVal value As cFieldDefault)
            _fieldDefault = value
            SetupDisplay()
        End Set
    End Property
#End Region 'FieldName

#Region "CurrentValidation"
    Private _currentValidation As cVal = Nothing

    ''' <summary>
    ''' The outgoing item's Tag receives the editor's ToString, which is empty if any part is
    ''' missing. The incoming item's Tag is then parsed into the editor.
    ''' </summary>
    Public Property CurrentValidation As cVal
        Get
            Return _currentValidation
        End Get
        Set(ByVal value As cVal)
            If Not _currentValidation Is Nothing Then
                _currentValidation.Tag = Me.ToString
            End If

            _currentValidation = value

            If Not _currentValidation Is Nothing Then
                ParseValidationText(_currentValidation.Tag.ToString)
            End If
        End Set
    End Property
#End Region 'CurrentValidation

#Region "Setup"
    Private Sub SetupDisplay()
        ' Only active ValidationType lookups are offered, sorted by description. The combo's value
        ' is the lookup Code, and that is what ToString writes as the type part.
        Dim types As cLookups = CourtGlobal.Globals.Lookups.GetLookups("ValidationType", "", "")
        With cboType
            .ValueMember = "Code"
            .DisplayMember = "Description"

            .DataSource = types.Where(Function(x) x.Active = True).OrderBy(Function(x) x.Description).ToList
        End With

        ClearDisplay()

        PopulateProperties()

        ' ClearDisplay has already emptied the list, so items from a previous field default are
        ' not kept.
        If Not Me.FieldDefault Is Nothing Then
            ParseValidationConditions()
        End If
    End Sub

    Private Sub ClearDisplay()
        lvValidations.Items.Clear()
        cboType.SelectedIndex = -1
        cboLevel.SelectedIndex = -1
        txtMessage.Text = String.Empty

        If ugbText.Controls.Count > 0 Then
            Dim cntr As Control = ugbText.Controls(0)
            ugbText.Controls.Clear()
            cntr.Dispose()
        End If
    End Sub

    Private Sub ClearucValidationType()
        If ugbText.Controls.Count > 0 Then
            Dim cntr As Control = ugbText.Controls(0)
            ugbText.Controls.Clear()
            cntr.Dispose()
        End If
    End Sub

    Private Sub CreateucValidationType(text As String)
        ClearucValidationType()

        ' ClearucValidationType has just emptied ugbText, so a fresh ucValidationType always
        ' replaces the old one.
        If ugbText.Controls.Count = 0 Then
            Dim cntr As New ucValidationType(text)
            cntr.Dock = DockStyle.Fill
            ugbText.Controls.Add(cntr)
            cntr = Nothing
        End If
    End Sub

    Private Sub ParseValidationConditions()
        Try
            ' _loading mutes lvValidations_SelectedIndexChanged while items are added and the
            ' first is selected, and the Finally resets it even if parsing throws.
            _loading = True

            ' Each non-blank line is one condition. For example, Error~|~Req~|~Value needed~|~x>0
            ' splits into four parts and becomes item 1. Lines that do not split into exactly four
            ' parts are skipped without notice and take no number.
            Dim parts() As String = Split(Me.FieldDefault.ValidationConditions, vbCrLf)
            Dim cnt As cVal = Nothing
            Dim num As Integer = 0

            For i As Integer = 0 To parts.Length - 1
                If parts(i).Trim().Length > 0 Then
                    Dim sub_parts() As String = Split(parts(i), "~|~")
                    If sub_parts.Length = 4 Then
                        num += 1
                        cnt = New cVal
                        cnt.Level = sub_parts(0)
                        cnt.Type = sub_parts(1)
                        cnt.Message = sub_parts(2)
                        cnt.Text = sub_parts(3)
                        ' The untouched line is kept in Tag, so an item that is never edited is
                        ' written back exactly as read.
                        cnt.Tag = parts(i)
                        cnt.Count = num

                        lvValidations.Items.Add(cnt)
                    End If
                End If
            Next

            If lvValidations.Items.Count > 0 Then
                lvValidations.SelectedItem = lvValidations.Items(0)
                ' The setter is called directly because _loading keeps the selection event from
                ' doing it.
                CurrentValidation = DirectCast(lvValidations.Items(0), cVal)
            End If

        Finally
            _loading = False
        End Try

    End Sub

    Private Sub ParseValidationText(text As String)
        ClearucValidationType()

        ' A blank condition, as from a newly added item, resets the fields and still creates an
        ' empty ucValidationType for entering conditions.
        If text.Trim.Length = 0 Then
            cboType.SelectedIndex = -1
            cboLevel.SelectedIndex = -1
            txtMessage.Text = String.Empty
            CreateucValidationType("")
            Return
        End If

        Dim parts() As String = Split(text, "~|~")
        ' A line without exactly four parts cannot be mapped to the fields. ClearDisplay then
        ' empties the whole condition list as well as the editor.
        If parts.Length <> 4 Then
            MessageBox.Show("This condition is mal formed. Unable to load into editor.", _
                            "Bad Validation Condition", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClearDisplay()
            Return
        End If

        cboLevel.SelectedItem = parts(0)

        ' The type part is looked up in the ValidationType group. When it is found, its Code is
        ' selected; otherwise the raw text is tried as the combo value.
        Dim look As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(parts(1), "ValidationType")

        If Not look Is Nothing Then
            cboType.SelectedValue = look.Code
        Else
            cboType.SelectedValue = parts(1)
        End If

        txtMessage.Text = parts(2)

        CreateucValidationType(parts(3))
    End Sub
#End Region 'Setup

#Region " Functions "
    ''' <summary>
    ''' Rebuilds ValidationConditions from the Tags in list order, one line each. An added but never
    ''' saved item gives a blank line, which ParseValidationConditions skips on reload.
    ''' </summary>
    Public Function FieldDefaultValidationContitions() As String
        Dim temp As New System.Text.StringBuilder

        For i As Integer = 0 To lvValidations.Items.Count - 1
            temp.AppendLine(DirectCast(lvValidations.Items(i), cVal).Tag.ToString)
        Next

        Return temp.ToString
    End Function

    ''' <summary>
    ''' Checks the same four parts that ToString needs and collects every missing one instead of
    ''' stopping at the first. It returns true only when nothing is missing.
    ''' </summary>
    Public Function IsValid(Optional showMessages As Boolean = True) As Boolean
        Dim sb As New System.Text.StringBuilder

        If cboLevel.SelectedItem Is Nothing Then
            sb.AppendLine("The level has not been selected.")
        End If

        If cboType.SelectedValue Is Nothing Then
            sb.AppendLine("The type has not been selected.")
        End If

        If txtMessage.Text.Trim.Length = 0 Then
            sb.AppendLine("The message has not been entered.")
        End If

        Dim valString As ucValidationType = Nothing
        If ugbText.Controls.Count > 0 Then
            valString = TryCast(ugbText.Controls(0), ucValidationType)
        End If

        ' The condition text counts as missing when there is no ucValidationType or when its
        ' ToString is empty.
        If valString Is Nothing OrElse valString.ToString = String.Empty Then
            sb.AppendLine("Please select the conditions.")
        End If


        If showMessages AndAlso sb.Length > 0 Then
            sb.Insert(0, "The following problem(s) exits" & Environment.NewLine)
            sb.AppendLine("Please correct or delete this condition.")
            MessageBox.Show(sb.ToString, "Incorrect Condition", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return sb.Length = 0
    End Function

    Private Sub PopulateProperties()
        ' Lists the property names of the business class mapped to the field's table, as a
        ' reference for writing conditions. Nothing is listed when no class is mapped.
        Dim classType As Type = CourtGlobal.DataLayer.GetClassTypeByTableName(FieldDefault.FieldTableName)
        If Not classType Is Nothing Then
            txtProperties.Text = "     ( " & classType.Name & " )" & vbCrLf

            Dim properties As New List(Of System.ComponentModel.PropertyDescriptor)()

            For Each property_information As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(classType)
                ' Collection-typed properties are left out, and the rest are listed by name under
                ' a header line that shows the class name.
                If Not GetType(IPTGBaseClassCollection).IsAssignableFrom(property_information.PropertyType) Then
                    properties.Add(property_information)
                End If
            Next

            For Each property_information As System.ComponentModel.PropertyDescriptor In properties.OrderBy(Function(x) x.Name)
                txtProperties.Text &= property_information.Name & vbCrLf
            Next
            properties.Clear()

            ugbProps.AutoScrollOffset = New Point(txtProperties.Width, txtProperties.Height)
        End If
    End Sub

#End Region ' Functions

#Region "Event Handlers"
    Private Sub ucValidationEditor_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' The combo's data source is the List(Of cLookup) built in SetupDisplay.
        Dim bindingSource As List(Of cLookup) = TryCast(Me.cboType.DataSource, List(Of cLookup))
        If Not bindingSource Is Nothing Then
            bindingSource.Clear()
            bindingSource = Nothing
        End If
    End Sub

    Private _selecting As Boolean = False
    Private _loading As Boolean = False
    Private Sub lvValidations_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvValidations.SelectedIndexChanged
        ' _selecting blocks re-entry while the setter runs, and _loading blocks it during parsing.
        If _selecting OrElse _loading Then Return

        Try
            _selecting = True

            CurrentValidation = DirectCast(lvValidations.SelectedItem, cVal)
        Finally
            _selecting = False
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Save()
    End Sub

    Public Sub Save(Optional showmessage As Boolean = True)
        ' The editor is written back only when IsValid passes. Messages are always shown, because
        ' IsValid is called with True.
        If Not CurrentValidation Is Nothing Then
            If IsValid(True) Then
                CurrentValidation.Tag = Me.ToString
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click
        Dim cnt As New cVal
        ' The empty Tag makes the item load as a blank editor. For Count, existing counts 1, 2 and
        ' 5 give 6, and an empty list gives 1.
        cnt.Tag = ""
        ' Numbering continues from the highest existing number.
        cnt.Count = lvValidations.Items.Cast(Of cVal)().Select(Function(x) x.Count).DefaultIfEmpty(0).Max() + 1

        lvValidations.Items.Add(cnt)
        ' Selecting the item raises SelectedIndexChanged, which saves the previous item and loads
        ' this blank one.
        lvValidations.SelectedItem = cnt
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click
        Dim cnt As cVal = Nothing
        Try
            ' A selection that is not a cVal makes the cast throw. That error is swallowed, so the
            ' no-selection message appears instead.
            cnt = DirectCast(lvValidations.SelectedItem, cVal)
        Catch ex As Exception
            'do nothing just handle the error
        End Try

        If cnt Is Nothing Then
            MessageBox.Show("No Item Selected!", "Cannot perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The prompt shows the item's condition line, which is empty for an unsaved new item.
            If MessageBox.Show("Are you sure you want to delete " & cnt.Tag.ToString & " ?", "ConfirmDelete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim index As Integer = lvValidations.Items.IndexOf(cnt)
                lvValidations.Items.RemoveAt(index)
                cnt = Nothing
            End If
        End If
    End Sub

    Private Sub btnTest_Click(sender As Object, e As System.EventArgs) Handles btnTest.Click
        If ugbText.Controls.Count = 0 OrElse CurrentValidation Is Nothing Then Return

        Dim classType As Type = CourtGlobal.DataLayer.GetClassTypeByTableName(FieldDefault.FieldTableName)
        If classType Is Nothing Then Return
        Dim param As New List(Of Object)
        param.Add(CourtGlobal.Database)
        param.Add(CourtGlobal.Globals)

        ' The business class is created with the database and globals as constructor arguments.
        Dim bcl As FENRIZABaseClassItem = DirectCast(Activator.CreateInstance(classType, param.ToArray), FENRIZABaseClassItem)

        ' The highest ID in the table is offered as the default record and the user may replace
        ' it. Cancelling or a blank answer ends the test.
        Dim testId As Integer = CIntFromObj(CourtGlobal.Database.ExecuteScalar("SELECT TOP 1 " & bcl.IDFieldName & " FROM " & bcl.GetTableName & " ORDER BY " & bcl.IDFieldName & " DESC"))

        Dim answer As String = InputBox(bcl.IDFieldName, "Select Different ID?", testId.ToString)
        If answer Is Nothing OrElse answer.Trim.Length = 0 Then Return
        testId = CIntFromObj(answer)

        bcl.Load(testId)

        Dim c = TryCast(ugbText.Controls(0), ucValidationType)
        If Not c Is Nothing Then

            ' The parser is pointed at the loaded object, so the expressions are evaluated against
            ' that record.
            bcl.ValidationParser.OwnerObject = bcl
            bcl.ValidationParser.LastKey = bcl.ParserKey


            ' Every part but the last is a precondition that must evaluate true, and the first one
            ' that fails ends the loop. The last part's value is the final result. For example,
            ' with a>0|b<5|c, a false b<5 reports "b<5 was not true"; otherwise c's value is
            ' shown.
            Dim parts As List(Of String) = c.ToString.Split("|".ToCharArray).ToList()
            Dim result As String = String.Empty
            Dim errmsg As String = String.Empty

            Dim last As Boolean = False

            Try
                For i As Integer = 0 To parts.Count - 1
                    If i < parts.Count - 1 Then
                        bcl.ValidationParser.Text = parts(i)
                        If Not CBoolFromObj(bcl.ValidationParser.Eval(False, errmsg, Nothing)) Then
                            result = parts(i) & " was not true"
                            Exit For
                        End If
                    Else
                        last = CBool(bcl.ValidationParser.Eval(False, errmsg, Nothing))
                    End If
                Next
            Catch ex As Exception
                ' A parser exception is reported the same way as error text in errmsg.
                errmsg = ex.Message
            End Try

            Dim resultmsg As New System.Text.StringBuilder
            ' Error text takes precedence. Otherwise the record ID is shown with either the failed
            ' precondition or the final value.
            If errmsg.Length > 0 Then
                resultmsg.AppendLine("The following errors were returned by this validation:")
                resultmsg.AppendLine(errmsg)
                MessageBox.Show(resultmsg.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                resultmsg.AppendLine("Passed for ID = " & bcl.ID)
                If result.Length > 0 Then
                    resultmsg.AppendLine(result)
                Else
                    resultmsg.AppendLine("Final result was " & last.ToString)
                End If
                MessageBox.Show(resultmsg.ToString, "Passed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub
#End Region 'Event Handlers

    ''' <summary>
    ''' Builds Level~|~Type~|~Message~|~Text from the editor, or returns an empty string when any
    ''' part is missing. That empty string is what CurrentValidation stores for an incomplete
    ''' editor.
    ''' </summary>
    Public Overrides Function [ToString]() As String
        Dim temp As New System.Text.StringBuilder

        If cboLevel.SelectedItem Is Nothing Then
            Return String.Empty
        End If

        If cboType.SelectedValue Is Nothing Then
            Return String.Empty
        End If

        If txtMessage.Text.Trim.Length = 0 Then
            Return String.Empty
        End If

        ' TryCast gives Nothing when the child is not a ucValidationType.
        Dim valString As ucValidationType = TryCast(ugbText.Controls(0), ucValidationType)
        If valString Is Nothing Then
            Return String.Empty
        End If

        temp.Append(String.Format("{0}~|~", cboLevel.SelectedItem.ToString))
        temp.Append(String.Format("{0}~|~", cboType.SelectedValue))
        temp.Append(String.Format("{0}~|~", txtMessage.Text))

        If Not valString Is Nothing Then
            temp.Append(valString.ToString)
        End If

        Return temp.ToString
    End Function

End Class
