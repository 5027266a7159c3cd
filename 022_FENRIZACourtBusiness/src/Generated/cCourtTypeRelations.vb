' Generated: the child collections (loaded by CourtTypeID) and the referenced objects of cCourtType.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtType
        ''' <summary>
        ''' Each child list below keeps its cache in a private field that is handed to ChildList
        ''' with Me as owner, and is tagged with the child table by ForeignKeyTable.
        ''' </summary>
        Private _AutoDispositions As cAutoDispositions

        <ForeignKeyTable("tblAutoDisposition")>
        Public ReadOnly Property AutoDispositions As cAutoDispositions
            Get
                Return ChildList(_AutoDispositions, Me)
            End Get
        End Property

        Private _CasePartyTypes As cCasePartyTypes

        <ForeignKeyTable("tblCasePartyType")>
        Public ReadOnly Property CasePartyTypes As cCasePartyTypes
            Get
                Return ChildList(_CasePartyTypes, Me)
            End Get
        End Property

        Private _CaseTypes As cCaseTypes

        <ForeignKeyTable("tblCaseType")>
        Public ReadOnly Property CaseTypes As cCaseTypes
            Get
                Return ChildList(_CaseTypes, Me)
            End Get
        End Property

        Private _CourtTypeQueries As cCourtTypeQueries

        <ForeignKeyTable("tblCourtTypeQuery")>
        Public ReadOnly Property CourtTypeQueries As cCourtTypeQueries
            Get
                Return ChildList(_CourtTypeQueries, Me)
            End Get
        End Property

        Private _DocketCodes As cDocketCodes

        <ForeignKeyTable("tblDocketCode")>
        Public ReadOnly Property DocketCodes As cDocketCodes
            Get
                Return ChildList(_DocketCodes, Me)
            End Get
        End Property

        Private _Fees As cFees

        <ForeignKeyTable("tblFee")>
        Public ReadOnly Property Fees As cFees
            Get
                ' Admin > Fees > Set Court Types links a fee to its court types in tblCourtTypeFee.
                If _Fees Is Nothing AndAlso Not IsNew Then
                    ' Fees is built with Me as owner like the other lists, but it is filled here
                    ' by its own query because a fee can reach this court type in two ways.
                    _Fees = New cFees(Me)
                    ' A tblFee row matches if its own CourtTypeID equals this court type or if a
                    ' tblCourtTypeFee row links it. Both tests sit in one WHERE over tblFee, so a
                    ' fee with CourtTypeID 3 that also has a link row for 3 comes back once. One
                    ' @CourtTypeID parameter serves both places.
                    _Fees.LoadBySQL("SELECT * FROM tblFee WHERE CourtTypeID = @CourtTypeID OR FeeID IN (SELECT FeeID FROM tblCourtTypeFee WHERE CourtTypeID = @CourtTypeID)", _DB.Param("@CourtTypeID", CourtTypeID))
                End If
                ' For a new court type the query is skipped, so _Fees is still Nothing when it
                ' reaches ChildList, as it is for the other lists.
                Return ChildList(_Fees, Me)
            End Get
        End Property

        ''' <summary>The cCourtTypes that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypes As cCourtTypes
            Get
                Return TryCast(ParentCollection, cCourtTypes)
            End Get
        End Property

    End Class

End Namespace
