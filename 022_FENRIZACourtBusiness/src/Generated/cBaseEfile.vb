' Generated layer of the court's business objects: the columns of tblEfile as properties.
' The business rules of cEfile, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblEfile onto an object: cross-reference, case link, fee and payment amounts,
    ''' payer address, and three status dates. Each column is read through GetValue and converted by
    ''' the helper for its SQL type, and written back through SetValue. The datetime setters treat
    ''' Date.MinValue as "no date" and store Nothing instead. The key goes through the inherited ID,
    ''' and cEfile only passes its constructors through to this base.
    ''' </summary>
    <FENRIZATableInfo("tblEfile")>
    Public Class cBaseEfile
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID with no DBColumn attribute, so it is read and written apart
        ''' from the GetValue and SetValue columns.
        ''' </summary>
        Public Property EfileID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CrossRefNumber As String
            Get
                Return CStrFromObj(GetValue("CrossRefNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CrossRefNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property FACCSubmissionDate As Date
            Get
                ' CDateFromObj decides what a cleared column reads as, since the setter below
                ' stores Nothing for Date.MinValue.
                Return CDateFromObj(GetValue("FACCSubmissionDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj makes the If expression's type Object; without it the expression would be
                ' typed Date, Nothing would turn back into Date.MinValue, and the column would
                ' never be cleared. For example, setting #1/1/0001# stores Nothing, while setting
                ' #3/5/2020# stores that date boxed.
                SetValue("FACCSubmissionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FilingPartyId As Integer
            Get
                Return CIntFromObj(GetValue("FilingPartyId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FilingPartyId", value)
            End Set
        End Property

        ''' <summary>
        ''' A plain int that is stored as given; nothing in this class computes or updates the
        ''' count.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PotentialDuplicateCount As Integer
            Get
                Return CIntFromObj(GetValue("PotentialDuplicateCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PotentialDuplicateCount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AcceptedDate As Date
            Get
                Return CDateFromObj(GetValue("AcceptedDate"))
            End Get
            Set(ByVal value As Date)
                ' Same rule as FACCSubmissionDate: Date.MinValue is stored as Nothing, and any
                ' other date is stored boxed.
                SetValue("AcceptedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' Held separately from CaseID: setting either one leaves the other unchanged, so the two
        ''' can disagree.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' FeeAmount and PayAmount are independent decimal columns; nothing here compares or rounds
        ''' them, so a pay amount of 25.00 against a fee of 30.00 is stored exactly as given.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property FeeAmount As Decimal
            Get
                Return CDecFromObj(GetValue("FeeAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("FeeAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property PayAmount As Decimal
            Get
                Return CDecFromObj(GetValue("PayAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PayAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PayAuthNumber As String
            Get
                Return CStrFromObj(GetValue("PayAuthNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("PayAuthNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PayerName As String
            Get
                Return CStrFromObj(GetValue("PayerName"))
            End Get
            Set(ByVal value As String)
                SetValue("PayerName", value)
            End Set
        End Property

        ''' <summary>
        ''' Each part of the payer address is a separate nvarchar column that is passed through
        ''' unchanged; state and zip get no format check.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PayerAddress1 As String
            Get
                Return CStrFromObj(GetValue("PayerAddress1"))
            End Get
            Set(ByVal value As String)
                SetValue("PayerAddress1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PayerAddress2 As String
            Get
                Return CStrFromObj(GetValue("PayerAddress2"))
            End Get
            Set(ByVal value As String)
                SetValue("PayerAddress2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PayerCity As String
            Get
                Return CStrFromObj(GetValue("PayerCity"))
            End Get
            Set(ByVal value As String)
                SetValue("PayerCity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PayerState As String
            Get
                Return CStrFromObj(GetValue("PayerState"))
            End Get
            Set(ByVal value As String)
                SetValue("PayerState", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PayerZip As String
            Get
                Return CStrFromObj(GetValue("PayerZip"))
            End Get
            Set(ByVal value As String)
                SetValue("PayerZip", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RejectedDate As Date
            Get
                Return CDateFromObj(GetValue("RejectedDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue-to-Nothing rule as the other two date setters, so a rejected
                ' date can be cleared by assigning Date.MinValue.
                SetValue("RejectedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cEfile
        Inherits cBaseEfile

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
