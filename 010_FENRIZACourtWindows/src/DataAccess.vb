' Reads and writes notification type records and looks up single values from related tables. Each
' method opens its own connection from the shared connection string, runs one text command and
' closes the connection. The update and insert methods bind their values through named parameters,
' each routed through SqlValue first. The three update methods differ only in scope: one rewrites
' every editable column and stamps the modify date, and the other two each change a single column.
' The rows they change are matched by NotificationTypeID, while the two lookups each return the
' first column of the first matching row.
Imports System.Data.SqlClient
Imports CourtEntities
Imports CourtEntities.ModuleEnum
Imports CourtGlobal
Imports FENRIZA.Ink
Imports FENRIZA.Constants

Public Class DataAccess

#Region "Notification Types"
    ''' <summary>
    ''' Update NotificationType
    ''' </summary>
    Public Sub UpdateNotificationType(ByVal Model As NotificationTypeModel)
        Dim strSQL As String

        ' ModifyDate comes from the database server's GETDATE() rather than from Model.ModifyDate,
        ' so on update the server clock sets the stamp.
        strSQL = "UPDATE tblNotificationType SET NotificationType = @NotificationType, Description = @Description, Subject = @Subject, Message = @Message, " &
                        "SendToCasePartyTypes = @SendToCasePartyTypes, QueryID = @QueryID, Frequency = @Frequency, Recurrence = @Recurrence, DailyFrequency = @DailyFrequency, ReportID = @ReportID, " &
                        "ExportShare = @ExportShare, PrinterName = @PrinterName, ModifyByUserID = @ModifyByUserID, ModifyDate = GETDATE() WHERE NotificationTypeID = @NotificationTypeID"

        Dim clsConnection As New SqlConnection(Globals.Database.GetConnectionStringFull())
        Try
            clsConnection.Open()
            Dim UpdateCmd As New SqlCommand
            UpdateCmd.Connection = clsConnection
            UpdateCmd.CommandType = CommandType.Text
            UpdateCmd.CommandText = strSQL
            UpdateCmd.Parameters.AddWithValue("@NotificationType", SqlValue(Model.NotificationType))
            UpdateCmd.Parameters.AddWithValue("@Description", SqlValue(Model.Description))
            UpdateCmd.Parameters.AddWithValue("@Subject", SqlValue(Model.Subject))
            UpdateCmd.Parameters.AddWithValue("@Message", SqlValue(Model.Message))
            UpdateCmd.Parameters.AddWithValue("@SendToCasePartyTypes", SqlValue(Model.SendToCasePartyTypes))
            UpdateCmd.Parameters.AddWithValue("@QueryID", SqlValue(Model.QueryID))
            UpdateCmd.Parameters.AddWithValue("@Frequency", SqlValue(Model.Frequency))
            UpdateCmd.Parameters.AddWithValue("@Recurrence", SqlValue(Model.Recurrence))
            UpdateCmd.Parameters.AddWithValue("@DailyFrequency", SqlValue(Model.DailyFrequency))
            UpdateCmd.Parameters.AddWithValue("@ReportID", SqlValue(Model.ReportID))
            UpdateCmd.Parameters.AddWithValue("@ExportShare", SqlValue(Model.ExportShare))
            UpdateCmd.Parameters.AddWithValue("@PrinterName", SqlValue(Model.PrinterName))
            UpdateCmd.Parameters.AddWithValue("@ModifyByUserID", SqlValue(Model.ModifyByUserID))
            UpdateCmd.Parameters.AddWithValue("@NotificationTypeID", SqlValue(Model.NotificationTypeID))
            UpdateCmd.ExecuteNonQuery()

            clsConnection.Close()
            UpdateCmd.Dispose()
        Catch ex As Exception
            clsConnection.Close()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Changes only ExportShare for one row and leaves ModifyByUserID and ModifyDate as they were,
    ''' unlike the full update above.
    ''' </summary>
    Public Sub UpdateFileShare(ByVal Model As NotificationTypeModel)
        Dim strSQL As String

        strSQL = "UPDATE tblNotificationType SET ExportShare = @ExportShare WHERE NotificationTypeID = @NotificationTypeID"

        Dim clsConnection As New SqlConnection(Globals.Database.GetConnectionStringFull())
        Try
            clsConnection.Open()
            Dim UpdateCmd As New SqlCommand
            UpdateCmd.Connection = clsConnection
            UpdateCmd.CommandType = CommandType.Text
            UpdateCmd.CommandText = strSQL
            UpdateCmd.Parameters.AddWithValue("@ExportShare", SqlValue(Model.ExportShare))
            UpdateCmd.Parameters.AddWithValue("@NotificationTypeID", SqlValue(Model.NotificationTypeID))
            UpdateCmd.ExecuteNonQuery()

            clsConnection.Close()
            UpdateCmd.Dispose()
        Catch ex As Exception
            clsConnection.Close()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as UpdateFileShare but for PrinterName; every other column, including the modify
    ''' stamp, stays untouched.
    ''' </summary>
    Public Sub UpdatePrinterName(ByVal Model As NotificationTypeModel)
        Dim strSQL As String

        strSQL = "UPDATE tblNotificationType SET PrinterName = @PrinterName WHERE NotificationTypeID = @NotificationTypeID"

        Dim clsConnection As New SqlConnection(Globals.Database.GetConnectionStringFull())
        Try
            clsConnection.Open()
            Dim UpdateCmd As New SqlCommand
            UpdateCmd.Connection = clsConnection
            UpdateCmd.CommandType = CommandType.Text
            UpdateCmd.CommandText = strSQL
            UpdateCmd.Parameters.AddWithValue("@PrinterName", SqlValue(Model.PrinterName))
            UpdateCmd.Parameters.AddWithValue("@NotificationTypeID", SqlValue(Model.NotificationTypeID))
            UpdateCmd.ExecuteNonQuery()

            clsConnection.Close()
            UpdateCmd.Dispose()
        Catch ex As Exception
            clsConnection.Close()
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Insert NotificationType
    ''' </summary>
    Public Sub InsertNotificationType(ByVal Model As NotificationTypeModel)
        Dim strSQL As String

        ' VALUES has no column list, so the seventeen parameters bind by position and must match
        ' the table's column order exactly; adding or reordering a column in tblNotificationType
        ' means changing this list. NotificationTypeID is not among the values, so it has to be
        ' filled by the table itself.
        strSQL = "INSERT INTO tblNotificationType VALUES(@NotificationType,@Description,@Subject,@Message,@SendToCasePartyTypes,@QueryID,@Frequency,@Recurrence," &
                         "@DailyFrequency,@LastRunDate,@ReportID,@ExportShare,@PrinterName,@CreatedByUserID,@CreateDate,@ModifyByUserID,@ModifyDate)"

        Dim clsConnection As New SqlConnection(Globals.Database.GetConnectionStringFull())
        Try
            clsConnection.Open()
            Dim InsertCmd As New SqlCommand
            InsertCmd.Connection = clsConnection
            InsertCmd.CommandType = CommandType.Text
            InsertCmd.CommandText = strSQL
            InsertCmd.Parameters.AddWithValue("@NotificationType", SqlValue(Model.NotificationType))
            InsertCmd.Parameters.AddWithValue("@Description", SqlValue(Model.Description))
            InsertCmd.Parameters.AddWithValue("@Subject", SqlValue(Model.Subject))
            InsertCmd.Parameters.AddWithValue("@Message", SqlValue(Model.Message))
            InsertCmd.Parameters.AddWithValue("@SendToCasePartyTypes", SqlValue(Model.SendToCasePartyTypes))
            InsertCmd.Parameters.AddWithValue("@QueryID", SqlValue(Model.QueryID))
            InsertCmd.Parameters.AddWithValue("@Frequency", SqlValue(Model.Frequency))
            InsertCmd.Parameters.AddWithValue("@Recurrence", SqlValue(Model.Recurrence))
            InsertCmd.Parameters.AddWithValue("@DailyFrequency", SqlValue(Model.DailyFrequency))
            InsertCmd.Parameters.AddWithValue("@LastRunDate", SqlValue(Model.LastRunDate))
            InsertCmd.Parameters.AddWithValue("@ReportID", SqlValue(Model.ReportID))
            InsertCmd.Parameters.AddWithValue("@ExportShare", SqlValue(Model.ExportShare))
            InsertCmd.Parameters.AddWithValue("@PrinterName", SqlValue(Model.PrinterName))
            InsertCmd.Parameters.AddWithValue("@CreatedByUserID", SqlValue(Model.CreatedByUserID))
            ' Unlike the update, CreateDate and ModifyDate are taken from the model here, so the
            ' caller must set them before inserting.
            InsertCmd.Parameters.AddWithValue("@CreateDate", SqlValue(Model.CreateDate))
            InsertCmd.Parameters.AddWithValue("@ModifyByUserID", SqlValue(Model.ModifyByUserID))
            InsertCmd.Parameters.AddWithValue("@ModifyDate", SqlValue(Model.ModifyDate))
            InsertCmd.ExecuteScalar()
            clsConnection.Close()
            InsertCmd.Dispose()
        Catch ex As Exception
            clsConnection.Close()
            Throw
        End Try
    End Sub

    Private Shared Function SqlValue(ByVal value As Object) As Object
        If value Is Nothing Then Return ""
        Return value
    End Function


    ''' <summary>
    ''' Reads the Description of the tblQuery row whose QueryID equals the given id, so the name
    ''' comes from the query table. On any exception the connection is closed and the empty starting
    ''' value is returned instead of an error.
    ''' </summary>
    Public Function GetReportName(ByVal reportID As Int32) As String
        Dim strSQL As String
        Dim ReportName As String = ""

        strSQL = String.Format("SELECT Description FROM tblQuery WHERE QueryID = '{0}'", reportID)
        Dim clsConnection As New SqlConnection(Globals.Database.GetConnectionStringFull())

        Try
            clsConnection.Open()
            Dim _cmd As New SqlCommand
            _cmd.Connection = clsConnection
            _cmd.CommandText = strSQL

            ' When no row matches, ExecuteScalar returns Nothing and the ToString call throws. The
            ' Catch below absorbs that, so an unknown id also yields an empty name.
            ReportName = _cmd.ExecuteScalar.ToString()
            clsConnection.Close()
            _cmd.Dispose()
        Catch ex As Exception
            clsConnection.Close()
        End Try

        Return ReportName
    End Function

    ''' <summary>
    ''' Returns CasePartyID from tblCaseNotification for the given case. If a case has several rows,
    ''' only the first one the server returns is used, and there is no ORDER BY to fix which one
    ''' that is.
    ''' </summary>
    Public Function GetCasePartyID(ByVal CaseID As Int32) As Int32
        Dim strSQL As String

        strSQL = String.Format("SELECT CasePartyID FROM tblCaseNotification WHERE CaseID = {0}", CaseID)

        Dim clsConnection As New SqlConnection(Globals.Database.GetConnectionStringFull())
        Dim CasePartyID As Int32
        Try
            clsConnection.Open()
            Dim _cmd As New SqlCommand
            _cmd.Connection = clsConnection
            _cmd.CommandText = strSQL
            ' Convert.ToInt32 turns a Nothing result, meaning no row for the case, into 0, so a
            ' return of 0 also means not found.
            CasePartyID = Convert.ToInt32(_cmd.ExecuteScalar)
            clsConnection.Close()
            _cmd.Dispose()
        Catch ex As Exception
            clsConnection.Close()
        End Try

        Return CasePartyID
    End Function
#End Region
End Class
