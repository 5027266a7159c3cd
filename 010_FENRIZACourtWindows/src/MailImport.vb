' Holds one mailing-list party for a case, fills it from a split text record and stores it in the
' database through a stored procedure. The expected order is to construct it with the case id,
' call ImportValues with the record's fields, then call Process. Process splits a "Last,First
' Middle" name into three parts and folds Address3 into Address2 before running the insert.
' Process overwrites Name and Address2 in place, so after it runs those properties no longer hold
' the imported text.
Option Explicit On
Option Strict Off

Imports System.Data.SqlClient

Public Class MailImport
    Private _CaseID As Integer = 0
    Private _AttorneyFileNumber As String = String.Empty
    Private _Type As String = String.Empty
    Private _Name As String = String.Empty
    Private _Address1 As String = String.Empty
    Private _Address2 As String = String.Empty
    Private _Address3 As String = String.Empty
    Private _City As String = String.Empty
    Private _State As String = String.Empty
    Private _Zip As String = String.Empty

    ''' <summary>
    ''' Sets only the case id; every text field stays an empty string until ImportValues or the
    ''' setters assign it.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        CaseID = id
    End Sub

    Public Property CaseID() As Integer
        Get
            Return _CaseID
        End Get
        Set(ByVal Value As Integer)
            _CaseID = Value
        End Set
    End Property

    Public Property AttorneyFileNumber() As String
        Get
            Return _AttorneyFileNumber
        End Get
        Set(ByVal Value As String)
            _AttorneyFileNumber = Value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Return _Address1
        End Get
        Set(ByVal Value As String)
            _Address1 = Value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Return _Address2
        End Get
        Set(ByVal Value As String)
            _Address2 = Value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Return _Address3
        End Get
        Set(ByVal Value As String)
            _Address3 = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return _City
        End Get
        Set(ByVal Value As String)
            _City = Value
        End Set
    End Property

    Public Property State() As String
        Get
            Return _State
        End Get
        Set(ByVal Value As String)
            _State = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return _Zip
        End Get
        Set(ByVal Value As String)
            _Zip = Value
        End Set
    End Property

    Public Sub ImportValues(ByVal ary() As String)
        ' Fields are mapped by position, and any fields after the ninth are ignored. An array
        ' shorter than eight leaves every property unchanged, so Process would then insert a row
        ' with empty text fields.
        If ary.Length >= 9 Then
            AttorneyFileNumber = ary(0)
            Type = ary(1)
            Name = ary(2)
            Address1 = ary(3)
            Address2 = ary(4)
            Address3 = ary(5)
            City = ary(6)
            State = ary(7)
            Zip = ary(8)
        ElseIf ary.Length = 8 Then
            ' The eight-field layout has no Address3, so the city shifts to index 5 and Address3
            ' keeps its earlier value, normally empty.
            AttorneyFileNumber = ary(0)
            Type = ary(1)
            Name = ary(2)
            Address1 = ary(3)
            Address2 = ary(4)
            City = ary(5)
            State = ary(6)
            Zip = ary(7)
        End If
    End Sub

    Public Sub Process()
        Dim firstName As String = String.Empty
        Dim middleName As String = String.Empty
        ' The split happens only when the comma is after the first character and at least two
        ' characters follow it. For example, "Smith,John Al" has its comma at index 5 and a length
        ' of 13, which is greater than 7. That leaves Name as "Smith" and firstName as "John Al".
        ' Without a qualifying comma, Name is kept whole and firstName stays empty.
        If Name.IndexOf(",") > 0 AndAlso Name.Length > (Name.IndexOf(",") + 2) Then
            firstName = Name.Substring((Name.IndexOf(",") + 1))
            Name = Name.Substring(0, Name.IndexOf(","))
        End If
        ' The middle name needs a space after index 0 and at least two characters after it. For
        ' "John Al", the space is at 4 and the length 7 is greater than 6, giving "John" and "Al".
        ' A space directly after the comma stays at index 0 of firstName, so no middle split
        ' happens.
        If firstName.Length > 0 AndAlso firstName.IndexOf(" ") > 0 AndAlso firstName.Length > (firstName.IndexOf(" ") + 2) Then
            middleName = firstName.Substring((firstName.IndexOf(" ") + 1))
            firstName = firstName.Substring(0, firstName.IndexOf(" "))
        End If
        ' The Using blocks close the connection and dispose the command even when ExecuteNonQuery
        ' throws; the exception itself still reaches the caller.
        Using dbConnection As System.Data.SqlClient.SqlConnection = New SqlConnection(CourtGlobal.Database.GetConnectionStringFull())
            dbConnection.Open()
            ' Parameters are matched to the procedure by name, so each ParameterName must match
            ' the procedure's signature exactly.
            Using cmd As System.Data.SqlClient.SqlCommand = New SqlCommand("win_spInsertMailListParty_2_7", dbConnection)
                cmd.CommandType = CommandType.StoredProcedure
                Dim Param As System.Data.SqlClient.SqlParameter = Nothing
                'Create SQL Command for mailing list member insert
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@CaseID"
                Param.DbType = DbType.Int32
                ' Sends the case id given to the constructor, unless it was changed later through
                ' the property.
                Param.Value = CaseID
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@AttorneyFileNumber"
                Param.DbType = DbType.[String]
                Param.Value = AttorneyFileNumber
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@Type"
                Param.DbType = DbType.[String]
                Param.Value = Type
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@LastOrBusinessName"
                Param.DbType = DbType.[String]
                Param.Value = Name
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@FirstName"
                Param.DbType = DbType.[String]
                ' Sends an empty string, not a database null, when no first or middle name was
                ' split out.
                Param.Value = firstName
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@MiddleName"
                Param.DbType = DbType.[String]
                Param.Value = middleName
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@Address1"
                Param.DbType = DbType.[String]
                Param.Value = Address1
                cmd.Parameters.Add(Param)
                'MLParty table
                If Address3.Trim.Length > 0 Then
                    If Address2.Trim.Length > 0 Then
                        Address2 = Address2.Trim & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Address3.Trim
                    Else
                        Address2 = Address3.Trim
                    End If
                End If
                Param = cmd.CreateParameter()
                Param.ParameterName = "@Address2"
                Param.DbType = DbType.[String]
                Param.Value = Address2
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@City"
                Param.DbType = DbType.[String]
                Param.Value = City
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@State"
                Param.DbType = DbType.[String]
                Param.Value = State
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@Zip"
                Param.DbType = DbType.[String]
                Param.Value = Zip
                cmd.Parameters.Add(Param)
                'MLParty table
                Param = cmd.CreateParameter()
                Param.ParameterName = "@CreateByUserID"
                Param.DbType = DbType.Int32
                ' Records the current application user's PartyID as the creator of the row.
                Param.Value = CourtGlobal.CurrentUser.PartyID
                cmd.Parameters.Add(Param)
                ' Runs the insert once per call; each further call inserts another row.
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
