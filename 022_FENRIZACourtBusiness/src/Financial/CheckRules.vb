' What the check screens ask of a check: posting it as printed with the next number of its
' account's sequence, an image of it kept with its documents, its details for the grid, and its
' print approvals (the account's levels, the next one it waits for, its history and status).
Imports System.Drawing
Namespace FENRIZA.Court.Business

    Partial Public Class cCheck

        ''' <summary>A check that is not void.</summary>
        Public ReadOnly Property Valid As Boolean
            Get
                Return Status <> eCheckStatus.Void AndAlso VoidDate = Date.MinValue
            End Get
        End Property

        Private ReadOnly Property Account As cCheckAccount
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.CheckAccounts.GetByID(CheckAccountID))
            End Get
        End Property

        ''' <summary>
        ''' Posts the check as printed: it takes the next number of its account's sequence when it
        ''' has none, and is dated now. pQueryID is set to the account's check report.
        ''' </summary>
        Public Shared Function PostCheck(ByVal pCheck As cCheck, ByRef pQueryID As Integer) As Boolean
            Dim lAccount As cCheckAccount = pCheck.Account
            If lAccount Is Nothing OrElse Not pCheck.Valid Then Return False
            pQueryID = lAccount.ReportID
            Dim lDB As FENRIZADataBase = pCheck._DB
            If String.IsNullOrWhiteSpace(pCheck.CheckNumber) OrElse pCheck.CheckNumber = "0" Then
                lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblSequenceNumber SET SequenceNumber = ISNULL(SequenceNumber, 0) + 1 WHERE SequenceNumberID = @ID", "@ID", lAccount.SequenceID))
                pCheck.CheckNumber = CStrFromObj(Scalar(lDB, "SELECT SequenceNumber FROM tblSequenceNumber WHERE SequenceNumberID = @ID", "@ID", lAccount.SequenceID))
            End If
            pCheck.Status = eCheckStatus.Printed
            pCheck.CheckDate = lDB.GetCurrentDateTime
            pCheck.Save()
            Return True
        End Function

        ''' <summary>Draws the check (payee, address, amount, number, date) and keeps the picture with its documents, in the background.</summary>
        Public Function CreateCheckImageASync() As Task
            Dim lText As String = String.Format("Check {0}   {1:d}{2}{2}Pay to:{2}{3}{2}{2}Amount: {4:C2}{2}{5}", CheckNumberString, CheckDate, vbCrLf, DisplayAddress, CheckAmount, Description)
            Dim lCheckID As Integer = CheckID
            Dim lDB As FENRIZADataBase = _DB
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            Return Task.Run(Sub()
                                Using lBitmap As New Bitmap(850, 350), lGraphics As Graphics = Graphics.FromImage(lBitmap), lFont As New Font(FontFamily.GenericSansSerif, 14)
                                    lGraphics.Clear(Color.White)
                                    lGraphics.DrawRectangle(Pens.Black, 4, 4, 841, 341)
                                    lGraphics.DrawString(lText, lFont, Brushes.Black, 20, 20)
                                    Using lStream As New IO.MemoryStream, lDocument As New cDocument(lDB, lGlobals)
                                        lBitmap.Save(lStream, Imaging.ImageFormat.Png)
                                        lStream.Position = 0
                                        lDocument.SourceTableName = "tblCheck"
                                        lDocument.SourceTableID = lCheckID
                                        lDocument.DocumentExtension = "png"
                                        lDocument.DocumentSequence = 1
                                        lDocument.Save()
                                        lDocument.SaveImage(lStream, True, 1, True, "", True, True)
                                        lDocument.Save()
                                    End Using
                                End Using
                            End Sub)
        End Function

        ''' <summary>The check's valid details with their case, bond, docket and foreclosure file number.</summary>
        Public Function LoadDetailsForCheck() As DataTable
            Return Table(_DB, "SELECT c.CaseNumber, b.BondNumber, d.PONumber AS InvoiceNumber, d.NetAmount, d.Description, dc.DocketText AS CaseDocket, d.CaseDocketID, d.PermanentVendorID, f.AttorneyFileNumber " &
                "FROM tblCheckDetail d LEFT JOIN tblCase c ON c.CaseID = d.CaseID LEFT JOIN tblCaseBond b ON b.CaseBondID = d.BondID " &
                "LEFT JOIN tblCaseDocket dc ON dc.CaseDocketID = d.CaseDocketID LEFT JOIN tblCaseForeclosure f ON f.CaseID = d.CaseID " &
                "WHERE d.CheckID = @CheckID AND (d.Valid IS NULL OR d.Valid = 1) ORDER BY d.CheckDetailID", "@CheckID", CheckID)
        End Function

#Region "Print approval"
        ''' <summary>The approval levels the check's account requires, by level (pSort "ASC" or "DESC").</summary>
        Public Function LoadRequiredCheckAccountApprovalLevels(Optional ByVal pSort As String = "ASC") As cCheckAccountApprovalLevels
            Dim lLevels As New cCheckAccountApprovalLevels(_DB)
            Dim lSorted As IEnumerable(Of cCheckAccountApprovalLevel) = TryCast(GlobalClass, cGlobal).CheckAccountApprovalLevels.Where(Function(l) l.CheckAccountID = CheckAccountID)
            lSorted = If(String.Equals(pSort, "DESC", StringComparison.OrdinalIgnoreCase), lSorted.OrderByDescending(Function(l) l.ApprovalLevel), lSorted.OrderBy(Function(l) l.ApprovalLevel))
            For Each lLevel As cCheckAccountApprovalLevel In lSorted.ToList
                lLevels.Add(lLevel)
            Next
            Return lLevels
        End Function

        ''' <summary>The first of the account's levels (in pSort order) that has not approved the check; Nothing when all have.</summary>
        Public Function LoadNextCheckAccountApprovalLevel(Optional ByVal pSort As String = "ASC") As cCheckAccountApprovalLevel
            Dim lApproved As List(Of Integer) = Table(_DB, "SELECT CheckAccountApprovalLevelID FROM tblCheckApproval WHERE CheckID = @CheckID AND Status = 'ACCEPT'", "@CheckID", CheckID).
                Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
            Return LoadRequiredCheckAccountApprovalLevels(pSort).FirstOrDefault(Function(l) Not lApproved.Contains(l.CheckAccountApprovalLevelID))
        End Function

        ''' <summary>The status of the check's last approval entry ("" when none).</summary>
        Public Function LoadLastCheckApprovalStatus() As String
            Return CStrFromObj(Scalar(_DB, "SELECT TOP 1 Status FROM tblCheckApproval WHERE CheckID = @CheckID ORDER BY CheckApprovalID DESC", "@CheckID", CheckID))
        End Function

        ''' <summary>The check's approval entries: date, level, user, status, whether it was then ready to print, comment.</summary>
        Public Function LoadPrintApprovalHistory() As DataTable
            Dim lRows As DataTable = Table(_DB, "SELECT a.CreateDate, a.CreateByUserID, a.Status, a.Comment, l.ApprovalLevelText, cal.ApprovalLevel FROM tblCheckApproval a " &
                "LEFT JOIN tblCheckAccountApprovalLevel cal ON cal.CheckAccountApprovalLevelID = a.CheckAccountApprovalLevelID LEFT JOIN tblApprovalLevel l ON l.ApprovalLevelID = cal.ApprovalLevelID " &
                "WHERE a.CheckID = @CheckID ORDER BY a.CheckApprovalID", "@CheckID", CheckID)
            Dim lTop As Integer = LoadRequiredCheckAccountApprovalLevels("DESC").Select(Function(l) l.ApprovalLevel).DefaultIfEmpty(0).First
            Dim lHistory As New DataTable
            For Each lName As String In {"Date", "Stage", "User", "Status", "ReadyToPrint", "Comment"}
                lHistory.Columns.Add(lName, GetType(String))
            Next
            For Each lRow As DataRow In lRows.Rows
                Dim lStatus As String = CStrFromObj(lRow("Status"))
                Dim lPartyID As Integer = CIntFromObj(lRow("CreateByUserID"))
                lHistory.Rows.Add(CDateFromObj(lRow("CreateDate")).ToString("g"), CStrFromObj(lRow("ApprovalLevelText")), If(lPartyID > 0, cParty.GetPartyDisplayName(lPartyID, _DB), ""),
                    lStatus, If(String.Equals(lStatus, "ACCEPT", StringComparison.OrdinalIgnoreCase) AndAlso CIntFromObj(lRow("ApprovalLevel")) >= lTop, "Yes", "No"), CStrFromObj(lRow("Comment")))
            Next
            Return lHistory
        End Function

        ''' <summary>The check's status (VOID once it has a void date); a pending check of an account that requires print approval names the level it waits for.</summary>
        Public ReadOnly Property StatusWithPrintApproval As String
            Get
                Dim lStatus As String = [Enum].GetName(GetType(eCheckStatus), If(VoidDate = Date.MinValue, Status, eCheckStatus.Void))
                lStatus = If(lStatus, "").ToUpper
                Dim lAccount As cCheckAccount = Account
                If lStatus <> "PENDING" OrElse lAccount Is Nothing OrElse Not lAccount.RequirePrintApproval Then Return lStatus
                Dim lNext As cCheckAccountApprovalLevel = LoadNextCheckAccountApprovalLevel()
                Return If(lNext Is Nothing, lStatus, lStatus & " LEVEL " & lNext.ApprovalLevel)
            End Get
        End Property
#End Region

    End Class

    Partial Public Class cChecks

        ''' <summary>Clears the numbers of the checks whose account's sequence must be started by hand, so a reprint numbers them anew.</summary>
        Public Sub RemoveCheckNumberIfRequireFirstSequence()
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Exit Sub
            For Each lCheck As cCheck In Me
                Dim lAccount As cCheckAccount = lGlobals.CheckAccounts.GetByID(lCheck.CheckAccountID)
                Dim lSequence As cSequenceNumber = If(lAccount Is Nothing, Nothing, lGlobals.SequenceNumbers.GetByID(lAccount.SequenceID))
                If lSequence IsNot Nothing AndAlso lSequence.RequireFirstSequence Then lCheck.CheckNumber = ""
            Next
        End Sub

    End Class

    ''' <summary>An approval entry is dated and signed by who made it when it is stored.</summary>
    Partial Public Class cCheckApproval
        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCheckDetails
        Public Function ByIndex(ByVal pIndex As Integer) As cCheckDetail
            Return Items(pIndex)
        End Function
    End Class

End Namespace
