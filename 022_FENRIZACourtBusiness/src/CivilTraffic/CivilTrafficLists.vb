' The lists that the citation entry (013) and the case screen (010) read: jurisdictions (all,
' and an agency's), the service settings, and the event types of each court type. Their tables
' are in Schema/Court.sql.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' A row of tblJurisdiction: its code and description are read and written by column name
    ''' through the base item's GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblJurisdiction")>
    Public Class cJurisdiction
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' JurisdictionID is the base item's ID under another name, so setting either one changes
        ''' the same key.
        ''' </summary>
        Public Property JurisdictionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property JurisdictionCode As String
            Get
                Return CStrFromObj(GetValue("JurisdictionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("JurisdictionCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property JurisdictionDescription As String
            Get
                Return CStrFromObj(GetValue("JurisdictionDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("JurisdictionDescription", value)
            End Set
        End Property

        Public Overrides Function ToString() As String
            ' Lists show the code, then " - ", then the description, so code "A1" with description
            ' "North" reads "A1 - North"; an empty description still leaves "A1 - ".
            Return JurisdictionCode & " - " & JurisdictionDescription
        End Function

    End Class

    ''' <summary>
    ''' Filled by cPartyAgency.Jurisdictions with an agency's jurisdictions, and served for all
    ''' jurisdictions by cGlobal.Jurisdictions.
    ''' </summary>
    Public Class cJurisdictions
        Inherits FENRIZABaseClassCollection(Of cJurisdiction)
    End Class

    ''' <summary>
    ''' One service setting of tblServiceSetting, kept as a name and its value, both text.
    ''' </summary>
    <FENRIZATableInfo("tblServiceSetting")>
    Public Class cServiceSetting
        Inherits FENRIZABaseClassItem

        <DBColumn("nvarchar")>
        Public Property SettingName As String
            Get
                Return CStrFromObj(GetValue("SettingName"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property SettingValue As String
            Get
                Return CStrFromObj(GetValue("SettingValue"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingValue", value)
            End Set
        End Property

    End Class

    Public Class cServiceSettings
        Inherits FENRIZABaseClassCollection(Of cServiceSetting)
    End Class

    ''' <summary>
    ''' One row per pair of court type and event type in tblCourtTypeEventType, linking an event
    ''' type to a court type that schedules it.
    ''' </summary>
    <FENRIZATableInfo("tblCourtTypeEventType")>
    Public Class cCourtTypeEventType
        Inherits FENRIZABaseClassItem

        <DBColumn("int")>
        Public Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property EventTypeID As Integer
            Get
                Return CIntFromObj(GetValue("EventTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventTypeID", value)
            End Set
        End Property

    End Class

    Public Class cCourtTypeEventTypes
        Inherits FENRIZABaseClassCollection(Of cCourtTypeEventType)

        ''' <summary>
        ''' The IDs of the event types that the court type schedules; with no court type, those of
        ''' the user's court types. Empty when none is linked, so that no event type is filtered out.
        ''' </summary>
        Public Function EventTypeIDsByCourtTypes(ByVal pUserCourtTypeIDs As List(Of Integer), ByVal pCourtTypeID As Integer) As String()
            ' A court type above 0 wins over the user's list; otherwise rows match on the user's
            ' court types. With rows (2,7), (5,7) and (3,9), court type 0 and user types {2,5}
            ' give {"7"}, because Distinct drops the repeat, while court type 3 gives {"9"}. With
            ' court type 0 and the user list Nothing, the result is an empty array. IDs come back
            ' as strings.
            Return Items.Where(Function(c) If(pCourtTypeID > 0, c.CourtTypeID = pCourtTypeID, pUserCourtTypeIDs IsNot Nothing AndAlso pUserCourtTypeIDs.Contains(c.CourtTypeID))).Select(Function(c) CStr(c.EventTypeID)).Distinct.ToArray
        End Function

    End Class

    Partial Public Class cPartyAgency
        ''' <summary>The jurisdictions the agency serves (tblPartyAgencyJurisdiction).</summary>
        Public ReadOnly Property Jurisdictions As cJurisdictions
            Get
                ' The new collection takes the agency's own database, so the query runs where the
                ' agency was loaded.
                Dim lJurisdictions As New cJurisdictions With {._DB = _DB}
                ' PartyID is passed as the parameter @PartyID, not written into the SQL text. Each
                ' read of the property runs the query again and returns a new collection.
                lJurisdictions.LoadBySQL("SELECT j.* FROM tblJurisdiction j INNER JOIN tblPartyAgencyJurisdiction a ON a.JurisdictionID = j.JurisdictionID WHERE a.PartyID = @PartyID", _DB.Param("@PartyID", PartyID))
                Return lJurisdictions
            End Get
        End Property
    End Class

    Partial Public Class cGlobal

        Public ReadOnly Property Jurisdictions As cJurisdictions
            Get
                ' Jurisdictions, service settings and court type event types are all obtained
                ' through GetGlobalCollection by their collection type.
                Return GetGlobalCollection(Of cJurisdictions)()
            End Get
        End Property

        Public ReadOnly Property ServiceSettings As cServiceSettings
            Get
                Return GetGlobalCollection(Of cServiceSettings)()
            End Get
        End Property

        Public ReadOnly Property CourtTypeEventTypes As cCourtTypeEventTypes
            Get
                Return GetGlobalCollection(Of cCourtTypeEventTypes)()
            End Get
        End Property

    End Class

End Namespace
