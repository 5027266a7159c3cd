Option Explicit On
Option Strict On
Imports FENRIZALib.Conversion

Public Class cPartyParams
    ''' <summary>
    ''' Fields start as empty strings so readers get "" rather than Nothing when a value is never
    ''' set.
    ''' </summary>
    Private _firstName As String = String.Empty
    Private _middleName As String = String.Empty
    Private _lastName As String = String.Empty
    Private _address As String = String.Empty
    Private _address2 As String = String.Empty
    Private _city As String = String.Empty
    Private _state As String = String.Empty
    Private _zip As String = String.Empty
    Private _phone As String = String.Empty
    ''' <summary>
    ''' Date.MinValue stands for "no birth date given" until a value is set.
    ''' </summary>
    Private _dob As Date = Date.MinValue
    Private _gender As String = String.Empty
    Private _weight As String = String.Empty
    Private _eyecolor As String = String.Empty
    Private _haircolor As String = String.Empty
    Private _dlState As String = String.Empty
    Private _dlNumber As String = String.Empty
    Private _searchLastNameOnly As Boolean = False

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parameter order is first, last, middle, not first, middle, last. Weight, eye colour, hair
    ''' colour and SearchLastNameOnly are not covered and keep their defaults.
    ''' </summary>
    Public Sub New(ByVal first As String, ByVal last As String, ByVal middle As String, ByVal address1 As String, _
        ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, _
        ByVal dob As Date, ByVal gender As String, ByVal dlState As String, ByVal dlNum As String)
        _firstName = first
        _lastName = last
        _middleName = middle
        _address = address1
        _address2 = address2
        _city = city
        _state = state
        _zip = zip
        _phone = phone
        _dob = dob
        _gender = gender
        _dlState = dlState
        _dlNumber = dlNum
    End Sub

    ''' <summary>
    ''' Position layout where the licence fields come first (0 and 1) and name fields start at 4.
    ''' Positions 2, 3, 7, 15 and 17 have no field here and are dropped, as is any position outside
    ''' 0 to 20. A later call for the same position overwrites the earlier value.
    ''' </summary>
    Public Sub AddParam(ByVal index As Integer, ByVal value As String)
        Select Case index
            Case 0	'tblParty.DriversLicenseState As String, 
                _dlState = value
            Case 1	'tblParty.DriversLicenseNumber As String, 
                _dlNumber = value
            Case 4 'tblPartyName.LastOrBusinessName As String, 
                _lastName = value
            Case 5 'tblPartyName.FirstName As String, 
                _firstName = value
            Case 6 'tblPartyName.MiddleName As String, 
                _middleName = value
            Case 8 'tblPartyAddress.Address1 As String, 
                _address = value
            Case 9 'tblPartyAddress.Address2 As String, 
                _address2 = value
            Case 10 'tblPartyAddress.City As String, 
                _city = value
            Case 11 'tblPartyAddress.State As String, 
                _state = value
            Case 12 'tblPartyAddress.Zip As String, 
                _zip = value
            Case 13 'tblPartyPhone.PhoneNumber As String, 
                _phone = value
            Case 14 'tblParty.DOB As String, 
                ' The date is converted here, so DOB holds a Date rather than the text passed in.
                _dob = CDateFromObj(value)
            Case 16 'tblParty.Gender As String, 
                _gender = value
            Case 18 'tblParty.Weight As String, 
                _weight = value
            Case 19 'tblParty.EyeColor As String, 
                _eyecolor = value
            Case 20 'tblParty.HairColor As String, 
                _haircolor = value
        End Select
    End Sub
    ''' <summary>
    ''' Same fields as the positional AddParam, keyed by the full "table.column" name. A name that
    ''' matches no case is ignored without error, so a misspelt column leaves its field unchanged.
    ''' </summary>
    Public Sub AddParam(ByVal field As String, ByVal value As String)

        Select Case field
            Case "tblParty.DriversLicenseState" '0	'tblParty.DriversLicenseState As String, 
                _dlState = value
            Case "tblParty.DriversLicenseNumber" '1	'tblParty.DriversLicenseNumber As String, 
                _dlNumber = value

            ' These columns are matched but deliberately not stored, because the class has no
            ' field for them.
            Case "tblParty.DriversLicenseClass" '2	'tblParty.DriversLicenseClass As String, 
                'do nothing for 2 and 3
            Case "tblParty.DriversLicenseExpirationYear" '3	'tblParty.DriversLicenseExpirationYear As String, 
                'do nothing
            Case "tblPartyName.LastOrBusinessName" '4	'tblPartyName.LastOrBusinessName As String, 
                _lastName = value
            Case "tblPartyName.FirstName" '5	'tblPartyName.FirstName As String, 
                _firstName = value
            Case "tblPartyName.MiddleName" '6	'tblPartyName.MiddleName As String, 
                _middleName = value
            Case "tblPartyName.SuffixName" '7	'tblPartyName.SuffixName As String, 
                'do nothing
            Case "tblPartyAddress.Address1" '8	'tblPartyAddress.Address1 As String, 
                _address = value
            Case "tblPartyAddress.Address2" '9	'tblPartyAddress.Address2 As String, 
                _address2 = value
            Case "tblPartyAddress.City" '10	'tblPartyAddress.City As String, 
                _city = value
            Case "tblPartyAddress.State" '11	'tblPartyAddress.State As String, 
                _state = value
            Case "tblPartyAddress.Zip" '12	'tblPartyAddress.Zip As String, 
                _zip = value
            Case "tblPartyPhone.PhoneNumber" '13	'tblPartyPhone.PhoneNumber As String, 
                _phone = value
            Case "tblParty.DOB" '14	'tblParty.DOB As String, 
                _dob = CDateFromObj(value)
            Case "tblParty.Race" '15	'tblParty.Race As String, 
                'do nothing
            Case "tblParty.Gender" '16	'tblParty.Gender As String, 
                _gender = value
            Case "tblParty.Height" '17	'tblParty.Height As String, 
                'do nothing
            Case "tblParty.Weight" '18	'tblParty.Weight As String, 
                _weight = value
            Case "tblParty.EyeColor" '19	'tblParty.EyeColor As String, 
                _eyecolor = value
            Case "tblParty.HairColor" '20	'tblParty.HairColor As String, 
                _haircolor = value
        End Select
    End Sub

    ''' <summary>
    ''' Different position layout from AddParam: name fields start at 0 and the licence fields come
    ''' last (17 and 18). Positions 3, 11 and 13 are dropped, as is any position outside 0 to 18.
    ''' Passing a position meant for AddParam here stores the value in the wrong field.
    ''' </summary>
    Public Sub AddParamFN(ByVal index As Integer, ByVal value As String)
        Select Case index
            Case 0 'tblPartyName.LastOrBusinessName As String, 
                _lastName = value
            Case 1 'tblPartyName.FirstName As String, 
                _firstName = value
            Case 2 'tblPartyName.MiddleName As String
                _middleName = value
            Case 4 'tblPartyAddress.Address1 As String, 
                _address = value
            Case 5 'tblPartyAddress.Address2 As String, 
                _address2 = value
            Case 6 'tblPartyAddress.City As String, 
                _city = value
            Case 7 'tblPartyAddress.State As String, 
                _state = value
            Case 8 'tblPartyAddress.Zip As String, 
                _zip = value
            Case 9 'tblPartyPhone.PhoneNumber As String, 
                _phone = value
            Case 10 'tblParty.DOB As String, 
                _dob = CDateFromObj(value)
            Case 12 'tblParty.Gender As String, 
                _gender = value
            Case 14 'tblParty.Weight As String, 
                _weight = value
            Case 15 'tblParty.EyeColor As String, 
                _eyecolor = value
            Case 16 'tblParty.HairColor As String, 
                _haircolor = value
            Case 17 'tblParty.DriversLicenseState As String, 
                _dlState = value
            Case 18 'tblParty.DriversLicenseNumber As String, 
                _dlNumber = value
        End Select
    End Sub


    ''' <summary>
    ''' Read-only: values change only through the constructor or the AddParam methods.
    ''' </summary>
    Public ReadOnly Property FirstName() As String
        Get
            Return _firstName
        End Get
    End Property
    Public ReadOnly Property MiddleName() As String
        Get
            Return _middleName
        End Get
    End Property
    Public ReadOnly Property LastName() As String
        Get
            Return _lastName
        End Get
    End Property
    Public ReadOnly Property Address() As String
        Get
            Return _address
        End Get
    End Property
    Public ReadOnly Property Address2() As String
        Get
            Return _address2
        End Get
    End Property
    Public ReadOnly Property City() As String
        Get
            Return _city
        End Get
    End Property
    Public ReadOnly Property State() As String
        Get
            Return _state
        End Get
    End Property
    Public ReadOnly Property Zip() As String
        Get
            Return _zip
        End Get
    End Property
    Public ReadOnly Property Phone() As String
        Get
            Return _phone
        End Get
    End Property
    Public ReadOnly Property DOB() As Date
        Get
            Return _dob
        End Get
    End Property
    Public ReadOnly Property Sex() As String
        Get
            Return _gender
        End Get
    End Property
    Public ReadOnly Property Weight() As String
        Get
            Return _weight
        End Get
    End Property
    Public ReadOnly Property EyeColor() As String
        Get
            Return _eyecolor
        End Get
    End Property
    Public ReadOnly Property HairColor() As String
        Get
            Return _haircolor
        End Get
    End Property
    Public ReadOnly Property DLState() As String
        Get
            Return _dlState
        End Get
    End Property
    Public ReadOnly Property DLNumber() As String
        Get
            Return _dlNumber
        End Get
    End Property
    ''' <summary>
    ''' The only writable property. It is set separately from the person details, and none of the
    ''' constructors or AddParam methods change it.
    ''' </summary>
    Public Property SearchLastNameOnly() As Boolean
        Get
            Return _searchLastNameOnly
        End Get
        Set(ByVal value As Boolean)
            _searchLastNameOnly = value
        End Set
    End Property

End Class
