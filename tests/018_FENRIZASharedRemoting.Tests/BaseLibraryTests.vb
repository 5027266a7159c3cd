' Tests for the shared library, covering value conversion, business items and their collections,
' database helpers, settings files, rights, the text parser and error report numbers. cWidget and
' cWidgets form a self-referencing pair: each widget's Parts collection holds widgets whose parent
' is the owning widget, so a change to a part travels through the collection up to its owner. Each
' test builds its own objects, so the tests share no state. The settings test writes a uniquely
' named file and deletes it before it ends.
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.Attributes
Imports FENRIZALib
Imports Xunit

<FENRIZATableInfo("tblWidget")>
Public Class cWidget
    Inherits FENRIZABaseClassItem

    ''' <summary>
    ''' Created on first read of Parts and reused afterwards, so each widget has one collection;
    ''' GetForeignKeyObjectByTableName is expected to return this same instance.
    ''' </summary>
    Private _Parts As cWidgets

    ''' <summary>
    ''' FieldAttributes("Name").MaxLength is expected to read back this length of 50.
    ''' </summary>
    <DBColumn("varchar", 50)>
    Public Property Name As String
        Get
            ' Reads go through the base value store, so a DBNull there comes back as "" rather
            ' than an exception.
            Return Conversion.CStrFromObj(GetValue("Name"))
        End Get
        Set(ByVal value As String)
            ' SetValue is what drives the dirty tracking and change events checked in
            ' BusinessObjectTests.
            SetValue("Name", value)
        End Set
    End Property

    ''' <summary>
    ''' Names the table so that a lookup by "TBLWIDGET" in any case finds this collection.
    ''' </summary>
    <ForeignKeyTable("tblWidget")>
    Public ReadOnly Property Parts As cWidgets
        Get
            ' Me is passed as parent, which is how ChildAdded, ChildChanged and ChildRemoved reach
            ' this widget when its parts change.
            If _Parts Is Nothing Then _Parts = New cWidgets(Me)
            Return _Parts
        End Get
    End Property
End Class

Public Class cWidgets
    Inherits FENRIZABaseClassCollection(Of cWidget)
    Public Sub New(ByVal pParent As FENRIZABaseClassItem)
        MyBase.New(pParent)
    End Sub
End Class

Public Class ConversionTests
    <Fact>
    Public Sub EmptyValuesGiveTheTypesEmptyValue()
        ' Null, DBNull, empty and whitespace-only text must all count as empty for every
        ' converter.
        For Each lEmpty As Object In {Nothing, DBNull.Value, "", "  "}
            Assert.Equal(0, Conversion.CIntFromObj(lEmpty))
            Assert.Equal(0D, Conversion.CDecFromObj(lEmpty))
            Assert.False(Conversion.CBoolFromObj(lEmpty))
            Assert.Equal(Date.MinValue, Conversion.CDateFromObj(lEmpty))
        Next
        Assert.Equal("", Conversion.CStrFromObj(DBNull.Value))
        Assert.Equal("", Conversion.StringFromObject(Nothing))
    End Sub

    <Fact>
    Public Sub TextIsReadAndJunkGivesZero()
        ' Text is trimmed before parsing.
        Assert.Equal(42, Conversion.CIntFromObj(" 42 "))
        ' "12.9" gives 12, so the fraction is cut off rather than rounded up to 13.
        Assert.Equal(12, Conversion.CIntFromString("12.9"))
        Assert.Equal(0, Conversion.CIntFromObj("abc"))
        ' A value outside the Int32 range gives 0 instead of an overflow exception.
        Assert.Equal(0, Conversion.CIntFromObj(1.0E+20))
        ' A group separator is accepted, so "1,234.50" reads as 1234.5.
        Assert.Equal(1234.5D, Conversion.CDecFromString("1,234.50"))
        ' "Y" and -1 both count as true.
        Assert.True(Conversion.CBoolFromObj("Y"))
        Assert.True(Conversion.CBoolFromObj(-1))
        Assert.False(Conversion.CBoolFromObj("false"))
        Assert.Equal(New Date(2024, 3, 5), Conversion.CDateFromObj("2024-03-05"))
        Assert.Equal(Date.MinValue, Conversion.CDateFromObj("not a date"))
    End Sub

    <Fact>
    Public Sub FilterDBNullGivesTheNamedTypesEmptyValue()
        ' The type can be named briefly ("Int32"), fully ("System.Decimal") or as a Type, and a
        ' non-null value is converted, so "7" becomes 7D.
        Assert.Equal(0, [Shared].FilterDBNull("Int32", DBNull.Value))
        Assert.Equal("", [Shared].FilterDBNull(GetType(String), Nothing))
        Assert.Equal(7D, [Shared].FilterDBNull("System.Decimal", "7"))
    End Sub
End Class

Public Class BusinessObjectTests
    <Fact>
    Public Sub ChangingAValueMarksItDirtyAndRaisesTheEventsUpTheTree()
        Dim lOwner As New cWidget
        Dim lPart As New cWidget
        lOwner.Parts.Add(lPart)
        Dim lRaised As New List(Of String)
        AddHandler lPart.PropertyChanged, Sub(s, e) lRaised.Add("PropertyChanged:" & e.PropertyName)
        AddHandler lOwner.Parts.BaseItemChanged, Sub(s, e) lRaised.Add("BaseItemChanged:" & e.PropertyName)
        AddHandler lOwner.ChildChanged, Sub(s, e) lRaised.Add("ChildChanged:" & CType(e.Item, cWidget).Name)

        lPart.Name = "Bolt"

        Assert.True(lPart.IsDirty)
        Assert.Equal({"Name"}, lPart.GetDirtyFields)
        ' The order is the part's own PropertyChanged, then the collection's BaseItemChanged, then
        ' the owner's ChildChanged, and by the last one Name already holds the new value.
        Assert.Equal({"PropertyChanged:Name", "BaseItemChanged:Name", "ChildChanged:Bolt"}, lRaised)
        lRaised.Clear()
        lPart.MarkClean()
        ' After MarkClean, assigning the value already held records nothing and raises nothing.
        lPart.Name = "Bolt"
        Assert.False(lPart.IsDirty)
        Assert.Empty(lRaised)
        ' With SuppressDirty set, neither the flag nor the field list changes, so "Nut" is not
        ' recorded.
        lPart.SuppressDirty = True
        lPart.Name = "Nut"
        Assert.False(lPart.IsDirty)
        Assert.Empty(lPart.GetDirtyFields)
        lPart.SuppressDirty = False
        ' This flag keeps IsDirty false but still records the field, so the list holds only Name
        ' from this assignment.
        lPart.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
        lPart.Name = "Washer"
        Assert.False(lPart.IsDirty)
        Assert.Equal({"Name"}, lPart.GetDirtyFields)
        ' No events were raised in either suppressed mode.
        Assert.Empty(lRaised)
    End Sub

    <Fact>
    Public Sub AddingAndRemovingRaiseCollectionAndParentEvents()
        Dim lOwner As New cWidget
        Dim lPart As New cWidget With {.ID = 5}
        Dim lRaised As New List(Of String)
        AddHandler lOwner.Parts.ItemAdded, Sub(s, e) lRaised.Add("ItemAdded")
        AddHandler lOwner.ChildAdded, Sub(s, e) lRaised.Add("ChildAdded")
        AddHandler lOwner.Parts.ItemRemoved, Sub(s, e) lRaised.Add("ItemRemoved")
        AddHandler lOwner.ChildRemoved, Sub(s, e) lRaised.Add("ChildRemoved")

        lOwner.Parts.Add(lPart)
        Assert.Same(lOwner.Parts, lPart.ParentCollection)
        Assert.Same(lOwner, lPart.GetParentOfType(Of cWidget)())
        lOwner.Parts.Remove(lPart)

        ' Each collection event fires before the matching event on the owner.
        Assert.Equal({"ItemAdded", "ChildAdded", "ItemRemoved", "ChildRemoved"}, lRaised)
        ' Removal marks the item deleted besides taking it out of the collection.
        Assert.True(lPart.IsDeleted)
        Assert.Equal(0, lOwner.Parts.Count)
    End Sub

    <Fact>
    Public Sub FieldByNameGoesThroughPropertiesAndColumns()
        Dim lItem As New cWidget
        ' Lookup ignores case, "WidgetID" reaches the ID property with "12" converted to 12, and
        ' "Colour", which has no property, is stored as an extra column that FieldExists then
        ' reports.
        lItem.FieldByName("name") = "Nut"
        lItem.FieldByName("WidgetID") = "12"
        lItem.FieldByName("Colour") = "Red"
        Assert.Equal("Nut", lItem.Name)
        Assert.Equal(12, lItem.ID)
        Assert.Equal("Red", lItem.FieldByName("Colour"))
        Assert.True(lItem.FieldExists("Colour"))
        Assert.False(lItem.FieldExists("Size"))
        Assert.Equal("WidgetID", lItem.IDFieldName)
        Assert.Equal(50, lItem.FieldAttributes("Name").MaxLength)
        Assert.Same(lItem.Parts, lItem.GetForeignKeyObjectByTableName("TBLWIDGET"))
    End Sub

    <Fact>
    Public Sub SortOrdersByFieldAndRestoresTheOrderAdded()
        Dim lOwner As New cWidget
        For Each lName In {"b", "c", "a"}
            lOwner.Parts.Add(New cWidget With {.Name = lName})
        Next
        ' Sort returns a string that, passed back to Sort, restores the earlier order, here b, c,
        ' a.
        Dim lBefore As String = lOwner.Parts.Sort("Name")
        Assert.Equal("abc", String.Concat(lOwner.Parts.Select(Function(w) w.Name)))
        lOwner.Parts.Sort(lBefore)
        Assert.Equal("bca", String.Concat(lOwner.Parts.Select(Function(w) w.Name)))
        For Each lPart As cWidget In lOwner.Parts
            ' Rank is an extra column set to 2 for b and 1 for a and c.
            lPart.FieldByName("Rank") = If(lPart.Name = "b", 2, 1)
        Next
        ' Rank ascending puts c and a before b, and Name DESC then orders c before a, giving
        ' "cab".
        lOwner.Parts.Sort("Rank,Name DESC")
        Assert.Equal("cab", String.Concat(lOwner.Parts.Select(Function(w) w.Name)))
        Dim lFilter As New FENRIZAFilterValue With {.Field = "Name", .Value = "C", .CaseInsensitive = True}
        ' With CaseInsensitive set, "C" finds the widget named "c". Case-sensitive matching finds
        ' nothing and returns Nothing.
        Assert.Equal("c", CType(lOwner.Parts.GetItemByFieldValue("Name", "C", lFilter), cWidget).Name)
        lFilter.CaseInsensitive = False
        Assert.Null(lOwner.Parts.GetItemByFieldValue("Name", "C", lFilter))
    End Sub

    <Fact>
    Public Sub FilterValueComparisons()
        Dim lFilter As New FENRIZAFilterValue With {.Field = "X", .Value = "ab", .ComparisonType = ComparisonTypes.Contains}
        ' Contains matches because "cabd" holds "ab".
        Assert.True(lFilter.DoCompare("cabd", Nothing))
        lFilter.ComparisonType = ComparisonTypes.Like
        lFilter.Value = "a*"
        ' Like treats * as a wildcard, so "a*" matches "abc".
        Assert.True(lFilter.DoCompare("abc", Nothing))
        lFilter.ComparisonType = ComparisonTypes.ctNone
        ' ctNone matches any value.
        Assert.True(lFilter.DoCompare("zzz", Nothing))
        lFilter.ComparisonType = ComparisonTypes.EqualsExact
        lFilter.CaseInsensitive = True
        ' EqualsExact is expected to give false for "A*" against "a*" even with CaseInsensitive
        ' set.
        Assert.False(lFilter.DoCompare("A*", Nothing))
        Assert.True(lFilter.DoCompare(DBNull.Value, ""))
    End Sub
End Class

Public Class DataBaseTests
    <Fact>
    Public Sub ParametersAndTheirList()
        ' The MSSQL platform yields SqlCommand objects, and DatabaseName comes from Initial
        ' Catalog.
        Dim lDB As New FENRIZADataBase("Data Source=127.0.0.1;Initial Catalog=Court", FENRIZADataBase.PTGDBPlatform.MSSQL, Nothing, False)
        Dim lCmd = lDB.GetCommand("SELECT 1")
        Assert.IsType(Of SqlClient.SqlCommand)(lCmd)
        ' Param adds the @ prefix when it is missing and keeps one already given.
        lCmd.Parameters.Add(lDB.Param("CaseNumber", "24-F-1"))
        lCmd.Parameters.Add(lDB.Param("@Judge", Nothing))
        ' Each parameter takes one line: strings in single quotes, Nothing stored as DBNull.Value
        ' and listed as NULL.
        Assert.Equal("@CaseNumber = '24-F-1'" & Environment.NewLine & "@Judge = NULL" & Environment.NewLine, lDB.GetParamList(lCmd))
        Assert.Equal(DBNull.Value, lCmd.Parameters(1).Value)
        Assert.Equal("Court", lDB.DatabaseName)
    End Sub

    <Fact>
    Public Sub InformixFailsPlainly()
        Dim lDB As New FENRIZADataBase("Host=x", FENRIZADataBase.PTGDBPlatform.Informix, Nothing, False)
        ' The Informix platform throws NotSupportedException instead of running the query.
        Assert.Throws(Of NotSupportedException)(Function() lDB.ExecuteScalar("SELECT 1"))
    End Sub

    <Fact>
    Public Sub CsvQuotesAndDoublesQuotes()
        Dim lTable As New DataTable
        lTable.Columns.Add("A")
        lTable.Columns.Add("B")
        lTable.Rows.Add("x""y", DBNull.Value)
        ' x"y is quoted with its inner quote doubled, DBNull becomes an empty quoted field, and
        ' the fields are joined by the separator.
        Assert.Equal("""x""""y"",""""", FENRIZADataBase.DataRowToCSV(lTable.Rows(0), True, ",", """"))
    End Sub
End Class

Public Class SettingsAndRightsTests
    <Fact>
    Public Sub SettingsAreSavedAndReadBack()
        ' A GUID in the name keeps separate runs from sharing one file.
        Dim lPath As String = "FENRIZAAppSettings.test" & Guid.NewGuid.ToString("N") & ".config"
        Dim lSettings As New FENRIZAAppSettings With {.DefaultIndex = 1}
        lSettings.Add(New FENRIZAAppSetting With {.FriendlyName = "Live", .UrlOrConnectionString = "Data Source=a"})
        lSettings.Add(New FENRIZAAppSetting With {.FriendlyName = "ShowWindowsAuthentication", .ItemType = FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Custom, .UrlOrConnectionString = "True"})
        Try
            [Shared].SaveFENRIZAAppSettings(lPath, lSettings)
            Dim lRead = [Shared].OpenFENRIZAAppSettings(lPath)
            Assert.Equal(1, lRead.DefaultIndex)
            Assert.Equal(2, lRead.Count)
            Assert.Equal("Data Source=a", lRead(0).UrlOrConnectionString)
            ' AsBoolean matches on both name and item type, so the same name under Database gives
            ' false.
            Assert.True(lRead.AsBoolean("ShowWindowsAuthentication", FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Custom))
            Assert.False(lRead.AsBoolean("ShowWindowsAuthentication", FENRIZAAppSetting.FENRIZAAppSettingItemTypes.Database))
        Finally
            ' The file is written at UserPath of the given name, not at the name itself. Once it
            ' is deleted, OpenFENRIZAAppSettings returns Nothing.
            IO.File.Delete(FENRIZAAppSettings.UserPath(lPath))
        End Try
        Assert.Null([Shared].OpenFENRIZAAppSettings(lPath))
    End Sub

    <Fact>
    Public Sub DatabaseSettingsMakeAndReadConnectionStrings()
        Dim lSettings As New DatabaseSettings("Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=pw")
        ' The server keeps its port suffix after the comma.
        Assert.Equal("127.0.0.1,1433", lSettings.sServer)
        Assert.Equal("Court", lSettings.sDatabase)
        Assert.False(lSettings.bNTAuth)
        ' Passing True leaves the database out of the string, while False keeps enough for a new
        ' DatabaseSettings to read the password and database back.
        Assert.DoesNotContain("Court", lSettings.GetConnectionString(True))
        Dim lAgain As New DatabaseSettings(lSettings.GetConnectionString(False))
        Assert.Equal("pw", lAgain.sPassword)
        Assert.Equal("Court", lAgain.sDatabase)
    End Sub

    <Fact>
    Public Sub EachPermissionHoldsTheLevelsBelowIt()
        Dim lRights As New FENRIZARights
        lRights.Add(New FENRIZARight With {.RightName = "Cashier", .RightPermission = FENRIZARight.PermissionEnum.Update})
        ' Right names ignore case, and Update also grants Access but not Add.
        Assert.True(lRights.CanAccess("cashier"))
        Assert.True(lRights.CanUpdate("Cashier"))
        Assert.False(lRights.CanAdd("Cashier"))
        Assert.False(lRights.CanAccess("Unknown"))
        ' An empty right name is always allowed, while an unknown name is denied.
        Assert.True(lRights.CanAccess(""))
        Assert.False(lRights.Exists("Unknown"))
    End Sub

    <Fact>
    Public Sub ParserFillsNamesAndComputesConditions()
        Dim lItem As New cWidget With {.Name = "Bolt"}
        ' Count has no property, so it becomes an extra field that the parser can still read.
        lItem.FieldByName("Count") = 3
        Dim lParser As New FENRIZAParser(True, False) With {.Text = "[Name] x[Count]", .OwnerObject = lItem}
        Dim lError As Boolean
        ' Each bracketed name is replaced by that field's value.
        Assert.Equal("Bolt x3", lParser.Run(lError, True))
        Assert.False(lError)
        lParser.Text = "[Count] > 2 AND [Name] = 'Bolt'"
        Assert.Equal(True, lParser.Eval(False, "", Nothing))
        lParser.Text = "[Size] [Weight] [Name]"
        lParser.Run(lError, True)
        Assert.True(lError)
        ' Size and Weight are unknown and count one error each, while Name still resolves.
        Assert.Equal(2, lParser.ErrorCount)
        Dim lDate As Boolean
        Assert.Equal(New Date(2024, 1, 31), [Shared].ParseDateString("013124", lDate))
        [Shared].ParseDateString("13/45/24", lDate)
        ' The flag is set when the text cannot be read as a date.
        Assert.True(lDate)
    End Sub

    <Fact>
    Public Sub AnErrorReportNumberReadsBackItsLoginAndTime()
        Dim lNumber As New ErrorReportNumber(4711)
        ' The Base36 text still parses after lower-casing, and it carries both the login ID and
        ' the report time.
        Dim lRead As New ErrorReportNumber(lNumber.ToBase36String.ToLower)
        Assert.Equal(4711, lRead.LoginHistoryID)
        Assert.Equal(lNumber.ReportTime, lRead.ReportTime)
        Assert.Equal(lNumber.LongValue, lRead.LongValue)
        ' The report time is taken when the number is created.
        Assert.InRange(lRead.ReportTime, Date.Now.AddMinutes(-1), Date.Now)
        ' The hyphen is not a Base36 digit, so parsing throws FormatException.
        Assert.Throws(Of FormatException)(Function() New ErrorReportNumber("12-34"))
    End Sub
End Class
