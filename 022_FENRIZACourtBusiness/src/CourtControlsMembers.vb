' Members that the court controls (017_FENRIZACourtCourtControls) call on the business objects:
' holidays and the due-date calculation, zip code checks, template and field default edits,
' lookup texts, the touch screens' display orders, and the global lists by table with a party type.
Namespace FENRIZA.Court.Business

    ''' <summary>A court holiday (tblHoliday): due dates that fall on one move to the next day.</summary>
    <FENRIZATableInfo("tblHoliday")>
    Partial Public Class cHoliday
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' CourtDataLayer.CreateInstance looks for exactly this (database, globals) constructor.
        ''' CreateClassByName and CreateClassByTableName therefore make holidays with the data
        ''' layer's database and Globals. GlobalClass is the shared member that cHolidays reaches as
        ''' FENRIZABaseClassItem.GlobalClass, so setting it here switches the globals of every item.
        ''' Passing Nothing leaves the earlier value in place.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        <DBColumn("datetime")>
        Public Overridable Property HolidayDate As Date
            Get
                Return CDateFromObj(GetValue("HolidayDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is how callers mean "no date". It is stored as Nothing rather than
                ' as year 1, which a SQL Server datetime column cannot hold because its range
                ' starts in 1753.
                SetValue("HolidayDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property
    End Class

    Partial Public Class cHolidays
        Inherits FENRIZABaseClassCollection(Of cHoliday)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The collection keeps the database in its own _DB field. The optional globals go to
            ' the same shared GlobalClass as in cHoliday's constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>The holiday on that day; Nothing if the day is none.</summary>
        Public Function GetByHolidayDate(ByVal pDate As Date) As cHoliday
            ' Only the calendar day is compared, so a holiday stored as 25 Dec 00:00 matches a due
            ' date of 25 Dec 14:30. With two rows for one day, the first in list order is
            ' returned. Each call is a linear scan of the loaded list.
            Return Me.FirstOrDefault(Function(h) h.HolidayDate.Date = pDate.Date)
        End Function
    End Class

    Partial Public Class cGlobal
        Public ReadOnly Property Holidays As cHolidays
            Get
                ' CalculateDueDate reads this property once for every day it tests, so the list it
                ' returns decides which days count as holidays.
                Return GetGlobalCollection(Of cHolidays)()
            End Get
        End Property

        ''' <summary>True when a loaded field default has unsaved changes.</summary>
        Public Function FieldDefaults_IsDirty() As Boolean
            ' Only field defaults already in the FieldDefaults list are checked. Any stops at the
            ' first dirty one.
            Return FieldDefaults.Any(Function(f) f.IsDirty)
        End Function

        Public Sub FieldDefaults_Save()
            ' Saves the whole FieldDefaults collection, not only the item a screen edited;
            ' FieldDefaults_IsDirty tells a caller whether there is anything to save.
            FieldDefaults.Save()
        End Sub

        ''' <summary>
        ''' The global list of the table; for tblParty the list of that party type (users, judges,
        ''' officers, agencies, attorneys), for tblLookup with a group a copy of that group's lookups.
        ''' </summary>
        Public Function GetGlobalFromTableName(ByVal pTableName As String, ByVal pSubType As String, ByVal pLookupGroup As String, ByVal pCourtTypeCode As String) As IPTGBaseClassCollection
            ' Nothing becomes "", and the name is trimmed and lowercased, so " TBLPARTY" matches
            ' "tblparty".
            Select Case If(pTableName, "").Trim.ToLower
                Case "tblparty"
                    ' The party type matches in the same trimmed, case-free way; several spellings
                    ' lead to each list. An unknown or empty subtype matches no Case and drops to
                    ' the one-argument overload at the end.
                    Select Case If(pSubType, "").Trim.ToLower
                        Case "user", "users" : Return PartyUsers
                        Case "judge", "judges", "jdg" : Return PartyJudges
                        Case "officer", "officers" : Return PartyOfficers
                        Case "agency", "agencies", "agcy" : Return PartyAgencies
                        Case "attorney", "attorneys" : Return PartyAttorneys
                    End Select
                Case "tbllookup"
                    If If(pLookupGroup, "").Trim <> "" Then
                        ' The group and the court type code are joined into one group name. For
                        ' example, group "Plea" with court type "TR" looks up "PleaTR".
                        Dim lLookups As cLookups = Lookups.GetLookups(pLookupGroup & If(pCourtTypeCode, ""))
                        ' When the court-specific group is empty and a court type was given, the
                        ' plain group ("Plea") is used instead. A group that is still empty is
                        ' returned as an empty list.
                        If lLookups.Count = 0 AndAlso If(pCourtTypeCode, "") <> "" Then lLookups = Lookups.GetLookups(pLookupGroup)
                        ' The flag marks the list as a copy made for this call, which its user
                        ' disposes of, unlike the global Lookups.
                        lLookups.DisposeMeBecauseIAmACopyOfAcGlobalCollection = True
                        Return lLookups
                    End If
                    ' Without a group the whole global Lookups list is returned; it carries no
                    ' disposal flag.
                    Return Lookups
            End Select
            ' Every other table, and tblParty with an unrecognised subtype, goes to the
            ' one-argument overload.
            Return GetGlobalFromTableName(pTableName)
        End Function
    End Class

    Partial Public Class cCaseFee
        ''' <summary>
        ''' The day pDays after pStart; with weekends (pExcludeWeekends 1 or 2) or holidays
        ''' (pExcludeHolidays 1 or 2) excluded, a due date on one moves on to the next day that is neither.
        ''' </summary>
        Public Shared Function CalculateDueDate(ByVal pStart As Date, ByVal pDays As Integer, ByVal pGlobals As cGlobal, ByVal pExcludeHolidays As Integer, ByVal pExcludeWeekends As Integer) As Date
            ' The start's time of day is kept. pDays may be zero or negative, but any later
            ' adjustment only moves the date forward.
            Dim lDue As Date = pStart.AddDays(pDays)
            ' Only the values 1 and 2 switch a rule on; 0 or any other number leaves weekends as
            ' ordinary days.
            Dim lWeekends As Boolean = pExcludeWeekends = 1 OrElse pExcludeWeekends = 2
            ' Without globals there is no holiday list, so holidays are not skipped even when
            ' asked for.
            Dim lHolidays As Boolean = (pExcludeHolidays = 1 OrElse pExcludeHolidays = 2) AndAlso pGlobals IsNot Nothing
            ' The loop repeats until a day passes both tests. Example: start Thursday, pDays 2,
            ' lands on Saturday. With weekends excluded it moves to Sunday, then Monday. If Monday
            ' is a holiday and holidays are excluded, Tuesday is returned.
            Do While (lWeekends AndAlso (lDue.DayOfWeek = DayOfWeek.Saturday OrElse lDue.DayOfWeek = DayOfWeek.Sunday)) OrElse
                     (lHolidays AndAlso pGlobals.Holidays.GetByHolidayDate(lDue) IsNot Nothing)
                lDue = lDue.AddDays(1)
            Loop
            Return lDue
        End Function
    End Class

    Partial Public Class cZipCode
        ''' <summary>True when tblZipCode holds that zip code, city and state.</summary>
        Public Function Exists(ByVal pZipCode As String, ByVal pCity As String, ByVal pState As String) As Boolean
            ' All three values are bound as parameters, and all three must match on one row.
            ' Whether case and trailing spaces matter depends on the database's collation.
            Dim lCommand As System.Data.Common.DbCommand = _DB.GetCommand("SELECT COUNT(*) FROM tblZipCode WHERE ZipCode = @ZipCode AND City = @City AND State = @State")
            lCommand.Parameters.Add(_DB.Param("@ZipCode", pZipCode))
            lCommand.Parameters.Add(_DB.Param("@City", pCity))
            lCommand.Parameters.Add(_DB.Param("@State", pState))
            ' CIntFromObj turns the COUNT(*) scalar into an integer; any row at all gives True.
            Return CIntFromObj(_DB.ExecuteScalar(lCommand)) > 0
        End Function
    End Class

    Partial Public Class cQueryField
        ''' <summary>Nothing while no value is stored, as the query grid and the query's text expect of an unanswered field.</summary>
        Public Overrides Property FieldValue As String
            Get
                Dim lValue As Object = GetValue("FieldValue")
                ' A missing value and a DBNull both come back as Nothing rather than "". The query
                ' grid and the query text rely on that to see an unanswered field.
                Return If(lValue Is Nothing OrElse TypeOf lValue Is DBNull, Nothing, CStr(lValue))
            End Get
            Set(ByVal value As String)
                ' Writing goes through the base property, so only reading is changed.
                MyBase.FieldValue = value
            End Set
        End Property
    End Class

    Partial Public Class cTemplate
        ''' <summary>A changed, added or removed template object leaves its template with changes to save.</summary>
        Private Sub TemplateObjectChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles MyBase.ChildChanged
            ' Handles MyBase.ChildChanged, so every change event a child template object raises
            ' marks the template dirty. Revert or a save is then needed to clear it.
            IsDirty = True
        End Sub
    End Class

    Partial Public Class cCourtType
        Private _DocketGroups As cDocketGroups

        ''' <summary>The court type's docket groups, which a docket entry names by code.</summary>
        <ForeignKeyTable("tblDocketGroup")>
        Public ReadOnly Property DocketGroups As cDocketGroups
            Get
                ' ChildList is given the backing field and this court type as the parent of the
                ' docket groups.
                Return ChildList(_DocketGroups, Me)
            End Get
        End Property
    End Class

    Partial Public Class cDocketGroup
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Code As String
            Get
                Return CStrFromObj(GetValue("Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Code", value)
            End Set
        End Property
    End Class

    Partial Public Class cDocketGroups
        Inherits FENRIZABaseClassCollection(Of cDocketGroup)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

        Public Function GetByCode(ByVal pCode As String) As cDocketGroup
            ' Both codes are trimmed and compared without case, and Nothing counts as "". " cr"
            ' finds "CR", and a Nothing pCode finds a group whose code is empty. The first match
            ' in list order wins.
            Return Me.FirstOrDefault(Function(g) String.Equals(If(g.Code, "").Trim, If(pCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cDocketGroupDocketCode
        <DBColumn("int")>
        Public Overridable Property Sequence As Integer
            Get
                Return CIntFromObj(GetValue("Sequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Sequence", value)
            End Set
        End Property
    End Class

    Partial Public Class cDocketGroupDocketCodes
        ''' <summary>The group's docket code that comes first; Nothing for an empty group.</summary>
        Public Function GetFirstInSequence() As cDocketGroupDocketCode
            ' LINQ's OrderBy is stable, so docket codes with the same Sequence keep their list
            ' order. The earliest-listed one among the lowest Sequence is returned.
            Return Me.OrderBy(Function(d) d.Sequence).FirstOrDefault
        End Function
    End Class

    Partial Public Class cAbbreviations
        ''' <summary>True when the abbreviation is on the list, in any case.</summary>
        Public Function ContainsKey(ByVal pAbbreviation As String) As Boolean
            ' The same trimming and case-free match as GetByCode. A Nothing abbreviation counts as
            ' "" and so matches an empty entry.
            Return Me.Any(Function(a) String.Equals(If(a.Abbreviation, "").Trim, If(pAbbreviation, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cTemplate
        <DBColumn("nvarchar")>
        Public Overridable Property TemplateGroup As String
            Get
                Return CStrFromObj(GetValue("TemplateGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("TemplateGroup", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' As with HolidayDate, Date.MinValue is stored as no value.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue rule as CreateDate.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cLookup
        ''' <summary>"Code - Description", as the touch buttons and lookup combos show a lookup.</summary>
        Public ReadOnly Property Summary As String
            Get
                ' VB's & treats Nothing as "", so a lookup without a description shows as "ABC -
                ' ".
                Return Code & " - " & Description
            End Get
        End Property
    End Class

    Partial Public Class cLookups
        ''' <summary>Set on a copy of part of a global list, which its user disposes of.</summary>
        Public Property DisposeMeBecauseIAmACopyOfAcGlobalCollection As Boolean
    End Class

    Partial Public Class cFee
        <DBColumn("bit")>
        Public Overridable Property ICPEnabled As Boolean
            Get
                Return CBoolFromObj(GetValue("ICPEnabled"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ICPEnabled", value)
            End Set
        End Property
    End Class

    Partial Public Class cFeeGroups
        ''' <summary>The fee groups that hold fees of the court type (tblFeeGroupFee).</summary>
        Public Function GetByCourtType(ByVal pCourtType As cCourtType) As cFeeGroups
            ' The result is a new collection, separate from this one, that shares its database.
            Dim lResult As New cFeeGroups With {._DB = _DB}
            ' No court type gives an empty list, not every fee group.
            If pCourtType Is Nothing Then Return lResult
            ' A group is loaded when at least one of its fees has the court type's ID. Because of
            ' IN, a group with several such fees still appears once.
            lResult.LoadBySQL("SELECT * FROM tblFeeGroup WHERE FeeGroupID IN (SELECT gf.FeeGroupID FROM tblFeeGroupFee gf JOIN tblFee f ON f.FeeID = gf.FeeID WHERE f.CourtTypeID = @CourtTypeID)", _DB.Param("@CourtTypeID", pCourtType.ID))
            Return lResult
        End Function
    End Class

    Partial Public Class cCounty
        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtTypeQuery
        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property
    End Class

    Partial Public Class cSentenceTemplate
        <DBColumn("nvarchar")>
        Public Overridable Property TemplateName As String
            Get
                Return CStrFromObj(GetValue("TemplateName"))
            End Get
            Set(ByVal value As String)
                SetValue("TemplateName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property
    End Class

    Partial Public Class cFieldDefault
        <DBColumn("nvarchar")>
        Public Overridable Property LookupValueField As String
            Get
                Return CStrFromObj(GetValue("LookupValueField"))
            End Get
            Set(ByVal value As String)
                SetValue("LookupValueField", value)
            End Set
        End Property

        ''' <summary>The fields that the lookup dialog searches: its display and description fields.</summary>
        Public Function LookupFields() As List(Of String)
            ' The display field comes first, then the description field. Nothing and "" are
            ' dropped, so the list has zero, one or two names.
            Return New String() {LookupDisplayField, LookupDescriptionField}.Where(Function(s) Not String.IsNullOrEmpty(s)).ToList
        End Function
    End Class

    Partial Public Class cTemplateObject
        ''' <summary>The field of the display class whose text a row shows: the display description field.</summary>
        Public Property DisplayFieldName As String
            Get
                ' Another name for DisplayDescriptionField; both read and write the same stored
                ' value.
                Return DisplayDescriptionField
            End Get
            Set(ByVal value As String)
                DisplayDescriptionField = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RowStyle As String
            Get
                Return CStrFromObj(GetValue("RowStyle"))
            End Get
            Set(ByVal value As String)
                SetValue("RowStyle", value)
            End Set
        End Property

        ''' <summary>The lookup columns of the field default of this object's field.</summary>
        Public ReadOnly Property LookupColumns As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' The field default is found by this object's table and field name. Globals that
                ' are missing or not a cGlobal give Nothing.
                Dim lDefault As cFieldDefault = If(lGlobals Is Nothing, Nothing, lGlobals.FieldDefaults_GetByTableNameFieldName(FieldTableName, FieldName))
                ' An object with no matching field default has "" as its lookup columns.
                Return If(lDefault Is Nothing, "", lDefault.LookupColumns)
            End Get
        End Property
    End Class

    Partial Public Class cTemplateObjects
        Public ReadOnly Property ParentTemplate As cTemplate
            Get
                ' Nothing when the collection has no parent or its parent is not a template.
                Return TryCast(ParentItem, cTemplate)
            End Get
        End Property
    End Class

    Partial Public Class cCase
        ''' <summary>The code of the case's court type.</summary>
        Public ReadOnly Property CourtTypeCode As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' Court types are searched by ID in the global list. A case whose CourtTypeID
                ' matches none, or missing globals, gives "".
                Dim lType As cCourtType = If(lGlobals Is Nothing, Nothing, lGlobals.CourtTypes.FirstOrDefault(Function(c) c.ID = CourtTypeID))
                Return If(lType Is Nothing, "", lType.CourtTypeCode)
            End Get
        End Property
    End Class

    Partial Public Class cSentenceTemplate
        <DBColumn("int")>
        Public Overridable Property StatuteID As Integer
            Get
                Return CIntFromObj(GetValue("StatuteID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StatuteID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property JudgeID As Integer
            Get
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCourtTypeQuery
        <DBColumn("bit")>
        Public Overridable Property ShowInCourt As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowInCourt"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowInCourt", value)
            End Set
        End Property
    End Class

    Partial Public Class cFeeGroup
        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property
    End Class

    Partial Public Class cTemplate
        ''' <summary>Drops unsaved changes: the stored row is read again.</summary>
        Public Sub Revert()
            ' Reloading the stored row by ID discards edits. A new template has no stored row, so
            ' it keeps its changes.
            If Not IsNew Then Load(ID)
        End Sub
    End Class

    Partial Public Class cCaseChargeSentenceProvisions
        ''' <summary>Makes the charge's sentence provisions the codes given (the keys of pValues).</summary>
        Public Sub EditSentenceProvisions(ByVal pValues As System.Collections.Specialized.NameValueCollection)
            ' Only the keys of pValues are used as codes; their values are ignored.
            CodeListEdits.EditCodes(Me, "SentenceProvision", pValues)
        End Sub
    End Class

    Partial Public Class cCaseChargeSpecialSentenceProvisions
        Public Sub EditSpecialSentenceProvisions(ByVal pValues As System.Collections.Specialized.NameValueCollection)
            CodeListEdits.EditCodes(Me, "SpecialSentenceProvision", pValues)
        End Sub
    End Class

    Partial Public Class cCaseChargeProbationConditions
        Public Sub EditProbationConditions(ByVal pValues As System.Collections.Specialized.NameValueCollection)
            CodeListEdits.EditCodes(Me, "ProbationConditionCode", pValues)
        End Sub
    End Class

    Friend Module CodeListEdits
        ''' <summary>Deletes the items whose code is not among pValues' keys, adds one for each new key, and saves.</summary>
        Friend Sub EditCodes(Of T As {FENRIZABaseClassItem, New})(ByVal pList As FENRIZABaseClassCollection(Of T), ByVal pField As String, ByVal pValues As System.Collections.Specialized.NameValueCollection)
            ' A NameValueCollection holds each key once, so repeated codes in the input become
            ' one.
            Dim lCodes As New List(Of String)(pValues.AllKeys)
            ' The loop runs over a copy, so deleting items from pList inside it does not disturb
            ' the enumeration.
            For Each lItem As T In pList.ToList
                Dim lCode As String = CStrFromObj(lItem.FieldByName(pField))
                ' A kept code is taken off lCodes, so afterwards only new codes remain. The
                ' comparison is case-sensitive. A second item with the same code is deleted,
                ' because its code was already taken off. Example: items A, A, B with keys A, C
                ' keeps the first A, deletes the second A and B, and adds C.
                If lCodes.Contains(lCode) Then lCodes.Remove(lCode) Else lItem.Delete(False)
            Next
            For Each lCode As String In lCodes
                ' The New constraint on T is what allows an empty item to be made here.
                Dim lNew As New T
                ' The new item uses the list's database so that the single Save writes it there.
                lNew._DB = pList._DB
                lNew.FieldByName(pField) = lCode
                pList.Add(lNew)
            Next
            ' One Save writes both the deletions and the additions made above.
            pList.Save()
        End Sub
    End Module


End Namespace
