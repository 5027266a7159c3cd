''' <summary>
''' Carries one case email attachment's values as plain auto-properties with no logic; unset
''' Integers read 0, Strings Nothing, and Redacted False.
''' </summary>
Public Class EmailCaseAttachmentModel
#Region "Properties"
    Public Property CaseEmailID As Integer
    Public Property CaseDocumentServiceID As Integer
    Public Property ApplicationUrl As String
    Public Property DocumentServiceLink As String
    Public Property URLTagName As String
    Public Property DocumentServiceID As Integer
    Public Property Redacted As Boolean
    Public Property CaseDocketID As Integer
#End Region
End Class
