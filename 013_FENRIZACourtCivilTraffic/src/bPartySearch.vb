' Runs a party search and delivers the rows through the shared ShowResults event instead of a
' return value. SearchParty takes the query text from a stored query keyed
' "GeneralPartySearch"/"PartySearch", or falls back to a built-in SELECT. It appends a WHERE
' clause built from the filled-in params, with every value passed as a command parameter. It then
' fills a DataSet, converts it with DatasetToResults and raises ShowResults. If no filter field is
' filled in, nothing is queried and no event is raised. GetParty loads a full party once a result
' is chosen.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public NotInheritable Class bPartySearch
    ''' <summary>
    ''' The private constructor means the class is only used through its shared members.
    ''' </summary>
    Private Sub New()

    End Sub

#Region "Events"
    ''' <summary>
    ''' This is a shared event, so every subscriber receives the results of every search. Handlers
    ''' run on the thread that called SearchParty, before it returns.
    ''' </summary>
    Public Shared Event ShowResults(sender As cPartyResults, e As EventArgs)
#End Region

#Region "Methods / Procedures"

    Public Shared Sub SearchParty(ByVal params As cPartyParams)
        Dim query As String = String.Empty
        ' Any stored query must end where " WHERE " can be appended. It must use the aliases p, pn
        ' and pa that the filters reference, and expose every column name DatasetToResults reads.
        Dim court As FENRIZA.Court.Business.cQuery = CourtGlobals.Globals.Queries.GetByQueryKeyQueryType("GeneralPartySearch", "PartySearch")
        If court IsNot Nothing Then
            query = court.QueryText
        Else
            ' The fallback returns at most 3000 distinct rows, one for each name and address
            ' combination of a party.
            query = "SELECT DISTINCT TOP (3000) p.PartyID AS PIN, " & _
                                "pn.LastOrBusinessName AS [Last/Business], pn.FirstName AS First, pn.MiddleName AS Middle, l.Description AS [Name Type], " & _
                                                                                                              "p.DOB, " & _
                                                                                                              " p.SSN, p.Gender, " & _
                            "pa.Address1 + RTRIM(' ' + ISNULL(pa.Address2, '')) + ', ' + pa.City + ', ' + pa.State + ' ' + ISNULL(pa.Zip, '') AS Address, " & _
                            "p.DriversLicenseState + ' ' + p.DriversLicenseNumber AS DL#, " & _
                            "ISNULL(pp.PhoneNumber,'') AS Phone, p.PartyCode AS [Party Code], " & _
                            "p.PrimaryPartyType AS Type, " & _
                            "pa.Address1, " & _
                            "p.UserLogin AS Login, " & _
                            "p.PartyID " & _
                   "FROM tblParty p WITH (NOLOCK) " & _
                            "INNER JOIN tblPartyName pn WITH (NOLOCK) ON p.PartyID = pn.PartyID " & _
                            "LEFT OUTER JOIN tblPartyPhone pp WITH (NOLOCK) ON p.PartyID = pp.PartyID AND pp.PhoneType = 'PRIMARY' " & _
                            "LEFT OUTER JOIN tblPartyAddress pa WITH (NOLOCK) ON p.PartyID = pa.PartyID " & _
                            "LEFT OUTER JOIN tblLookup l WITH (NOLOCK) ON pn.PartyNameType = l.Code AND l.LookupGroup = 'PartyNameType' " & _
                            " "
        End If
        Dim sWhere As New System.Text.StringBuilder()
        Dim bAddresses As Boolean = False

        ' The latest-address restriction is added only when an address is searched and the query
        ' text mentions Address1. Because the LIKE on pa.Address1 is ANDed with it, a party
        ' matches only if its highest-numbered address starts with the text entered.
        If params.Address.Length > 0 AndAlso query.Contains("Address1") Then
            bAddresses = True
        End If
        Dim phoneList As String = String.Empty


        ' The shared Database timeout is raised only while the command is obtained, then restored
        ' at once so later commands from it keep the original value.
        Dim originalTimeout As Integer = CourtGlobals.Globals.Database.CommandTimeout
        CourtGlobals.Globals.Database.CommandTimeout = 240 'Wait 4 minutes.
        Using cmd As Data.Common.DbCommand = CourtGlobals.Globals.Database.GetCommand
            CourtGlobals.Globals.Database.CommandTimeout = originalTimeout
            With params
                ' first and last name      
                If .FirstName.Length > 0 And .LastName.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere.Append(" And ")
                    ' This is a prefix match, so "SMI" finds "SMITH".
                    sWhere.Append(" pn.FirstName LIKE @FirstName + '%'")
                    cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@FirstName", .FirstName))

                    If Not cmd.Parameters.Contains("@LastName") Then
                        If sWhere.Length > 0 Then sWhere.Append(" And ")
                        sWhere.Append(" pn.LastOrBusinessName LIKE @LastName + '%'")
                        cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@LastName", .LastName))
                    End If
                End If

                ' A last name on its own filters only when SearchLastNameOnly is set. The Contains
                ' check keeps the first+last branch and this one from adding @LastName and its
                ' clause twice.
                If .LastName.Length > 0 AndAlso .SearchLastNameOnly Then
                    If Not cmd.Parameters.Contains("@LastName") Then
                        If sWhere.Length > 0 Then sWhere.Append(" And ")
                        sWhere.Append(" pn.LastOrBusinessName LIKE @LastName + '%'")
                        cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@LastName", .LastName))
                    End If
                End If

                ' middle name        
                If .MiddleName.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere.Append(" And ")
                    sWhere.Append(" pn.MiddleName LIKE @MiddleName + '%'")
                    cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@MiddleName", .MiddleName))
                End If

                ' dob
                Dim dtDob As DateTime = CDateFromObj(.DOB)
                If dtDob > DateTime.MinValue.Date Then
                    If sWhere.Length > 0 Then sWhere.Append(" And ")
                    sWhere.Append(" p.DOB = @DOB ")

                    ' Sent as a date value, so the server does not parse culture-specific text.
                    cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@DOB", dtDob.Date))
                End If

                ' address
                If .Address.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere.Append(" And ")
                    sWhere.Append(" pa.Address1 LIKE @Address1 + '%'")

                    cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@Address1", .Address))
                End If

                'Sex
                If .Sex.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere.Append(" And ")
                    sWhere.Append(" p.Gender=@Gender")
                    cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@Gender", .Sex))
                End If

                ' drivers license
                If .DLNumber.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere.Append(" And ")
                    sWhere.Append("p.DriversLicenseNumber LIKE @DLNumber + '%'")
                    ' Hyphens are stripped, so "D123-456" searches for numbers starting "D123456".
                    cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@DLNumber", .DLNumber.Replace("-", "")))

                    ' The license state filters only alongside a license number; a state alone is
                    ' ignored.
                    If .DLState.Length > 0 Then
                        If sWhere.Length > 0 Then sWhere.Append(" And ")
                        sWhere.Append(" p.DriversLicenseState=@DLState")
                        cmd.Parameters.Add(CourtGlobals.Globals.Database.Param("@DLState", .DLState))
                    End If
                End If
            End With
            If bAddresses Then
                If sWhere.Length > 0 Then
                    sWhere.Append(" And ")
                End If
                ' This keeps parties with no address row at all, and otherwise only each party's
                ' highest PartyAddressID.
                sWhere.Append("(pa.PartyID IS NULL OR pa.PartyAddressID = (SELECT MAX(PartyAddressID) FROM tblPartyAddress WITH (NOLOCK) WHERE PartyID = p.PartyID))")
            End If

            ' Active=1 is added only after some other condition exists, so it never becomes the
            ' sole filter. An empty search therefore skips the query below.
            If sWhere.Length > 0 Then
                sWhere.Append(" And ")
                sWhere.Append(" p.Active=1")
            End If

            If sWhere.Length > 0 Then
                ' Both inserts go at position 0, so the final text is query, then " WHERE ", then
                ' the conditions.
                sWhere.Insert(0, " WHERE ")
                sWhere.Insert(0, query)

                cmd.CommandText = sWhere.ToString

                Dim results As FENRIZA.Court.Business.cPartyResults
                Using ds As DataSet = CourtGlobals.Globals.Database.GetDataSet(cmd, False)
                    results = DatasetToResults(ds)
                End Using
                ' Raised inside the command's Using block; any exception from a handler propagates
                ' to the caller of SearchParty.
                RaiseEvent ShowResults(results, EventArgs.Empty)

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reads only the first table, looking up each column by its alias; a missing alias throws.
    ''' Text is upper-cased except SSN and Phone.
    ''' </summary>
    Private Shared Function DatasetToResults(ByVal ds As DataSet) As FENRIZA.Court.Business.cPartyResults
        Dim results As New FENRIZA.Court.Business.cPartyResults()
        Dim result As FENRIZA.Court.Business.cPartyResult = Nothing
        Dim dob As DateTime

        For Each dr As DataRow In ds.Tables(0).Rows
            result = New FENRIZA.Court.Business.cPartyResult()
            With result
                .PIN = CIntFromObj(dr("PIN"))
                .LastOrBusinessName = dr("Last/Business").ToString.ToUpper
                .FirstName = dr("First").ToString.ToUpper
                .MiddleName = dr("Middle").ToString.ToUpper
                .NameType = dr("Name Type").ToString.ToUpper
                dob = CDateFromObj(dr("DOB"))
                If dob > DateTime.MinValue.Date Then
                    ' Formatted with the current culture's short date; a missing DOB becomes an
                    ' empty string.
                    .DOB = dob.ToShortDateString
                Else
                    .DOB = String.Empty
                End If
                .SSN = dr("SSN").ToString
                .Gender = dr("Gender").ToString.ToUpper
                .Address = dr("Address").ToString.ToUpper
                .DL = dr("DL#").ToString.ToUpper
                .Phone = dr("Phone").ToString
                .NameType = dr("Name Type").ToString.ToUpper
                .PartyType = dr("Type").ToString.ToUpper
            End With

            results.Add(result)
        Next

        Return results
    End Function

    ''' <summary>
    ''' Loads by PartyID; the grid passes the value from its column 1.
    ''' </summary>
    Public Shared Function GetParty(ByVal id As Integer) As FENRIZA.Court.Business.cParty
        Return FENRIZA.Court.Business.cParty.LoadById(id)
    End Function

#End Region

End Class
