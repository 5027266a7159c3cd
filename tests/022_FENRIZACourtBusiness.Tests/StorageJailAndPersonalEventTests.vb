' Tests of what 010's storage rights, jail and personal event screens call of the business library.
Imports FENRIZA.Court.Business

Public Class StorageJailAndPersonalEventTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    <Fact>
    Public Sub EditRightsKeepsOnlyTheRightsNamedAndTellsOfAChange()
        Dim lLocation As New cStorageLocation(_DL.DataBase, _DL.Globals)
        lLocation.Description = "Shelf " & Guid.NewGuid.ToString("N").Substring(0, 6)
        lLocation.Save()
        Dim lEdits As Integer = 0
        AddHandler lLocation.RightsEdited, Sub(s, e) lEdits += 1
        ' The third call repeats the second, so only the first two are changes and only they raise
        ' RightsEdited. Only right 12 is stored in the end.
        lLocation.EditRights(New List(Of Integer) From {11, 12}, Nothing)
        lLocation.EditRights(New List(Of Integer) From {12}, Nothing)
        lLocation.EditRights(New List(Of Integer) From {12}, Nothing)
        Dim lStored As New cStorageLocation(_DL.DataBase, _DL.Globals)
        lStored.Load(lLocation.ID)
        Assert.Equal({12}, lStored.SpecialCheckoutRights.Select(Function(r) r.RightID).ToArray)
        Assert.Equal(2, lEdits)
    End Sub

    <Fact>
    Public Sub JailBookingReadsItsInmateAndCharges()
        Dim lNumber As String = "B" & Guid.NewGuid.ToString("N").Substring(0, 8)
        _DL.DataBase.ExecuteNonQuery("INSERT INTO tblJailBooking (BookingNumber, LastName, FirstName, DateTimeIn) VALUES ('" & lNumber & "', 'Doe', 'Jan', '2031-05-01')")
        ' The booking is written with plain SQL and its ID read back by its unique booking number.
        Dim lID As Integer = CInt(_DL.DataBase.ExecuteScalar("SELECT JailBookingID FROM tblJailBooking WHERE BookingNumber = '" & lNumber & "'"))
        _DL.DataBase.ExecuteNonQuery("INSERT INTO tblJailBookingCharge (JailBookingID, Statute, OffenseDescription) VALUES (" & lID & ", '16-8-2', 'Theft')")
        Dim lBooking As FENRIZA.BMDTOs.BookingDTO = _DL.Globals.GetJailEntityByBookingNumber(lNumber)
        Assert.Equal("Doe", lBooking.Inmate.LastName)
        Assert.Equal(New Date(2031, 5, 1), lBooking.DateTimeIn)
        Assert.Equal({"16-8-2 Theft"}, lBooking.Charges.Select(Function(c) c.Statute & " " & c.OffenseDescription).ToArray)
        ' An unknown booking number returns Nothing.
        Assert.Null(_DL.Globals.GetJailEntityByBookingNumber(lNumber & "X"))
    End Sub

    <Fact>
    Public Sub PersonalEventLinksLoadByEditorWithTheirMaker()
        ' A random editor ID keeps the links found by LoadByEditorPartyID down to the one made
        ' here.
        Dim lEditor As Integer = 900000 + New Random().Next(99999)
        Dim lLink As New cPersonalEventPartyLink(_DL.DataBase, _DL.Globals) With {.EditorPartyID = lEditor, .EditingPartyID = _DL.DataBase.CurrentUser.PartyID}
        lLink.Save()
        Dim lLinks As New cPersonalEventPartyLinks(_DL.DataBase, _DL.Globals)
        ' LoadByEditorPartyID returns the number of links it loaded.
        Assert.Equal(1, lLinks.LoadByEditorPartyID(lEditor))
        ' The link was saved by the current user, who is also its editing party, so both display
        ' names are the logged-in party's.
        Assert.Equal(_DL.Globals.LoggedInParty.DisplayName, lLinks(0).GetCreatedByDisplayName)
        Assert.Equal(lLinks(0).GetCreatedByDisplayName, lLinks(0).GetEditingPartyDisplayName)
    End Sub

End Class
