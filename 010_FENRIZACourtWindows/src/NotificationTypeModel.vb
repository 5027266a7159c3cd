''' <summary>
''' Holds one notification type's settings as plain auto-properties with no validation or behavior,
''' built through the implicit parameterless constructor. Schedule fields such as Frequency and
''' Recurrence are stored as free strings. Unset DateTime fields read DateTime.MinValue, Integers 0,
''' and Strings Nothing.
''' </summary>
Public Class NotificationTypeModel
#Region "Constructor"
#End Region

#Region "Properties"
    Public Property NotificationTypeID As Integer
    Public Property NotificationType As Integer
    Public Property Description As String
    Public Property Message As String
    Public Property SendToCasePartyTypes As String
    Public Property QueryID As Integer
    Public Property Frequency As String
    Public Property DailyFrequency As String
    Public Property Recurrence As String
    Public Property LastRunDate As DateTime
    Public Property CreatedByUserID As Integer
    Public Property CreateDate As DateTime
    Public Property ModifyByUserID As Integer
    Public Property ModifyDate As DateTime
    Public Property Subject As String
    Public Property ReportID As Integer
    Public Property ExportShare As String
    Public Property PrinterName As String
#End Region
End Class
