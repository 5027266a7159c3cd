' The globals' further lists (persisted screen texts, master GLs, divisions, breaches...), the
' switches the screens turn (auto docketing, tasking, alerting, compliances), the work folders and
' the small services the screens ask of them (files, field descriptions, whether a party may join
' a case, whether an accounting date is still open).
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        Public ReadOnly Property PersistTexts As cPersistTexts
            Get
                Return GetGlobalCollection(Of cPersistTexts)()
            End Get
        End Property

        Public ReadOnly Property MasterGLs As cMasterGLs
            Get
                Return GetGlobalCollection(Of cMasterGLs)()
            End Get
        End Property

        Public ReadOnly Property Divisions As cDivisions
            Get
                Return GetGlobalCollection(Of cDivisions)()
            End Get
        End Property

        Public ReadOnly Property Departments As cDepartments
            Get
                Return GetGlobalCollection(Of cDepartments)()
            End Get
        End Property

        Public ReadOnly Property Breaches As cBreaches
            Get
                Return GetGlobalCollection(Of cBreaches)()
            End Get
        End Property

        Public ReadOnly Property SentencingPresentations As cSentencingPresentations
            Get
                Return GetGlobalCollection(Of cSentencingPresentations)()
            End Get
        End Property

        Public ReadOnly Property RelatedFees As cRelatedFees
            Get
                Return GetGlobalCollection(Of cRelatedFees)()
            End Get
        End Property

        Public ReadOnly Property CheckAccountApprovalLevels As cCheckAccountApprovalLevels
            Get
                Return GetGlobalCollection(Of cCheckAccountApprovalLevels)()
            End Get
        End Property

        ''' <summary>Auto dockets are written when both the switch and the setting allow them.</summary>
        Public Property EnableAutoDocketing As Boolean = True
        Public Property AutoDocketing As Boolean = True
        Public Property EnableAutoTasking As Boolean = True
        Public Property EnableAutoAlerting As Boolean = True
        Public Property EnableAutoCompliancing As Boolean = True
        Public Property SuppressRefresh As Boolean
        Public Property SuppressMultiEdit As Boolean
        Public Property SuppressObtsInAudit As Boolean

        ''' <summary>The user's temporary work folder, ending in a separator.</summary>
        Public ReadOnly Property AppTempFolder As String
            Get
                Return EnsureFolder(IO.Path.Combine(IO.Path.GetTempPath(), "FENRIZACourt"))
            End Get
        End Property

        ''' <summary>The user's data folder of the program, ending in a separator.</summary>
        Public ReadOnly Property AppDataFolder As String
            Get
                Return EnsureFolder(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FENRIZA", "Court"))
            End Get
        End Property

        Private Shared Function EnsureFolder(ByVal pPath As String) As String
            IO.Directory.CreateDirectory(pPath)
            Return pPath.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        End Function

        ''' <summary>Deletes a file, trying again pRetries times half a second apart while it is locked.</summary>
        Public Function DeleteFile(ByVal pFileName As String, Optional ByVal pRetries As Integer = 0) As Boolean
            For i As Integer = 0 To Math.Max(0, pRetries)
                Try
                    If IO.File.Exists(pFileName) Then IO.File.Delete(pFileName)
                    Return True
                Catch ex As IO.IOException
                    If i < pRetries Then Threading.Thread.Sleep(500)
                Catch ex As UnauthorizedAccessException
                    If i < pRetries Then Threading.Thread.Sleep(500)
                End Try
            Next
            Return False
        End Function

        ''' <summary>
        ''' Writes a stream to a file and returns "" once it is written, else why it was not (its callers test for ""). An
        ''' existing file is replaced when pOverwrite is set, else a numbered name beside it is used;
        ''' pCloseStream closes the stream afterwards; pOpen opens the file with its program.
        ''' </summary>
        Public Function StreamToFile(ByVal pStream As IO.Stream, ByVal pFileName As String, Optional ByVal pOverwrite As Boolean = True, Optional ByVal pCloseStream As Boolean = False, Optional ByVal pOpen As Boolean = False) As String
            If pStream Is Nothing OrElse String.IsNullOrEmpty(pFileName) Then Return "Nothing to write."
            Dim lName As String = pFileName
            If Not pOverwrite Then
                Dim n As Integer = 1
                While IO.File.Exists(lName)
                    lName = IO.Path.Combine(IO.Path.GetDirectoryName(pFileName), IO.Path.GetFileNameWithoutExtension(pFileName) & "(" & n & ")" & IO.Path.GetExtension(pFileName))
                    n += 1
                End While
            End If
            Try
                If pStream.CanSeek Then pStream.Position = 0
                Using lOut As New IO.FileStream(lName, IO.FileMode.Create, IO.FileAccess.Write)
                    pStream.CopyTo(lOut)
                End Using
                If pStream.CanSeek Then pStream.Position = 0
                If pCloseStream Then pStream.Close()
                If pOpen Then Process.Start(lName)
                Return ""
            Catch ex As IO.IOException
                Return ex.Message
            End Try
        End Function

        ''' <summary>Whether two items are the same row: same table and ID, or the same new object.</summary>
        Public Function ComparesTo(ByVal pItem1 As FENRIZABaseClassItem, ByVal pItem2 As FENRIZABaseClassItem) As Boolean
            If pItem1 Is Nothing OrElse pItem2 Is Nothing Then Return pItem1 Is pItem2
            If pItem1 Is pItem2 Then Return True
            If pItem1.IsNew OrElse pItem2.IsNew Then Return False
            Return String.Equals(pItem1.GetTableName, pItem2.GetTableName, StringComparison.OrdinalIgnoreCase) AndAlso pItem1.ID = pItem2.ID
        End Function

        ''' <summary>An accounting date is open until its row in tblAccountingDate carries a close date.</summary>
        Public Function AccountingDateIsOpen(ByVal pDate As Date) As Boolean
            Return CIntFromObj(Scalar(Database, "SELECT COUNT(*) FROM tblAccountingDate WHERE AccountingDate >= @Day AND AccountingDate < @NextDay AND CloseDate IS NOT NULL", "@Day", pDate.Date, "@NextDay", pDate.Date.AddDays(1))) = 0
        End Function

        ''' <summary>
        ''' A typed case number as stored: trimmed and upper case; with pStripSeparators the dashes
        ''' and spaces go; the other switches keep the callers' signature.
        ''' </summary>
        Public Function FormatCaseNumber(ByVal pCaseNumber As String, Optional ByVal pStripSeparators As Boolean = False, Optional ByVal pUnused1 As Boolean = False, Optional ByVal pUnused2 As Boolean = False, Optional ByVal pUnused3 As Boolean = False) As String
            Dim lResult As String = If(pCaseNumber, "").Trim.ToUpperInvariant
            If pStripSeparators Then lResult = lResult.Replace("-", "").Replace(" ", "")
            Return lResult
        End Function

        ''' <summary>The lookups of a group, in the court type's own variant of it when there is one.</summary>
        Public Function GetCourtTypeLookupGroupLookups(ByVal pLookupGroup As String, ByVal pCourtTypeCode As String) As List(Of cLookup)
            Dim lGroup As String = pLookupGroup
            If Not String.IsNullOrEmpty(pCourtTypeCode) AndAlso Lookups.LookupGroupExists(pLookupGroup & pCourtTypeCode) Then lGroup = pLookupGroup & pCourtTypeCode
            Return Lookups.GetLookups(lGroup).Cast(Of cLookup).ToList
        End Function

        ''' <summary>
        ''' The description of a column's value through its field default: a party's name (lookup
        ''' table tblParty), a lookup of its group, or the description column of its lookup table; pWithCode puts the value's code first;
        ''' pDefault when nothing is found.
        ''' </summary>
        Public Function GetDescriptionForFieldValue(ByVal pValue As Object, ByVal pTableName As String, ByVal pFieldName As String, Optional ByVal pWithCode As Boolean = False, Optional ByVal pDefault As String = "", Optional ByVal pCodeOnly As Boolean = False) As String
            If pValue Is Nothing OrElse IsDBNull(pValue) OrElse CStr(pValue) = "" Then Return pDefault
            Dim lDefault As cFieldDefault = FieldDefaults_GetByTableNameFieldName(pTableName, pFieldName)
            If lDefault Is Nothing Then Return CStr(pValue)
            Dim lTable As String = lDefault.LookupTable
            If String.Equals(lTable, "tblParty", StringComparison.OrdinalIgnoreCase) Then
                ' A party's field default names its party group in LookupGroup, not a lookup group.
                Dim lParty As cParty = cParty.LoadById(CIntFromObj(pValue), Database)
                If lParty Is Nothing Then Return pDefault
                Return If(pCodeOnly, lParty.PartyCode, If(pWithCode AndAlso lParty.PartyCode <> "", lParty.PartyCode & " - ", "") & lParty.DisplayName)
            End If
            If Not String.IsNullOrEmpty(lDefault.LookupGroup) Then
                Dim lLookup As cLookup = Lookups.GetLookups(lDefault.LookupGroup).Cast(Of cLookup).FirstOrDefault(Function(l) String.Equals(l.Code, CStr(pValue), StringComparison.OrdinalIgnoreCase) OrElse (IsNumeric(pValue) AndAlso l.ID = CIntFromObj(pValue)))
                If lLookup Is Nothing Then Return pDefault
                Return If(pCodeOnly, lLookup.Code, If(pWithCode, lLookup.Code & " - ", "") & lLookup.Description)
            End If
            If String.IsNullOrEmpty(lTable) OrElse Not Text.RegularExpressions.Regex.IsMatch(lTable, "^\w+$") Then Return CStr(pValue)
            Dim lKey As String = lTable.Substring(3) & "ID"
            Dim lDisplay As String = If(String.IsNullOrEmpty(lDefault.LookupDisplayField), lKey, lDefault.LookupDisplayField)
            Dim lDescription As String = If(String.IsNullOrEmpty(lDefault.LookupDescriptionField), lDisplay, lDefault.LookupDescriptionField)
            If Not Text.RegularExpressions.Regex.IsMatch(lDisplay & lDescription, "^\w+$") Then Return CStr(pValue)
            Dim lRows As DataTable = Table(Database, "SELECT " & lDisplay & " AS C, " & lDescription & " AS D FROM " & lTable & " WHERE " & lKey & " = @Value", "@Value", CIntFromObj(pValue))
            If lRows.Rows.Count = 0 Then Return pDefault
            Dim lCode As String = CStrFromObj(lRows.Rows(0)("C")), lText As String = CStrFromObj(lRows.Rows(0)("D"))
            Return If(pCodeOnly, lCode, If(pWithCode AndAlso lCode <> lText, lCode & " - ", "") & lText)
        End Function

        ''' <summary>
        ''' Why a party may not join a case as the given party type ("" when it may): it is on the
        ''' case as that type already, or the court type's limit of defendants or plaintiffs is reached.
        ''' </summary>
        Public Function CanAddPartyToCase(ByVal pCase As cCase, ByVal pParty As cParty, ByVal pCasePartyTypeCode As String) As String
            If pCase Is Nothing OrElse pParty Is Nothing Then Return ""
            Dim lSame As List(Of cCaseParty) = pCase.CaseParties.Cast(Of cCaseParty).Where(Function(cp) Not cp.IsDeleted AndAlso String.Equals(cp.CasePartyType, pCasePartyTypeCode, StringComparison.OrdinalIgnoreCase)).ToList
            If Not pParty.IsNew AndAlso lSame.Any(Function(cp) cp.PartyID = pParty.ID) Then
                Return pParty.DisplayName & " is already a " & pCasePartyTypeCode & " on case " & pCase.CaseNumber & "."
            End If
            Dim lCourtType As cCourtType = pCase.CourtType
            If lCourtType Is Nothing Then Return ""
            Dim lMax As Integer = 0
            If String.Equals(pCasePartyTypeCode, "DEF", StringComparison.OrdinalIgnoreCase) Then lMax = lCourtType.MaxDefendantCount
            If String.Equals(pCasePartyTypeCode, "PLTF", StringComparison.OrdinalIgnoreCase) Then lMax = lCourtType.MaxPlaintiffCount
            If lMax > 0 AndAlso lSame.Count >= lMax Then
                Return "Court type " & lCourtType.CourtTypeCode & " allows " & lMax & " " & pCasePartyTypeCode & " part" & If(lMax = 1, "y", "ies") & " on a case."
            End If
            Return ""
        End Function

    End Class

    Partial Public Class cPersistTexts
        ''' <summary>The persisted text of a control on a form (its parent), if any.</summary>
        Public Function GetByParentNameControlName(ByVal pParentName As String, ByVal pControlName As String) As cPersistText
            Return Me.FirstOrDefault(Function(i) String.Equals(i.ParentName, pParentName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(i.ControlName, pControlName, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cRelatedFees
        ''' <summary>The fees that go with a fee in a court type (all court types when pCourtTypeID is 0).</summary>
        Public Function GetRelatedFeesByFeeID(ByVal pFeeID As Integer, Optional ByVal pCourtTypeID As Integer = 0) As cRelatedFee()
            Return Me.Where(Function(i) i.FeeID = pFeeID AndAlso (pCourtTypeID = 0 OrElse i.CourtTypeID = 0 OrElse i.CourtTypeID = pCourtTypeID)).ToArray
        End Function
    End Class

    Partial Public Class cSentencingPresentations
        Public Function GetByCode(ByVal pCode As String) As cSentencingPresentation
            Return Me.FirstOrDefault(Function(i) String.Equals(i.SentencingPresentationCode, pCode, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCourtType
        Private _Divisions As cDivisions
        ''' <summary>The court type's divisions.</summary>
        Public ReadOnly Property Divisions As cDivisions
            Get
                Return ChildList(_Divisions, Me)
            End Get
        End Property
    End Class

    Partial Public Class cCaseType
        Private _Divisions As cDivisions
        ''' <summary>The case type's divisions.</summary>
        Public ReadOnly Property Divisions As cDivisions
            Get
                Return ChildList(_Divisions, Me)
            End Get
        End Property
    End Class

    Partial Public Class cPartyJudge
        Private _Divisions As cDivisions
        ''' <summary>The divisions the judge sits in (tblDivisionJudge).</summary>
        Public ReadOnly Property Divisions As cDivisions
            Get
                If _Divisions Is Nothing Then
                    _Divisions = New cDivisions(DB(_DB))
                    If Not IsNew Then _Divisions.LoadBySQL("SELECT d.* FROM tblDivision d INNER JOIN tblDivisionJudge dj ON dj.DivisionID = d.DivisionID WHERE dj.JudgeID = @JudgeID ORDER BY d.DivisionName", DB(_DB).Param("@JudgeID", ID))
                End If
                Return _Divisions
            End Get
        End Property
    End Class

End Namespace
