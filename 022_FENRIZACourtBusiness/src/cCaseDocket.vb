' A docket entry of a case: dated, in sequence within its day, with a docket code, its scanned
' documents and its registry and garnishment flags.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDocket

        ''' <summary>The grid row a screen shows the docket in.</summary>
        Public Property FGRowCounter As Integer

        ''' <summary>Whether a reference number is to be given to the docket when it is saved.</summary>
        Public Property AssignReferenceNumber As Boolean

        Public Property RegistryFlagEnum As eRegistryFlag
            Get
                Return GetRegistryEnumFromInt16(CShort(RegistryFlag))
            End Get
            Set(ByVal value As eRegistryFlag)
                RegistryFlag = value
            End Set
        End Property

        Public Property GarnishmentFlagEnum As eGarnishmentFlag
            Get
                Return GetGarnishmentEnumFromInt16(CShort(GarnishmentFlag))
            End Get
            Set(ByVal value As eGarnishmentFlag)
                GarnishmentFlag = value
            End Set
        End Property

        Public Shared Function GetRegistryEnumFromInt16(ByVal pValue As Short) As eRegistryFlag
            Return If([Enum].IsDefined(GetType(eRegistryFlag), CInt(pValue)), CType(pValue, eRegistryFlag), eRegistryFlag.None)
        End Function

        Public Shared Function GetGarnishmentEnumFromInt16(ByVal pValue As Short) As eGarnishmentFlag
            Return If([Enum].IsDefined(GetType(eGarnishmentFlag), CInt(pValue)), CType(pValue, eGarnishmentFlag), eGarnishmentFlag.None)
        End Function

        ''' <summary>The case of a docket entry; 0 when there is none.</summary>
        Public Shared Function CaseIDFromCaseDocketID(ByVal pCaseDocketID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblCaseDocket WHERE CaseDocketID = @CaseDocketID", "@CaseDocketID", pCaseDocketID))
        End Function

        Public Overrides Function ToString() As String
            Return DocketDate.ToShortDateString & " " & DocketText
        End Function

    End Class

    Partial Public Class cCaseDockets

        ''' <summary>The dockets by date, then by their sequence within the day.</summary>
        Public Sub SortByDateSequence()
            Dim lOrdered As List(Of cCaseDocket) = Me.OrderBy(Function(d) d.DocketDate.Date).ThenBy(Function(d) d.DocketSequenceNumber).ThenBy(Function(d) d.CaseDocketID).ToList
            _Items.Clear()
            _Items.AddRange(lOrdered)
        End Sub

    End Class

End Namespace
