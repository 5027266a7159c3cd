' Docket, scan batch and storage rules the screens call: dockets made from a code's text
' over the object that changed, hiding, icons and reports of dockets; the batch's next queue and
' summary; the rights of a stored item's type.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseDockets

        ''' <summary>
        ''' A docket of the code for a change of the source object's property (e.g. an amount
        ''' received): dated now, its text the code's text filled from the source ([PropertyName]
        ''' standing for the property's name), filed under the source and stored.
        ''' </summary>
        Public Function AddDocketCodeWithParseComplete(ByVal pDocketCode As cDocketCode, ByVal pPropertyName As String, ByVal pCase As cCase, ByVal pSource As FENRIZABaseClassItem) As cCaseDocket
            Dim lText As String = If(pDocketCode.DocketText, "").Replace("[PropertyName]", If(pPropertyName, ""))
            pDocketCode.Parser.Text = lText
            pDocketCode.Parser.OwnerObject = If(CObj(pSource), pCase)
            Dim lDocket As cCaseDocket = AddCaseDocket(_DB.GetCurrentDateTime, pDocketCode.DocketCodeID, pDocketCode.Parser.Run())
            If pCase IsNot Nothing Then lDocket.CaseID = pCase.CaseID
            If pSource IsNot Nothing Then
                lDocket.SourceTableName = pSource.GetTableName
                lDocket.SourceTableID = pSource.ID
            End If
            lDocket.HideCode = pDocketCode.DefaultHideCode
            lDocket.Save()
            Return lDocket
        End Function

        ''' <summary>A docket of the code on that date, its text filled from the object (a party, else the case).</summary>
        Public Function AddDocketCodeWithParse(ByVal pDocketCodeID As Integer, ByVal pDate As Date, ByVal pObject As Object) As cCaseDocket
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            Dim lCode As cDocketCode = If(lGlobals Is Nothing, Nothing, lGlobals.DocketCodes.GetByID(pDocketCodeID))
            Dim lText As String = If(lCode Is Nothing, "", lCode.Parse(If(pObject, CObj(ParentCase))))
            Dim lDocket As cCaseDocket = AddCaseDocket(pDate, pDocketCodeID, lText)
            If lCode IsNot Nothing Then lDocket.HideCode = lCode.DefaultHideCode
            Return lDocket
        End Function

    End Class

    Partial Public Class cCaseDocket

        <DBColumn("int")>
        Public Property QueryID As Integer
            Get
                Return CIntFromObj(GetValue("QueryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QueryID", value)
            End Set
        End Property

        ''' <summary>The docket's text as a description: its code's description, then its text.</summary>
        Public ReadOnly Property DocketDescription As String
            Get
                Dim lCode As cDocketCode = DocketCodeObject
                Return If(lCode Is Nothing, If(DocketText, ""), (lCode.Description & " " & DocketText).Trim)
            End Get
        End Property

        ''' <summary>Whether a report (query) made the docket's document.</summary>
        Public ReadOnly Property HasReport As Boolean
            Get
                Return QueryID > 0
            End Get
        End Property

        Public Sub ApplyHideCode(ByVal pHideCode As Integer)
            HideCode = pHideCode
            If Not IsNew Then Save()
        End Sub

        Public Sub UpdateDocketIcon()
            SetDocketIcon()
        End Sub

        ''' <summary>Reads the docket's documents again from the database.</summary>
        Public Sub ReloadDocuments()
            If Not IsNew Then Documents.Refresh()
        End Sub

    End Class

    Partial Public Class cScanBatch

        ''' <summary>The queue type after the given one in the batch type's sequence; Nothing after the last.</summary>
        Public Function GetNextQueueType(ByVal pCurrent As cScanBatchQueueType) As cScanBatchQueueType
            Return If(ScanBatchType Is Nothing, Nothing, ScanBatchType.ScanBatchQueueTypes.GetNextQueueTypeInSequence(pCurrent))
        End Function

        ''' <summary>"Finalized by login on date", or "" when the batch is not finalized.</summary>
        Public Function CompleteText() As String
            If FinalizeByUserID <= 0 OrElse FinalizeDate = Date.MinValue Then Return ""
            Return "Finalized by " & GetFinalizedByForScanBatch(ScanBatchID, _DB) & " on " & FinalizeDate.ToString("g")
        End Function

        ''' <summary>The login of the user who finalized the batch; "" when it is not finalized.</summary>
        Public Shared Function GetFinalizedByForScanBatch(ByVal pScanBatchID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Return CStrFromObj(Scalar(DB(pDB), "SELECT p.UserLogin FROM tblScanBatch b INNER JOIN tblParty p ON p.PartyID = b.FinalizeByUserID WHERE b.ScanBatchID = @ID", "@ID", pScanBatchID))
        End Function

        ''' <summary>How many of the batch's dockets are filed on a case.</summary>
        Public Function CountOfCaseDocketsAssignedToCase() As Integer
            If IsNew Then Return 0
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblCaseDocket WHERE ScanBatchID = @ID AND CaseID > 0", "@ID", ScanBatchID))
        End Function

    End Class

    Partial Public Class cStorageItemType
        <DBColumn("nvarchar")>
        Public Property CheckinRightName As String
            Get
                Return CStrFromObj(GetValue("CheckinRightName"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckinRightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CheckoutRightName As String
            Get
                Return CStrFromObj(GetValue("CheckoutRightName"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckoutRightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property TransferRightName As String
            Get
                Return CStrFromObj(GetValue("TransferRightName"))
            End Get
            Set(ByVal value As String)
                SetValue("TransferRightName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property SetHomeLocRightName As String
            Get
                Return CStrFromObj(GetValue("SetHomeLocRightName"))
            End Get
            Set(ByVal value As String)
                SetValue("SetHomeLocRightName", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CheckCourtTypeAccess As Boolean
            Get
                Return CBoolFromObj(GetValue("CheckCourtTypeAccess"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CheckCourtTypeAccess", value)
            End Set
        End Property

    End Class

End Namespace
