' Tests of the court's controls (FENRIZA.GalsaLix): the date box reading typed dates, the
' translated text box showing and taking codes from a lookup list that the test fills, and the
' translated label reading a list of the court's globals (the SQL Server stand-in on
' 127.0.0.1:1433, or COURT_TEST_DB).
Imports FENRIZA.Court.Business

''' <summary>
''' Exercises the court's data-entry controls on real forms: a date box, a translated text box and a
''' translated label and combo box. Each test hosts the control on a shown form or user control and
''' drives it as a user would, by typing and then moving the focus so that validation runs. It then
''' asserts on the resulting value or text. The date-box and text-box tests need no database. The
''' label and combo tests open a CourtDataLayer on the connection from Connection(), and the label
''' test inserts its own lookup row and removes it afterwards.
''' </summary>
Public Class CourtDateBoxTests

    ''' <summary>Types into the box and moves the focus on, as a user tabbing out would.</summary>
    Private Shared Sub TypeAndLeave(ByVal pForm As Form, ByVal pBox As CourtDateBox, ByVal pText As String)
        ' The text is set only after the inner box has focus, and focus then moves to the form's
        ' plain TextBox, so the box sees an edit followed by a leave.
        pBox.TextBox.Focus()
        pBox.TextBox.Text = pText
        pForm.Controls.OfType(Of TextBox).Single.Focus()
        ' ValidateChildren raises validation for the form's children directly, so the typed text
        ' is committed even if the focus change alone does not raise it.
        pForm.ValidateChildren()
    End Sub

    ''' <summary>
    ''' The form holds exactly one plain TextBox as the focus target, which TypeAndLeave's Single
    ''' relies on. Show gives the controls handles so that Focus takes effect.
    ''' </summary>
    Private Shared Function NewForm(ByVal pBox As CourtDateBox) As Form
        Dim lForm As New Form
        lForm.Controls.Add(pBox)
        lForm.Controls.Add(New TextBox With {.Top = 40})
        lForm.Show()
        Return lForm
    End Function

    <Fact>
    Public Sub TypedDateBecomesTheValue()
        Using lBox As New CourtDateBox, lForm As Form = NewForm(lBox)
            Dim lChanges As Integer = 0
            ' Counting raises checks that one typed date raises ValueChanged exactly once.
            AddHandler lBox.ValueChanged, Sub() lChanges += 1
            ' The date is read month first: 03/05/2024 becomes March 5, 2024.
            TypeAndLeave(lForm, lBox, "03/05/2024")
            Assert.Equal(New Date(2024, 3, 5), lBox.Value)
            Assert.Equal("03/05/2024", lBox.TextValue)
            Assert.Equal(1, lChanges)
        End Using
    End Sub

    <Fact>
    Public Sub TextThatIsNoDateIsRejected()
        Using lBox As New CourtDateBox, lForm As Form = NewForm(lBox)
            lBox.Value = New Date(2024, 3, 5)
            Dim lError As String = ""
            ' ErrorTxt is captured while BeforeValueChanged runs, as the message stands at that
            ' moment.
            AddHandler lBox.BeforeValueChanged, Sub() lError = CType(lBox.TextBox, FENRIZA.DradaNo.FENRIZATextBox).ErrorTxt
            TypeAndLeave(lForm, lBox, "45/45/2024")
            ' Invalid text clears the earlier value to Date.MinValue rather than keeping it.
            Assert.Equal(Date.MinValue, lBox.Value)
            Assert.Equal("Invalid Date Entered (45/45/2024)", lError)
        End Using
    End Sub

    <Fact>
    Public Sub DatesOutsideTheRangeAreClampedAndListenersMayCancel()
        Using lBox As New CourtDateBox With {.MinDate = New Date(2000, 1, 1)}, lForm As Form = NewForm(lBox)
            ' May 3, 1999 falls before MinDate, so it is raised to January 1, 2000 instead of
            ' being rejected.
            TypeAndLeave(lForm, lBox, "05/03/1999")
            Assert.Equal(New Date(2000, 1, 1), lBox.Value)

            ' Cancelling every change leaves the clamped January 1, 2000 in place when 06/07/2010
            ' is typed.
            AddHandler lBox.BeforeValueChanged, Sub(s, e) e.Cancel = True
            TypeAndLeave(lForm, lBox, "06/07/2010")
            Assert.Equal(New Date(2000, 1, 1), lBox.Value)
        End Using
    End Sub

End Class

Public Class CourtTranslatedTextBoxTests

    Private Shared Function Lookups() As cLookups
        Dim lList As New cLookups
        ' The IDs 7 and 8 are the values the test sets and expects back, and the codes are what
        ' the box shows.
        lList.Add(New cLookup With {.LookupID = 7, .Code = "FTA", .Description = "Failure to appear"})
        lList.Add(New cLookup With {.LookupID = 8, .Code = "DUI", .Description = "Driving under the influence"})
        Return lList
    End Function

    <Fact>
    Public Sub ShowsTheCodeOfItsValueAndTakesATypedCode()
        ' With ShowMessageBoxOnError False, an untranslatable entry raises no message box that
        ' would block the test.
        Using lForm As New Form, lBox As New CourtTranslatedTextBox With {.FENRIZADisplayMember = "Code", .FENRIZAValueMember = "LookupID", .ShowMessageBoxOnError = False}
            Dim lOther As New TextBox With {.Top = 40}
            lForm.Controls.Add(lBox)
            lForm.Controls.Add(lOther)
            lForm.Show()
            lBox.DisplayClassObject = Lookups()
            Assert.Contains("DUI", lBox.GetAutocompleteData.Cast(Of String))

            ' Value 7 is shown through the display member as its Code, FTA.
            lBox.Value = 7
            Assert.Equal("FTA", lBox.Text)

            Dim lProposed As Object = Nothing
            AddHandler lBox.ValidateTranslation, Sub(s, e) lProposed = e.Value
            lBox.Focus()
            lBox.Text = "DUI"
            lOther.Focus()
            lForm.ValidateChildren()
            ' Both values are compared as strings so the check holds whether the box stores 8 as a
            ' number or as text.
            Assert.Equal("8", CStr(lProposed))
            Assert.Equal("8", CStr(lBox.Value))

            lBox.Focus()
            ' XYZ matches no code, so the value stays 8.
            lBox.Text = "XYZ"
            lOther.Focus()
            lForm.ValidateChildren()
            Assert.Equal("8", CStr(lBox.Value))
        End Using
    End Sub

End Class

Public Class CourtTranslatedLabelTests

    Private Class CaseHeader
        Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
        ''' <summary>
        ''' InvalidItemText is what the label shows when its value matches no item in the list.
        ''' </summary>
        Friend ReadOnly lblStatus As New CourtTranslatedLabel With {.FENRIZADisplayClass = "G.Lookups", .FENRIZAValueMember = "LookupID", .FENRIZADisplayField = "Description", .InvalidItemText = "?"}
        Public Sub New()
            Controls.Add(lblStatus)
        End Sub
    End Class

    ''' <summary>The test database: COURT_TEST_DB, else the stand-in on 127.0.0.1:1433.</summary>
    Friend Shared Function Connection() As String
        ' A set COURT_TEST_DB wins; when it is unset or empty, the built-in connection string is
        ' used.
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        Return If(String.IsNullOrEmpty(lConnection), "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1", lConnection)
    End Function

    <Fact>
    Public Sub ShowsTheDescriptionOfItsValueFromTheGlobalList()
        Using lLayer As New CourtDataLayer(True, Connection(), False, 0), lHeader As New CaseHeader
            ' A random suffix keeps the inserted code distinct from existing rows and from other
            ' runs.
            Dim lCode As String = "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
            ' SCOPE_IDENTITY in the same batch returns the ID of the row just inserted.
            Dim lID As Integer = CInt(lLayer.DataBase.ExecuteScalar("INSERT INTO tblLookup (LookupGroup, Code, Description) VALUES ('TESTSTATUS', '" & lCode & "', 'Warrant issued'); SELECT CAST(SCOPE_IDENTITY() AS int)"))
            Try
                lHeader.ClassObject = New cLookup(lLayer.DataBase, lLayer.Globals)
                lHeader.lblStatus.Value = lID
                Assert.Equal("Warrant issued", lHeader.lblStatus.Text)
                ' No lookup has ID -1, so the label falls back to InvalidItemText.
                lHeader.lblStatus.Value = -1
                Assert.Equal("?", lHeader.lblStatus.Text)
            Finally
                ' The row is deleted in Finally, so it is removed even when an assertion fails.
                lLayer.DataBase.ExecuteNonQuery("DELETE FROM tblLookup WHERE LookupID = " & lID)
            End Try
        End Using
    End Sub

End Class

Public Class CourtComboBoxTests

    Private Class Holder
        Public Property Value As Integer
    End Class

    Private Class CaseHeader
        Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
        Friend ReadOnly cboStatus As New CourtComboBox With {.FENRIZADisplayClass = "G.Lookups", .FENRIZADisplayMember = "Description", .FENRIZAValueMember = "LookupID"}
        Public Sub New()
            Controls.Add(cboStatus)
        End Sub
    End Class

    ''' <summary>As the charge's disposition name: an item chosen once the list is filled reaches the field bound to it.</summary>
    <Fact>
    Public Sub AnItemChosenIsWrittenToTheBoundField()
        Using lLayer As New CourtDataLayer(True, CourtTranslatedLabelTests.Connection(), False, 0), lHeader As New CaseHeader, lForm As New Form
            lHeader.ClassObject = New cLookup(lLayer.DataBase, lLayer.Globals)
            lForm.Controls.Add(lHeader)
            lForm.Show()
            Dim lHolder As New Holder
            ' More than one item is required so that index 1, chosen below, exists.
            Assert.True(lHeader.cboStatus.Repopulate() > 1)
            ' Bound as FENRIZABindControl binds a combo box, with its parse of the chosen value.
            Dim lBinding As New Binding("SelectedValue", lHolder, "Value", True, DataSourceUpdateMode.OnPropertyChanged)
            AddHandler lBinding.Parse, AddressOf lHeader.ParseEntryValue
            lHeader.cboStatus.DataBindings.Add(lBinding)
            ' With OnPropertyChanged, choosing the item writes through ParseEntryValue to
            ' Holder.Value at once, with no focus change needed.
            lHeader.cboStatus.SelectedIndex = 1
            Assert.Equal(CInt(lHeader.cboStatus.SelectedValue), lHolder.Value)
        End Using
    End Sub

End Class
