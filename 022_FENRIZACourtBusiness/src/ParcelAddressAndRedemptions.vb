' The foreclosure screens' (010) parcel address and a redemption's amounts and redeemer.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseParcel
        ''' <summary>
        ''' The five property-address columns use the same key pattern as the other column
        ''' properties; FullAddress reads all five, so renaming one key changes its output.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property PropertyAddress1 As String
            Get
                Return CStrFromObj(GetValue("PropertyAddress1"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyAddress1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PropertyAddress2 As String
            Get
                Return CStrFromObj(GetValue("PropertyAddress2"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyAddress2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PropertyCity As String
            Get
                Return CStrFromObj(GetValue("PropertyCity"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyCity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PropertyState As String
            Get
                Return CStrFromObj(GetValue("PropertyState"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyState", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property PropertyZip As String
            Get
                Return CStrFromObj(GetValue("PropertyZip"))
            End Get
            Set(ByVal value As String)
                SetValue("PropertyZip", value)
            End Set
        End Property

        ''' <summary>The property's address on one line ("street, street 2, city, state zip"); "" when none is entered.</summary>
        Public ReadOnly Property FullAddress As String
            Get
                ' Builds "City, State Zip" and strips commas and spaces from both ends, so missing
                ' parts leave no stray separators at the edges. City "Denver", State "CO", Zip ""
                ' gives "Denver, CO"; only State "CO" and Zip "80202" gives "CO 80202"; all three
                ' empty gives "".
                Dim lCityLine As String = (If(PropertyCity, "").Trim & ", " & If(PropertyState, "").Trim & " " & If(PropertyZip, "").Trim).Trim(","c, " "c)
                ' Empty parts are dropped before joining, so a missing second street line adds no
                ' extra ", ". For example "1 Main St", "" and "Denver, CO 80202" give "1 Main St,
                ' Denver, CO 80202", and all parts empty give "".
                Return String.Join(", ", {If(PropertyAddress1, "").Trim, If(PropertyAddress2, "").Trim, lCityLine}.Where(Function(s) s <> ""))
            End Get
        End Property
    End Class

    Partial Public Class cCaseRedemption
        ''' <summary>
        ''' Redemption amounts are Decimal and independent: the setters do not derive RefundAmount
        ''' or check it against RedemptionAmountPaid or ActualRedemptionAmount.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property RedemptionAmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("RedemptionAmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RedemptionAmountPaid", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Property RefundAmount As Decimal
            Get
                Return CDecFromObj(GetValue("RefundAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("RefundAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Property ActualRedemptionAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ActualRedemptionAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ActualRedemptionAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' An estimate kept apart from ActualRedemptionAmount; the two are not compared or
        ''' reconciled here.
        ''' </summary>
        <DBColumn("decimal")>
        Public Property EstimatedRedemptionAmountDue As Decimal
            Get
                Return CDecFromObj(GetValue("EstimatedRedemptionAmountDue"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("EstimatedRedemptionAmountDue", value)
            End Set
        End Property

        ''' <summary>The cCaseRedemptions that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseRedemptions As cCaseRedemptions
            Get
                ' TryCast gives Nothing both when the object has no collection and when it sits in
                ' a collection of another type, so callers must check for Nothing.
                Return TryCast(ParentCollection, cCaseRedemptions)
            End Get
        End Property

        ''' <summary>The redeemer's name as shown; "" when no party is set.</summary>
        Public ReadOnly Property PartyDisplayName As String
            Get
                ' Zero and negative IDs both count as no party, so no database load is tried for
                ' them.
                If PartyID <= 0 Then Return ""
                ' A fresh cParty is loaded on every read, so each access costs a database load and
                ' nothing is cached.
                Dim lParty As New cParty(_DB)
                ' A Load result of 0 is taken as party not found and gives "" rather than an
                ' error.
                Return If(lParty.Load(PartyID) = 0, "", lParty.DisplayName)
            End Get
        End Property
    End Class

    Partial Public Class cCaseRedemptions
        Public ReadOnly Property ParentCase As cCase
            Get
                ' Nothing when the collection is not owned by a case, including when it has no
                ' parent item at all.
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

End Namespace
