' Court type, presentation, redaction and result report columns that the main program's (010) screens read (in Schema/Court.sql).
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeCourtResultReport
        ''' <summary>
        ''' CaseEventUse is an "int" read through CIntFromObj. No enum is declared for it here, so
        ''' its numbers mean whatever the reading code gives them.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseEventUse As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventUse"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventUse", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtTypePresentation
        ''' <summary>
        ''' Each presentation flag is its own "bit" column, looked up by the string that GetValue
        ''' and SetValue share. A new flag needs a column under exactly that name.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Probate As Boolean
            Get
                Return CBoolFromObj(GetValue("Probate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Probate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property EFileParcel As Boolean
            Get
                Return CBoolFromObj(GetValue("EFileParcel"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("EFileParcel", value)
            End Set
        End Property

        ''' <summary>
        ''' This flag is stored as True or False with no other effect inside the property.
        ''' </summary>
        <DBColumn("bit")>
        Public Property CourtAppearanceOnChargeGrid As Boolean
            Get
                Return CBoolFromObj(GetValue("CourtAppearanceOnChargeGrid"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CourtAppearanceOnChargeGrid", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Claimants As Boolean
            Get
                Return CBoolFromObj(GetValue("Claimants"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Claimants", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseTypeID is a plain Integer link. The property does not look up or validate the case
        ''' type.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseTypeID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtTypeDocketCodeRedact
        ''' <summary>
        ''' DontSendToRedaction is a negated flag: True means leave it out, so the default False
        ''' means it is sent.
        ''' </summary>
        <DBColumn("bit")>
        Public Property DontSendToRedaction As Boolean
            Get
                Return CBoolFromObj(GetValue("DontSendToRedaction"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DontSendToRedaction", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtType
        ''' <summary>
        ''' This court-type flag is a "bit" column, read back through CBoolFromObj.
        ''' </summary>
        <DBColumn("bit")>
        Public Property ShowReferenceNumberOnDockets As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowReferenceNumberOnDockets"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowReferenceNumberOnDockets", value)
            End Set
        End Property
    End Class

End Namespace
