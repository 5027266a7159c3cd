' The audit screens' history of a record (tblAudit, one row a changed field), the e-mail
' screen's mail server settings and sending, and a court type presentation's sentencing screen.
Imports System.Net
Imports System.Net.Mail
Namespace FENRIZA.Court.Business

    ''' <summary>The mail server the program sends through, from the settings (SmtpHost, SmtpPort, ...).</summary>
    Public Class SMTPConfig
        Public Property SmtpHost As String = ""
        Public Property SmtpPort As Integer = 25
        Public Property SmtpUser As String = ""
        Public Property SmtpPassword As String = ""
        Public Property SmtpDomain As String = ""
        Public Property SmtpEnableSsl As Boolean

        ''' <summary>A server is named and its port is a port.</summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                Return Not String.IsNullOrWhiteSpace(SmtpHost) AndAlso SmtpPort > 0 AndAlso SmtpPort < 65536
            End Get
        End Property
    End Class

    Partial Public Class cGlobal

        Public Function GetSMTPConfig() As SMTPConfig
            Dim lPort As Integer = CIntFromObj(Settings.GetSettingValue("SmtpPort"))
            Return New SMTPConfig With {.SmtpHost = CStrFromObj(Settings.GetSettingValue("SmtpHost")), .SmtpPort = If(lPort > 0, lPort, 25),
                .SmtpUser = CStrFromObj(Settings.GetSettingValue("SmtpUser")), .SmtpPassword = CStrFromObj(Settings.GetSettingValue("SmtpPassword")),
                .SmtpDomain = CStrFromObj(Settings.GetSettingValue("SmtpDomain")), .SmtpEnableSsl = CBoolFromObj(Settings.GetSettingValue("SmtpEnableSsl"))}
        End Function

        ''' <summary>Sends an HTML mail through the server (signing in when a user is given).</summary>
        Public Shared Sub SendEmailUsingSMTP2(ByVal pHost As String, ByVal pPort As Integer, ByVal pUser As String, ByVal pPassword As String, ByVal pDomain As String,
                                              ByVal pFrom As MailAddress, ByVal pTo As MailAddressCollection, ByVal pBcc As MailAddressCollection, ByVal pSubject As String, ByVal pBody As String,
                                              ByVal pAttachments As List(Of Attachment), ByVal pCc As MailAddressCollection, ByVal pEnableSsl As Boolean)
            Using lMessage As New MailMessage With {.From = pFrom, .Subject = pSubject, .Body = pBody, .IsBodyHtml = True}
                For Each lList As Tuple(Of MailAddressCollection, MailAddressCollection) In {Tuple.Create(pTo, lMessage.To), Tuple.Create(pCc, lMessage.CC), Tuple.Create(pBcc, lMessage.Bcc)}
                    If lList.Item1 IsNot Nothing Then
                        For Each lAddress As MailAddress In lList.Item1
                            lList.Item2.Add(lAddress)
                        Next
                    End If
                Next
                If pAttachments IsNot Nothing Then
                    For Each lAttachment As Attachment In pAttachments
                        lMessage.Attachments.Add(lAttachment)
                    Next
                End If
                Using lClient As New SmtpClient(pHost, pPort) With {.EnableSsl = pEnableSsl}
                    If Not String.IsNullOrEmpty(pUser) Then lClient.Credentials = New NetworkCredential(pUser, pPassword, pDomain)
                    lClient.Send(lMessage)
                End Using
                lMessage.Attachments.Clear()
            End Using
        End Sub

#Region "Audit"
        ''' <summary>The value as the audit screens show it: a party's name for a party or user field, else the value.</summary>
        Public Function AuditGetCodeForfieldValueTable(ByVal pValue As Object, ByVal pTableName As String, ByVal pFieldName As String, ByVal pDefault As String, ByVal pLookup As Boolean, ByVal pShowDescription As Boolean) As String
            Dim lText As String = CStrFromObj(pValue)
            If lText = "" Then Return pDefault
            Dim lID As Integer
            If pLookup AndAlso Integer.TryParse(lText, lID) AndAlso lID > 0 AndAlso (pFieldName.EndsWith("PartyID", StringComparison.OrdinalIgnoreCase) OrElse pFieldName.EndsWith("UserID", StringComparison.OrdinalIgnoreCase)) Then
                Dim lName As String = cParty.GetPartyDisplayName(lID, Database)
                If lName <> "" Then Return If(pShowDescription, lName, lName & " (" & lText & ")")
            End If
            Return lText
        End Function

        Private Function AuditRows(ByVal pTableName As String, ByVal pID As Integer, ByVal pFieldName As String) As DataTable
            Return Table(Database, "SELECT AuditID, SourceTableID, FieldName, OldValue, NewValue, CreateDate, CreateByUserID FROM tblAudit WHERE SourceTable = @Table AND SourceTableID = @ID" &
                If(pFieldName = "", "", " AND FieldName = @Field") & " ORDER BY CreateDate, AuditID", "@Table", pTableName, "@ID", pID, "@Field", pFieldName)
        End Function

        ''' <summary>
        ''' Adds the record's audit rows to pTable (its Table Name, ID and AuditID columns, and the
        ''' field's old and new values as "Changed From" and "Changed To" elements, Modified and Modified By).
        ''' </summary>
        Public Sub FillTableAuditHistoryDataForTableID(ByVal pTableName As String, ByVal pID As Integer, ByVal pTable As DataTable)
            For Each lName As String In {"Changed From", "Changed To", "Modified By"}
                If Not pTable.Columns.Contains(lName) Then pTable.Columns.Add(lName, GetType(String))
            Next
            If Not pTable.Columns.Contains("Modified") Then pTable.Columns.Add("Modified", GetType(Date))
            For Each lRow As DataRow In AuditRows(pTableName, pID, "").Rows
                Dim lAuditID As Integer = CIntFromObj(lRow("AuditID"))
                If pTable.Rows.Find(lAuditID) IsNot Nothing Then Continue For
                Dim lField As String = CStrFromObj(lRow("FieldName"))
                Dim lNew As DataRow = pTable.NewRow
                lNew("Table Name") = pTableName
                lNew("ID") = pID
                lNew("AuditID") = lAuditID
                lNew("Changed From") = New XElement(lField, CStrFromObj(lRow("OldValue"))).ToString
                lNew("Changed To") = New XElement(lField, CStrFromObj(lRow("NewValue"))).ToString
                lNew("Modified") = CDateFromObj(lRow("CreateDate"))
                lNew("Modified By") = cParty.GetPartyDisplayName(CIntFromObj(lRow("CreateByUserID")), Database)
                pTable.Rows.Add(lNew)
            Next
        End Sub

        ''' <summary>The history of one field of a record: when, by whom, from and to.</summary>
        Public Function GetAuditHistoryDataForTableFieldID(ByVal pTableName As String, ByVal pFieldName As String, ByVal pID As Integer) As DataTable
            Dim lTable As New DataTable("audit")
            lTable.Columns.Add("Modified", GetType(Date))
            lTable.Columns.Add("Modified By", GetType(String))
            lTable.Columns.Add("Changed From", GetType(String))
            lTable.Columns.Add("Changed To", GetType(String))
            For Each lRow As DataRow In AuditRows(pTableName, pID, pFieldName).Rows
                lTable.Rows.Add(CDateFromObj(lRow("CreateDate")), cParty.GetPartyDisplayName(CIntFromObj(lRow("CreateByUserID")), Database), CStrFromObj(lRow("OldValue")), CStrFromObj(lRow("NewValue")))
            Next
            Return lTable
        End Function

        ''' <summary>The deleted child records (SourceTableID) of a record: those whose link to it was emptied.</summary>
        Public Function GetAuditHistoryDataDeletedForTable(ByVal pParentTableName As String, ByVal pParentID As Integer, ByVal pChildTableName As String) As DataTable
            Dim lKey As String = If(pParentTableName.StartsWith("tbl", StringComparison.OrdinalIgnoreCase), pParentTableName.Substring(3), pParentTableName) & "ID"
            Return Table(Database, "SELECT DISTINCT SourceTableID FROM tblAudit WHERE SourceTable = @Child AND FieldName = @Key AND OldValue = @ParentID AND NewValue IS NULL",
                "@Child", pChildTableName, "@Key", lKey, "@ParentID", pParentID.ToString)
        End Function
#End Region

    End Class

    Partial Public Class cCourtTypePresentation
        ''' <summary>The sentencing screen's settings for the presentation's sentencing format.</summary>
        Public ReadOnly Property SentencingPresentation As cSentencingPresentation
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.SentencingPresentations.GetByCode(SentencingFormat))
            End Get
        End Property
    End Class

    Partial Public Class cSentencingPresentation
        ''' <summary>Whether the sentencing screen shows the driver license suspension dates.</summary>
        <DBColumn("bit")>
        Public Overridable Property ShowDLSuspensionDateFields As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowDLSuspensionDateFields"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowDLSuspensionDateFields", value)
            End Set
        End Property
    End Class

End Namespace
