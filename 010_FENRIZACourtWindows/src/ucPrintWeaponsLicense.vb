' A user control that shows a weapons license applicant's details in a two-column Field/Value
' grid, next to the applicant's photo and signature. The full constructor stores the case party,
' license number, remark and new-license flag, then builds the table and grid, then loads the
' photo and then the signature. Rows are built from the party's first name record, personal
' details, case address and settings. The issue and expiration dates are either computed from
' today plus a configured term or read from "Key: value" lines in the remark.
Imports FENRIZA.Court.Business

Public Class ucPrintWeaponsLicense
    ''' <summary>
    ''' Only sets up the designer controls; no grid rows, photo or signature are loaded, and the
    ''' data properties stay unset.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub New(ByVal applicant As cCaseParty, ByVal licenseNum As String, ByVal caseRemark As String, ByVal newLicense As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseParty = applicant
        LicenseNumber = licenseNum
        Remark = caseRemark
        NewLicenseFlag = newLicense
        ' Must run after the four assignments above, because CreateRows reads CaseParty,
        ' LicenseNumber, Remark and NewLicenseFlag.
        Me.CreateGrid()
        Me.GetAppImage()
        Me.GetAppSig()
    End Sub

    Private Property CaseParty As cCaseParty

    Private Property LicenseNumber As String

    Private Property Remark As String

    Private Property NewLicenseFlag As Boolean

    ''' <summary>
    ''' Replaced on each CreateTable call; the grid is bound to it, so any edits made in the grid
    ''' are written to this table.
    ''' </summary>
    Property AppDataTable As DataTable

    Property AppImage As Image

    Property AppSig As Image

    Private Sub CreateGrid()
        Me.CreateTable()
        ' Binding auto-generates columns named after the table columns, and the loop below finds
        ' them by those names; fill weights 25 and 100 give Field about a fifth of the width.
        Me.dgvWeaponLicenseApplicationData.DataSource = Me.AppDataTable
        For Each c As DataGridViewColumn In dgvWeaponLicenseApplicationData.Columns
            Select Case c.Name
                Case "Field"
                    c.FillWeight = 25
                    c.MinimumWidth = 150
                Case "Value"
                    c.FillWeight = 100
                    c.MinimumWidth = 200
            End Select
        Next

        Me.dgvWeaponLicenseApplicationData.Dock = DockStyle.Fill
        Me.dgvWeaponLicenseApplicationData.SendToBack()
        Dim allowEdit As Boolean = False
        ' If the setting value is not "True" or "False", TryParse leaves allowEdit False, so the
        ' grid stays read-only.
        Boolean.TryParse(CType(Globals.Settings.GetBySettingKey("WLAllowEditingApplicationDataBeforeSubmission"), cBaseSetting).SettingValue, allowEdit)
        Me.dgvWeaponLicenseApplicationData.ReadOnly = Not allowEdit
        Me.dgvWeaponLicenseApplicationData.Show()
    End Sub

    Private Sub CreateTable()
        Me.AppDataTable = New DataTable()
        Me.AppDataTable.Columns.Add("Field", GetType(String))
        Me.AppDataTable.Columns.Add("Value", GetType(String))

        Me.CreateRows()
    End Sub

    ''' <summary>
    ''' AppSig and the picture box change only when a non-null signature comes back; any exception
    ''' is shown and the control goes on without a signature.
    ''' </summary>
    Private Sub GetAppSig()
        Dim signature As Image
        Try
            signature = CaseParty.Party.GetSignatureImage
            If signature IsNot Nothing Then
                Me.AppSig = signature
                Me.pbAppSignature.Image = Me.AppSig
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    Private Sub GetAppImage()
        Dim caseImage As cPartyImage = Nothing

        ' Prefers the image set tied to this case; otherwise falls back to a set with CaseID 0,
        ' and because the loop never exits early, the last such set wins.
        If Not CaseParty.Party.PartyImages.GetByCaseID(CaseParty.CaseID) Is Nothing Then
            caseImage = CaseParty.Party.PartyImages.GetByCaseID(CaseParty.CaseID)
        Else
            For Each pi As cPartyImage In CaseParty.Party.PartyImages
                If pi.CaseID = 0 Then
                    caseImage = pi
                End If
            Next
        End If

        Try
            If caseImage IsNot Nothing Then
                ' Sorts the first image collection by document and then page, so the loop below
                ' visits the pages of document 1 in order.
                caseImage.Images(0).Sort("DocumentSequence ASC, PageSequence ASC")
                For Each img In caseImage.Images(0)
                    ' Each page of document 1 replaces the previous one, and the old Image is
                    ' disposed; the image left showing is the document-1 page with the highest
                    ' page sequence.
                    If img.DocumentSequence = 1 Then
                        Dim previousImage As Image = Me.AppImage
                        Me.AppImage = Image.FromStream(img.ImageStream)
                        Me.pbAppImage.Image = Me.AppImage
                        If previousImage IsNot Nothing Then
                            previousImage.Dispose()
                        End If
                    End If
                Next img
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub
    ''' <summary>
    ''' Splits the remark on each CR or LF character, drops empty lines, and returns the text after
    ''' the first occurrence of "key: ". For example, the line "Issue Date: X" with key "Issue Date"
    ''' gives "X". Returns Nothing if no line contains the key.
    ''' </summary>
    Private Function GetFieldFromRemark(ByVal key As String) As String
        key &= ": "
        Try
            Dim ind As Integer = -1
            For Each line In Remark.Split(vbCrLf.ToCharArray, System.StringSplitOptions.RemoveEmptyEntries)
                ind = line.IndexOf(key)
                If ind <> -1 Then
                    Return line.Substring(ind + key.Length)
                End If
            Next
            Return Nothing
        Catch
            Throw
        End Try
    End Function


    Private Sub CreateRows()
        Dim row As DataRow
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "License Number"
        row.Item("Value") = Me.LicenseNumber
        Me.AppDataTable.Rows.Add(row)

        Dim firstName As String = ""
        Dim middleName As String = ""
        Dim lastName As String = ""
        Dim suffix As String = ""

        ' Only the first name record is used. Null parts become empty strings so that the suffix
        ' test below and the row values never see Nothing.
        If CaseParty.Party.PartyNames.Count > 0 Then
            With CaseParty.Party.PartyNames.Items(0)
                firstName = .FirstName
                middleName = .MiddleName
                lastName = .LastOrBusinessName
                suffix = .SuffixName
                If firstName Is Nothing Then
                    firstName = ""
                End If
                If middleName Is Nothing Then
                    middleName = ""
                End If
                If lastName Is Nothing Then
                    lastName = ""
                End If
                If suffix Is Nothing Then
                    suffix = ""
                End If
            End With
        End If

        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "First Name"
        row.Item("Value") = firstName
        Me.AppDataTable.Rows.Add(row)

        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Middle Name"
        row.Item("Value") = middleName
        Me.AppDataTable.Rows.Add(row)

        'Currently Last Name Is stored as "Last Name, Suffix"
        'Check for suffix and attach if exists
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Last Name"
        ' For example, last name "Doe" with suffix "Jr" gives "Doe, Jr"; an empty suffix leaves
        ' the last name alone.
        row.Item("Value") = If(suffix = String.Empty, lastName, lastName + ", " + suffix)
        Me.AppDataTable.Rows.Add(row)

        Dim dateOfBirth As Date? = CaseParty.Party.DOB
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Date of Birth"
        row.Item("Value") = If(dateOfBirth IsNot Nothing, dateOfBirth.Value.ToString("MM/dd/yyyy"), "")
        Me.AppDataTable.Rows.Add(row)

        Dim gender As String = CaseParty.Party.Gender
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Gender"
        ' The code "N" is shown as blank; any other value is shown as stored.
        row.Item("Value") = If(String.Equals(gender, "N"), "", gender)
        Me.AppDataTable.Rows.Add(row)

        Dim heightFeet As String = CaseParty.Party.Height
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Height"
        ' Hyphens become dots, so "5-10" is shown as "5.10".
        row.Item("Value") = If(heightFeet Is Nothing, "", String.Join(".", heightFeet.Split(Convert.ToChar("-"))))
        Me.AppDataTable.Rows.Add(row)

        Dim weight As String = CaseParty.Party.Weight
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Weight"
        row.Item("Value") = If(weight Is Nothing, "", weight)
        Me.AppDataTable.Rows.Add(row)

        Dim eyeColor As String = CaseParty.Party.EyeColor
        Dim eyeColors = Globals.Lookups.GetLookups("EyeColor", "", "")
        Dim eyeDictionary As New Dictionary(Of String, String)
        For Each ec In eyeColors
            ' Builds a code-to-description map; Dictionary.Add throws if the lookup list holds the
            ' same code twice.
            eyeDictionary.Add(ec.Code, ec.Description)
        Next
        Dim eyeDescription As String = ""
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Eye Color"
        ' A null eye color or a code missing from the lookups shows as blank.
        row.Item("Value") = If(eyeColor IsNot Nothing AndAlso eyeDictionary.TryGetValue(eyeColor, eyeDescription), eyeDescription, "")
        Me.AppDataTable.Rows.Add(row)

        Dim streetAddress As String = CaseParty.CasePartyAddress.Address1
        Dim streetAddress2 As String = CaseParty.CasePartyAddress.Address2
        ' Address2 is appended with a space only when both lines are present; if Address1 is
        ' Nothing, the row is blank even when Address2 has text.
        If streetAddress IsNot Nothing AndAlso streetAddress2 IsNot Nothing Then
            streetAddress &= " " & streetAddress2
        End If
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "Street Address"
        row.Item("Value") = If(streetAddress Is Nothing, "", streetAddress)
        Me.AppDataTable.Rows.Add(row)

        Dim cityStateZip As String = CaseParty.CasePartyAddress.CityStateZip
        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "City, State ZIP"
        row.Item("Value") = If(cityStateZip Is Nothing, "", cityStateZip)
        Me.AppDataTable.Rows.Add(row)

        Dim termDuration As Integer
        ' If WLTermDuration does not parse as an integer, termDuration stays 0 and the expiration
        ' date equals the issue date.
        Integer.TryParse(CType(Globals.Settings.GetBySettingKey("WLTermDuration"), cBaseSetting).SettingValue, termDuration)
        Dim licenseIssueDate As String
        Dim licenseExpirationDate As String
        If NewLicenseFlag Then
            Dim currentDate As Date = Date.Now
            licenseIssueDate = currentDate.ToString("MM/dd/yyyy")
            ' For example, a term of 24 gives an expiration date two years after today; AddMonths
            ' moves the day back to the end of a shorter month.
            licenseExpirationDate = currentDate.AddMonths(termDuration).ToString("MM/dd/yyyy")
        Else
            ' Existing licenses take their dates from the remark; a key that is not found yields
            ' Nothing, which the rows below show as blank.
            licenseIssueDate = GetFieldFromRemark("Issue Date")
            licenseExpirationDate = GetFieldFromRemark("Expiration Date")
        End If

        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "License Issue Date"
        row.Item("Value") = If(licenseIssueDate Is Nothing, "", licenseIssueDate)
        Me.AppDataTable.Rows.Add(row)

        row = Me.AppDataTable.NewRow()
        row.Item("Field") = "License Expiration Date"
        row.Item("Value") = If(licenseExpirationDate Is Nothing, "", licenseExpirationDate)
        Me.AppDataTable.Rows.Add(row)

    End Sub

End Class
