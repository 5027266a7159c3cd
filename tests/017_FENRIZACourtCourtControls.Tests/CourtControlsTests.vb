' Tests of the court's shared controls (017) against the SQL Server stand-in with the schema of
' 022_FENRIZACourtBusiness/src/Schema/Court.sql loaded. The connection string is the
' environment's COURT_TEST_DB, else the stand-in's default database on 127.0.0.1:1433. Each test
' makes its own rows under a new name, opens the control or form as the program does and works it
' the way a user would.

Public Class CourtFixture
    Implements IDisposable

    Public ReadOnly DataLayer As CourtDataLayer

    Public Sub New()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        DataLayer = New CourtDataLayer(True, lConnection, False, 0)
        DataLayer.LoginUser("admin", "admin", True, False, False)
        ' Controls read the session through CourtControlsGlobals.Globals. The exception mode set
        ' next is accepted by Windows Forms only before the first window is created, and this
        ' fixture is built before any test in the collection opens one.
        CourtControlsGlobals.Globals = DataLayer.Globals
        ' A failure in a form's event reaches the test instead of a message box.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    Public ReadOnly Property Globals As cGlobal
        Get
            Return DataLayer.Globals
        End Get
    End Property

    ''' <summary>A new lookup group with the given codes (code, description, active), saved and in the globals.</summary>
    Public Function NewLookupGroup(ParamArray pLookups As Object()()) As String
        ' "T017" plus ten hex digits gives a group name no other test or run uses.
        Dim lGroup As String = "T017" & Guid.NewGuid.ToString("N").Substring(0, 10)
        ' Each entry is (code, description, active), read with CStr and CBool; an entry with fewer
        ' than three elements throws here.
        For Each lValues As Object() In pLookups
            Dim lLookup As New cLookup(Globals.Database, Globals)
            lLookup.LookupGroup = lGroup
            lLookup.Code = CStr(lValues(0))
            lLookup.Description = CStr(lValues(1))
            lLookup.Active = CBool(lValues(2))
            lLookup.ICPEnabled = True
            lLookup.Save()
        Next
        ' Cleared once, after every row of the group is saved; the tests then expect the combo to
        ' list the new group.
        Globals.ClearGlobals("tblLookup")
        Return lGroup
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        DataLayer.Dispose()
    End Sub
End Class

''' <summary>
''' Every test class marked Collection("Court") shares one CourtFixture. xUnit runs the tests of one
''' collection one at a time, so they never open forms or change the shared globals at the same
''' moment.
''' </summary>
<CollectionDefinition("Court")>
Public Class CourtCollection
    Implements ICollectionFixture(Of CourtFixture)
End Class

''' <summary>Finds a control of a form by its name, as the designer named it.</summary>
Public Module FormControls
    Public Function Find(Of T As Control)(ByVal pParent As Control, ByVal pName As String) As T
        ' Searches all descendants. Single throws unless exactly one control has the name, and the
        ' cast throws if that control is not a T.
        Return CType(pParent.Controls.Find(pName, True).Single, T)
    End Function

    Public Sub Click(ByVal pParent As Control, ByVal pName As String)
        ' PerformClick raises the button's Click event as a user's click would.
        Find(Of Button)(pParent, pName).PerformClick()
    End Sub
End Module

<Collection("Court")>
Public Class LookupComboBoxTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    Private Shared Function OnForm(ByVal pCombo As LookupComboBox) As Form
        ' The combo is shown on a form of its own; each test's Using block disposes both.
        Dim lForm As New Form
        lForm.Controls.Add(pCombo)
        lForm.Show()
        Return lForm
    End Function

    <Fact>
    Public Sub ListsTheGroupAndReturnsTheChosenCode()
        Dim lGroup As String = _F.NewLookupGroup({"B", "Bravo", True}, {"A", "Alpha", True}, {"C", "Charlie", False})
        Using lCombo As New LookupComboBox, lForm As Form = OnForm(lCombo)
            lCombo.DisplayMemberMode = LookupComboBox.eDisplayMemberMode.Description
            lCombo.LookupGroup = lGroup
            ' The list starts with a blank entry and is ordered by code, although B was saved
            ' first. In the default mode the inactive C is still listed.
            Assert.Equal({"", "A", "B", "C"}, lCombo.Items.Select(Function(l) l.Code).ToArray)
            Assert.Equal("", lCombo.SelectedCode)

            ' Index 2 is B, since 0 is the blank and 1 is A.
            lCombo.SelectedIndex = 2
            Assert.Equal("B", lCombo.SelectedCode)
            Assert.Equal("B", lCombo.SelectedValue)
            Assert.Equal("Bravo", lCombo.SelectedDescription)
            Assert.Equal("Bravo", lCombo.Text)

            ' Setting the value in lower case still selects C, so codes match regardless of case.
            lCombo.SelectedValue = "c"
            Assert.Equal("Charlie", lCombo.SelectedItem.Description)
            ' An unknown code clears the selection: the index becomes -1 and SelectedCode is
            ' empty.
            lCombo.SelectedCode = "no such code"
            Assert.Equal(-1, lCombo.SelectedIndex)
            Assert.Equal("", lCombo.SelectedCode)
        End Using
    End Sub

    <Fact>
    Public Sub StatusModeAllowedCodesAndDisplayModeShapeTheList()
        Dim lGroup As String = _F.NewLookupGroup({"B", "Bravo", True}, {"A", "Alpha", True}, {"C", "Charlie", False})
        Using lCombo As New LookupComboBox, lForm As Form = OnForm(lCombo)
            lCombo.DisplayStatusMode = LookupComboBox.eDisplayStatusMode.ActiveOnly
            lCombo.DisplayMemberMode = LookupComboBox.eDisplayMemberMode.CodeDescription
            lCombo.LookupGroup = lGroup
            ' ActiveOnly drops the inactive C.
            Assert.Equal({"", "A", "B"}, lCombo.Items.Select(Function(l) l.Code).ToArray)
            lCombo.SelectedCode = "B"
            ' CodeDescription mode shows the code, " - ", then the description.
            Assert.Equal("B - Bravo", lCombo.Text)

            lCombo.AllowedLookupCodes = "b, c"
            ' AllowedLookupCodes is a comma list read regardless of case and spaces. C is allowed
            ' but still inactive, so only the blank and B remain, and the B selection survives.
            Assert.Equal({"", "B"}, lCombo.Items.Select(Function(l) l.Code).ToArray)
            Assert.Equal("B", lCombo.SelectedCode)
        End Using
    End Sub

    <Fact>
    Public Sub ReadOnlyComboIgnoresKeys()
        Dim lGroup As String = _F.NewLookupGroup({"A", "Alpha", True}, {"B", "Bravo", True})
        Using lCombo As New LookupComboBox, lForm As Form = OnForm(lCombo)
            lCombo.LookupGroup = lGroup
            lCombo.SelectedCode = "A"
            lCombo.ReadOnly = True
            Dim lKey As New KeyEventArgs(Keys.Down)
            ' OnKeyDown is protected, so it is invoked through reflection with Down, a key that
            ' would otherwise move the selection.
            lCombo.GetType.GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lCombo, {lKey})
            ' The read-only combo suppresses the key, and the selection stays A.
            Assert.True(lKey.SuppressKeyPress)
            Assert.Equal("A", lCombo.SelectedCode)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class DueDateCalculatorTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    Private Shared Function DueDate(ByVal pForm As frmDueDateCalculator) As Date
        ' The due-date box is found by name among the form's controls, and its Value is read.
        Return CType(pForm.Controls.Find("pdbDueDate", True).Single, FENRIZA.GalsaLix.CourtDateBox).Value
    End Function

    <Fact>
    Public Sub YearsMonthsAndDaysAddUpToTheDueDate()
        Using lForm As New frmDueDateCalculator(New Date(2023, 1, 31), _F.Globals)
            lForm.Show()
            ' A unit button followed by a digit sets that unit's count.
            Click(lForm, "btn_Months")
            Click(lForm, "btn_1")
            ' One month from January 31st is the last day of February.
            Assert.Equal(New Date(2023, 2, 28), DueDate(lForm))
            Click(lForm, "btn_Years")
            Click(lForm, "btn_1")
            Click(lForm, "btn_Days")
            Click(lForm, "btn_1")
            Click(lForm, "btn_0")
            ' 10 March comes from 31 January 2023 plus one year and one month, which is 29
            ' February 2024 in the leap year, then ten days. Adding the month before the year
            ' would give 28 February 2024 and 9 March instead.
            Assert.Equal(New Date(2024, 3, 10), DueDate(lForm))

            Click(lForm, "btn_Backspace")
            ' Backspace removes the last digit of the days, turning 10 into 1, so the date becomes
            ' 29 February 2024 plus one day.
            Assert.Equal(New Date(2024, 3, 1), DueDate(lForm))

            Click(lForm, "btnOK")
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            Assert.Equal(New Date(2024, 3, 1), lForm.DueDate)
            ' EffectiveDate stays the date the form was opened with.
            Assert.Equal(New Date(2023, 1, 31), lForm.EffectiveDate)
        End Using
    End Sub

    <Fact>
    Public Sub NoOffsetClearsTheDueDateAndKeysNeedAField()
        Using lForm As New frmDueDateCalculator(New Date(2023, 1, 31), _F.Globals)
            lForm.Show()
            ' A digit pressed with no unit chosen: the test expects Days to read 0 and the
            ' due-date box to hold Date.MinValue.
            Click(lForm, "btn_5")
            Assert.Equal("0", Find(Of TextBox)(lForm, "Days").Text)
            Assert.Equal(Date.MinValue, DueDate(lForm))
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class CalculatorTests

    <Fact>
    Public Sub TypedTermGoesToThePressedUnit()
        Using lForm As New frmCalculator
            lForm.Show()
            ' Here the digits come first: 1, 2 and then Months stores 12 in Months; 3 and then
            ' Days stores 3.
            Click(lForm.NumPad, "btn_1")
            Click(lForm.NumPad, "btn_2")
            Click(lForm.NumPad, "btn_Months")
            Click(lForm.NumPad, "btn_3")
            Click(lForm.NumPad, "btn_Days")
            ' The values are Decimal; Years was never pressed and stays 0.
            Assert.Equal(12D, lForm.NumPad.Months)
            Assert.Equal(3D, lForm.NumPad.Days)
            Assert.Equal(0D, lForm.NumPad.Years)

            ' A unit pressed with nothing typed keeps its value.
            Click(lForm.NumPad, "btn_Months")
            Assert.Equal(12D, lForm.NumPad.Months)

            Click(lForm, "btnDone")
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class CalendarTests

    <Fact>
    Public Sub DaysStandUnderTheirWeekdaysWhereTheDayIsWrittenFirst()
        ' The thread's culture is saved and restored in Finally, because changing it affects
        ' everything else run on this thread.
        Dim lCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            ' 15 April 2026; that month starts on a Wednesday.
            Using lCalendar As New FENRIZA.Court.CourtControls.Calendar(New Date(2026, 4, 15))
                Dim lFirst As Touch.LookupButton = Find(Of Touch.LookupButton)(lCalendar, "btn_01")
                ' Each day button's Tag holds its date.
                Assert.Equal(New Date(2026, 4, 15), CDate(Find(Of Touch.LookupButton)(lCalendar, "btn_15").Tag))
                ' Day 1 stands in column 3, the value of DayOfWeek.Wednesday. Columns therefore
                ' run from Sunday at 0, even under en-GB, whose week starts on Monday.
                Assert.Equal(CInt(DayOfWeek.Wednesday), CType(lFirst.Parent, TableLayoutPanel).GetCellPosition(lFirst).Column)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = lCulture
        End Try
    End Sub
End Class

<Collection("Court")>
Public Class GridPagingTrackerTests

    Private Shared Sub ClickLink(ByVal pPager As GridPagingTrackerControl, ByVal pName As String)
        Dim lLink As LinkLabel = Find(Of LinkLabel)(pPager, pName)
        ' LinkLabel has no PerformClick, so the protected OnLinkClicked is invoked with the
        ' label's first link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lLink, {New LinkLabelLinkClickedEventArgs(lLink.Links(0))})
    End Sub

    <Fact>
    Public Sub ANeighbourPageMovesThePageWindow()
        ' Twenty pages, with page 10 current.
        Using lPager As New GridPagingTrackerControl With {.MaxPages = 20, .CurrentPage = 10}, lForm As New Form
            lForm.Controls.Add(lPager)
            lForm.Show()
            ' 1 ... 9 10 11 ... 20: the user clicks 9.
            ClickLink(lPager, "ThirdLinkLabel")
            Assert.Equal(9, lPager.CurrentPage)
            Dim lLinks As String() = {"FirstLinkLabel", "SecondLinkLabel", "ThirdLinkLabel", "MiddleLinkLabel", "ThirdLastLinkLabel", "SecondLastLinkLabel", "LastLinkLabel"}
            ' After the click the window centres on 9: 1, "...", 8 9 10, "...", 20. The seven
            ' names are the links in display order.
            Assert.Equal({"1", "...", "8", "9", "10", "...", "20"}, lLinks.Select(Function(n) Find(Of LinkLabel)(lPager, n).Text))
        End Using
    End Sub

    <Fact>
    Public Sub FewerPagesBringTheCurrentPageBackToTheLast()
        Using lPager As New GridPagingTrackerControl With {.MaxPages = 20}, lForm As New Form
            lForm.Controls.Add(lPager)
            lForm.Show()
            ClickLink(lPager, "LastLinkLabel")
            Assert.Equal(20, lPager.CurrentPage)
            ' A larger page size leaves the host four pages.
            lPager.MaxPages = 4
            ' The current page 20 no longer exists, so it comes back to the new last page, 4.
            Assert.Equal(4, lPager.CurrentPage)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class PopLookupsTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    ''' <summary>
    ''' Builds an unsaved list in the order given: DisplayOrder is each item's position, and codes
    ''' starting with "x" are inactive.
    ''' </summary>
    Private Function Lookups(ParamArray pCodes As String()) As cLookups
        Dim lLookups As New cLookups(_F.Globals.Database, _F.Globals)
        For i As Integer = 0 To pCodes.Length - 1
            Dim lLookup As New cLookup(_F.Globals.Database, _F.Globals)
            lLookup.Code = pCodes(i)
            lLookup.Description = "Item " & pCodes(i)
            lLookup.Active = Not pCodes(i).StartsWith("x")
            lLookup.ICPEnabled = True
            lLookup.DisplayOrder = i
            lLookups.Add(lLookup)
        Next
        Return lLookups
    End Function

    Private Shared Function Buttons(ByVal pForm As Form) As List(Of Touch.LookupButton)
        ' Returns only the LookupButton controls directly inside pnlButtons, in control order.
        Return pForm.Controls.Find("pnlButtons", True).Single.Controls.OfType(Of Touch.LookupButton).ToList
    End Function

    <Fact>
    Public Sub TappingAnItemPicksItAndCloses()
        Using lForm As New frmPopLookups("Plea", Lookups("G", "NG", "xOLD"), False)
            lForm.Show()
            Dim lButtons = Buttons(lForm)
            ' xOLD is inactive, so it gets no button.
            Assert.Equal({"G", "NG"}, lButtons.Select(Function(b) b.Lookup.Code).ToArray)
            ' Index 1 is NG; in single-choice mode a tap closes the form with OK.
            lButtons(1).PerformClick()
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            Assert.Equal("NG", lForm.SelectedItems.Single.Code)
        End Using
    End Sub

    <Fact>
    Public Sub MultipleChoicesAreKeptUntilDone()
        Using lForm As New frmPopLookups("Conditions", Lookups("A", "B", "C"), True)
            lForm.Show()
            Dim lButtons = Buttons(lForm)
            lButtons(0).PerformClick()
            lButtons(2).PerformClick()
            ' In multiple-choice mode a tap only records a choice; the form stays open until
            ' cmdDone.
            Assert.Equal(DialogResult.None, lForm.DialogResult)
            Click(lForm, "cmdDone")
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            ' The choices come back in list order, A then C.
            Assert.Equal({"A", "C"}, lForm.SelectedItems.Select(Function(l) l.Code).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub APanelMadeWithASetShowsAButtonForEachActiveItem()
        Using lForm As New Form With {.Height = 600}, lPanel As New Touch.LookupPanel("Plea", Lookups("G", "NG", "xOLD")) With {.Height = 500}
            lForm.Controls.Add(lPanel)
            lForm.Show()
            ' InitializePanel is called once the panel is on a shown form, and the panel is
            ' expected to show the same active-only buttons as the form.
            lPanel.InitializePanel()
            Assert.Equal({"G", "NG"}, Buttons(lForm).Select(Function(b) b.Lookup.Code).ToArray)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class ZipCodeTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    Private Function NewZipCode(ByVal pZip As String, ByVal pCity As String, ByVal pState As String) As cZipCode
        Dim lZip As New cZipCode(_F.Globals.Database, _F.Globals)
        lZip.ZipCode = pZip
        lZip.City = pCity
        lZip.State = pState
        Return lZip
    End Function

    ''' <summary>Double-clicks a row of the chooser's grid, as the user picks one.</summary>
    Private Shared Sub DoubleClickRow(ByVal pForm As Form, ByVal pRow As Integer)
        ' The DataGridView inside the named grid control receives the double-click on column 0 of
        ' row pRow through its protected OnCellDoubleClick.
        Dim lView As DataGridView = pForm.Controls.Find("ZipCodesUltraGrid", True).Single.Controls.OfType(Of DataGridView).Single
        lView.GetType.GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lView, {New DataGridViewCellEventArgs(0, pRow)})
    End Sub

    Private Shared Function Grid(ByVal pForm As Form) As Infragistics.Win.UltraWinGrid.UltraGrid
        Return CType(pForm.Controls.Find("ZipCodesUltraGrid", True).Single, Infragistics.Win.UltraWinGrid.UltraGrid)
    End Function

    <Fact>
    Public Sub PickingARowOfTheListGivesThatZipCode()
        Dim lList As New cZipCodes(_F.Globals.Database, _F.Globals)
        lList.Add(NewZipCode("10001", "Springfield", "IL"))
        ' Two cities share one ZIP code, so only the picked row tells them apart.
        lList.Add(NewZipCode("10001", "Shelbyville", "IL"))
        Using lForm As New frmZipCodeChooser(lList)
            lForm.Show()
            ' Row 1 is the second entry, Shelbyville.
            DoubleClickRow(lForm, 1)
            Assert.Equal(DialogResult.OK, lForm.DialogResult)
            Assert.Equal("Shelbyville", lForm.SelectedZipCode.City)
        End Using
    End Sub

    <Fact>
    Public Sub SearchListsTheStoredZipCodesAndASingleMatchFillsTheAddress()
        ' 90000 plus Random.Next(9999), which returns 0 to 9998, gives a ZIP code from 90000 to
        ' 99998.
        Dim lZipText As String = CStr(90000 + New Random().Next(9999))
        Dim lStored As cZipCode = NewZipCode(lZipText, "Ogdenville", "OR")
        lStored.Save()
        Using lForm As New frmZipCodeChooser()
            lForm.Show()
            ' Opened without a list, the grid is empty until a search runs.
            Assert.Equal(0, Grid(lForm).Rows.Count)
            lForm.SearchZipCode = lZipText
            Click(lForm, "SearchButton")
            Assert.Equal("Ogdenville", Grid(lForm).Rows.Single.Cells("City").Value)
        End Using

        Dim lZip As New TextBox With {.Text = lZipText}, lCity As New TextBox, lState As New TextBox
        ' With one stored match for the ZIP code in lZip, AutoAssignZipCode writes that match's
        ' city and state into the other two boxes.
        CourtControlsGlobals.AutoAssignZipCode(lZip, lCity, lState)
        Assert.Equal("Ogdenville", lCity.Text)
        Assert.Equal("OR", lState.Text)
    End Sub
End Class

<Collection("Court")>
Public Class DontAskMessageBoxTests

    ''' <summary>Asks as the statute warnings do and presses the named button once the question is up.</summary>
    Private Shared Function Answer(ByVal pButton As String) As DialogResult
        ' The timer polls every 50 ms because ShowMessage blocks until it is answered; the ticks
        ' still run on the UI thread inside the modal loop.
        Using lTimer As New Timer With {.Interval = 50}
            AddHandler lTimer.Tick, Sub()
                                        Dim lForm As frmDontAskMessageBox = Application.OpenForms.OfType(Of frmDontAskMessageBox).FirstOrDefault
                                        ' Waits until the question form exists and is visible.
                                        ' Stopping the timer before the click means the button is
                                        ' clicked only once.
                                        If lForm Is Nothing OrElse Not lForm.Visible Then Exit Sub
                                        lTimer.Stop()
                                        Click(lForm, pButton)
                                    End Sub
            lTimer.Start()
            ' Each call passes a new key of "T017" plus ten hex digits.
            Return frmDontAskMessageBox.ShowMessage("Use the statute anyway?", "T017" & Guid.NewGuid.ToString("N").Substring(0, 10), "Court Type/Statute Mismatch", MessageBoxButtons.YesNo, "Do not &warn me about this anymore", False)
        End Using
    End Function

    <Fact>
    Public Sub YesAndNoAnswerYesAndNo()
        ' With YesNo buttons, OK_Button answers Yes and Cancel_Button answers No.
        Assert.Equal(DialogResult.Yes, Answer("OK_Button"))
        Assert.Equal(DialogResult.No, Answer("Cancel_Button"))
    End Sub
End Class

<Collection("Court")>
Public Class TemplateEditorTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    Private Function NewTemplate() As Integer
        ' A saved template with a new key, which then gets two questions on tblCase.CaseNumber.
        Dim lTemplate As New cTemplate(_F.Globals.Database, _F.Globals)
        lTemplate.TemplateKey = "T017" & Guid.NewGuid.ToString("N").Substring(0, 10)
        lTemplate.Save()
        For Each lQuestion As String In {"First", "Second"}
            Dim lObject As cTemplateObject = lTemplate.TemplateObjects.CreateNew
            lObject.FieldQuestion = lQuestion
            lObject.FieldTableName = "tblCase"
            lObject.FieldName = "CaseNumber"
            lObject.ObjectType = ""
            lObject.FieldReadOnly = False
            lObject.FieldVisible = True
            lObject.UniqueOn = False
            ' RowSequence is taken from the count as each object is created, so First sorts before
            ' Second when read back.
            lObject.RowSequence = lTemplate.TemplateObjects.Count
        Next
        lTemplate.TemplateObjects.Save()
        Return lTemplate.ID
    End Function

    Private Function Stored(ByVal pID As Integer) As String()
        Dim lTemplate As New cTemplate(_F.Globals.Database, _F.Globals)
        lTemplate.Load(pID)
        ' Returns the questions in stored row order, so a move made in the editor shows up as a
        ' change of order.
        Return lTemplate.TemplateObjects.OrderBy(Function(o) o.RowSequence).Select(Function(o) o.FieldQuestion).ToArray
    End Function

    Private Sub Edit(ByVal pID As Integer, ByVal pResult As DialogResult)
        Dim lTemplate As New cTemplate(_F.Globals.Database, _F.Globals)
        lTemplate.Load(pID)
        Using lForm As New frmTemplateEditor(lTemplate)
            lForm.Show()
            ' The editor binds its template's fields a moment after it shows.
            Dim lUntil As Date = Date.Now.AddMilliseconds(400)
            Do While Date.Now < lUntil
                Application.DoEvents()
            Loop
            Assert.Equal(lTemplate.TemplateKey, Find(Of TextBox)(lForm, "txtTemplateKey").Text)
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lForm, "fgQuestions")
            ' Row 0 of the grid is its header; the questions start at row 1, column 0.
            Assert.Equal({"First", "Second"}, {CStr(lGrid(1, 0)), CStr(lGrid(2, 0))})
            ' Renames the first question through the grid's editor; that row is then moved down
            ' with btnDown.
            lGrid.StartEditing(1, 0)
            lGrid.Editor.Text = "First, renamed"
            lGrid.FinishEditing()
            lGrid.Row = 1
            Click(lForm, "btnDown")
            ' The result is set before Close. The OK test expects the edits saved, and the Cancel
            ' test expects the stored template unchanged.
            lForm.DialogResult = pResult
            lForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MovedAndRenamedQuestionsAreSavedOnOK()
        Dim lID As Integer = NewTemplate()
        Edit(lID, DialogResult.OK)
        ' Second has moved up, and First has been renamed and moved below it.
        Assert.Equal({"Second", "First, renamed"}, Stored(lID))
    End Sub

    <Fact>
    Public Sub ADeletedQuestionLeavesTheGrid()
        Dim lTemplate As New cTemplate(_F.Globals.Database, _F.Globals)
        lTemplate.Load(NewTemplate())
        Using lForm As New frmTemplateEditor(lTemplate)
            lForm.Show()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lForm, "fgQuestions")
            lGrid.Row = 1
            Click(lForm, "btnDeleteSelected")
            ' Two rows remain: the header and the one question left.
            Assert.Equal(2, lGrid.Rows.Count)
            Assert.Equal("Second", CStr(lGrid(1, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub CancelLeavesTheStoredTemplate()
        Dim lID As Integer = NewTemplate()
        Edit(lID, DialogResult.Cancel)
        Assert.Equal({"First", "Second"}, Stored(lID))
    End Sub
End Class

<Collection("Court")>
Public Class DocketEntryTextBoxTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    <Fact>
    Public Sub ASpaceExpandsTheAbbreviationJustTyped()
        Dim lAbbreviation As New cAbbreviation(_F.Globals.Database, _F.Globals)
        ' "T" plus six upper-case hex digits gives an abbreviation no other entry uses.
        lAbbreviation.Abbreviation = "T" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        lAbbreviation.Substitution = "DEFENDANT"
        lAbbreviation.Save()
        _F.Globals.ClearGlobals("tblAbbreviation")

        Using lBox As New DocketEntryTextBox(Nothing, _F.Globals), lForm As New Form
            lForm.Controls.Add(lBox)
            lForm.Show()
            ' The line already holds the abbreviation; it is typed again, then a space.
            lBox.Text = lAbbreviation.Abbreviation & " TO " & lAbbreviation.Abbreviation & " "
            ' With the caret at the end, the abbreviation just typed sits right before it.
            lBox.SelectionStart = lBox.TextLength
            ' OnKeyUp is protected, so it is invoked through reflection with Space, as happens
            ' after the space is typed.
            GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lBox, {New KeyEventArgs(Keys.Space)})
            ' Only the word before the caret is expanded; the first occurrence stays as typed.
            ' TrimEnd makes the check indifferent to whether the trailing space is kept.
            Assert.Equal(lAbbreviation.Abbreviation & " TO DEFENDANT", lBox.Text.TrimEnd())
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class TreeViewTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    <Fact>
    Public Sub DoubleClickingAnItemSelectsIt()
        Dim lQuery As New cQuery(_F.Globals.Database, _F.Globals)
        lQuery.QueryType = "T017" & Guid.NewGuid.ToString("N").Substring(0, 10)
        lQuery.QueryGroup = "Civil"
        lQuery.Description = "Open cases"
        lQuery.Save()
        _F.Globals.ClearGlobals("tblQuery")

        ' The tree groups the queries by QueryGroup and labels each with its Description, so the
        ' new query is the first node under Civil.
        Using lQueries As cQueries = _F.Globals.Queries.GetByQueryType(lQuery.QueryType), lTree As New FENRIZATreeView(lQueries, "QueryGroup", "Description"), lForm As New Form
            lTree.Dock = DockStyle.Fill
            lForm.Controls.Add(lTree)
            lForm.Show()
            Dim lChosen As Object = Nothing
            ' SelectionMade passes its arguments ByRef; the handler keeps the tree's ReturnObject.
            AddHandler lTree.SelectionMade, Sub(ByRef s As Object, ByRef e As SelectionMadeEventArgs) lChosen = lTree.ReturnObject
            lTree.BaseTree.SelectedNode = lTree.BaseTree.Nodes("Civil").Nodes(0)
            ' The double-click reaches the selected node through the protected OnMouseDoubleClick.
            GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lTree.BaseTree, {New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0)})
            Assert.Equal(lQuery.ID, CType(lChosen, cQuery).ID)
        End Using
    End Sub
End Class

<Collection("Court")>
Public Class QuerySearchTests
    Private ReadOnly _F As CourtFixture

    Public Sub New(ByVal pFixture As CourtFixture)
        _F = pFixture
    End Sub

    <Fact>
    Public Sub AnswersBecomeTheParametersOfTheChosenQuery()
        Dim lCaseNumber As String = "T017-" & Guid.NewGuid.ToString("N").Substring(0, 10)
        Dim lCase As New cCase(_F.Globals.Database, _F.Globals)
        lCase.CaseNumber = lCaseNumber
        lCase.CourtTypeID = 1
        lCase.Save()

        Dim lType As String = "T017" & Guid.NewGuid.ToString("N").Substring(0, 10)
        ' A second query of the same type puts two rows in the list, so the test must pick the
        ' right one.
        Dim lOther As New cQuery(_F.Globals.Database, _F.Globals)
        lOther.QueryType = lType
        lOther.Description = "Another query"
        lOther.Save()
        Dim lQuery As New cQuery(_F.Globals.Database, _F.Globals)
        lQuery.QueryType = lType
        lQuery.Description = "Cases by number"
        lQuery.Active = True
        ' A row matches on either parameter.
        lQuery.QueryText = "SELECT CaseID FROM tblCase WHERE CaseNumber = @CaseNumber OR CaseOpenDate >= @FileDate"
        lQuery.Save()
        ' Each field is (parameter name, question, system type), with the type given as a .NET
        ' type name.
        For Each lField As String() In {New String() {"@CaseNumber", "Case number", "System.String"}, New String() {"@FileDate", "Filed on or after", "System.DateTime"}}
            Dim lQueryField As cQueryField = lQuery.QueryFields.CreateNew
            lQueryField.FieldName = lField(0)
            lQueryField.FieldQuestion = lField(1)
            lQueryField.FieldSystemType = lField(2)
        Next
        lQuery.QueryFields.Save()
        _F.Globals.ClearGlobals("tblQuery")

        Using lSearch As New ucQuerySearch With {.QueryType = lQuery.QueryType}, lForm As New Form
            lForm.Controls.Add(lSearch)
            lForm.Show()
            lSearch.PopulateGrid()
            ' The user moves to the query's row in the list of queries of that type.
            Dim lQueries As C1.Win.C1FlexGrid.C1FlexGrid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lSearch, "fgQueries")
            ' The header plus two queries.
            Assert.Equal(3, lQueries.Rows.Count)
            ' The row order is not fixed. Row 1 is tried, or row 2 if row 1 is already current. If
            ' that is the other query, 3 - row picks the remaining one, turning 1 into 2 or 2 into
            ' 1.
            lQueries.Row = If(lQueries.Row = 1, 2, 1)
            If lSearch.SelectedQuery.ID <> lQuery.ID Then lQueries.Row = 3 - lQueries.Row
            Assert.Equal(lQuery.ID, lSearch.SelectedQuery.ID)

            Dim lQA As FENRIZAQueryQA = Find(Of FENRIZAQueryQA)(lSearch, "QAQueryGrid")
            Assert.Equal({"Case number", "Filed on or after"}, {CStr(lQA(1, 0)), CStr(lQA(2, 0))})
            ' The System.DateTime field gives row 2 a Date data type.
            Assert.Equal(GetType(Date), lQA.Rows(2).DataType)
            ' Only the case number is answered, in column 1 of row 1.
            lQA.StartEditing(1, 1)
            lQA.Editor.Text = lCaseNumber
            lQA.FinishEditing()

            Dim lCommand As Data.Common.DbCommand = lSearch.SelectedQuery.RunQuery_ReturnCommand(Nothing, Nothing)
            Assert.Equal(lCaseNumber, lCommand.Parameters("@CaseNumber").Value)
            ' The unanswered date is passed as DBNull.
            Assert.Equal(DBNull.Value, lCommand.Parameters("@FileDate").Value)
            Dim lRows As Data.DataTable = lSearch.SelectedQuery.RunQuery(Nothing, Nothing).Tables(0)
            ' In SQL, CaseOpenDate >= NULL is never true, so only the case number matches and
            ' exactly one row comes back.
            Assert.Equal(lCase.ID, CInt(lRows.Rows.Cast(Of Data.DataRow).Single()("CaseID")))
        End Using
    End Sub
End Class
