' The business layer's own exception: what went wrong, how bad it is and what the screen
' answers; DataLayerVersion names the data layer's version for the login history and the
' main window's title.
Namespace FENRIZA.Court.Business

    Public Class CourtException
        Inherits Exception

        Public Enum ExceptionType
            General
            Database
            [Object]
            Internal_Application_Error
        End Enum

        Public Enum MessageType
            Information
            fYI
            Warning
            [Error]
            Critical
            Denied
            Exception
            ProgramException
        End Enum

        Public Enum ResponseType
            None
            OK
            Show
            InformUser
            ContactAdmin
        End Enum

        Public Delegate Sub delegateDisplayMessage(ByVal title As String, ByVal msgType As MessageType, ByVal ex As CourtException)

        ''' <summary>Shows a business-layer exception; the program sets it to its own dialog.</summary>
        Public Shared delDisplayMessage As delegateDisplayMessage

        Public Property Type As ExceptionType
        Public Property Response As ResponseType

        Public Sub New(ByVal pMessage As String, Optional ByVal pType As ExceptionType = ExceptionType.General, Optional ByVal pResponse As ResponseType = ResponseType.OK, Optional ByVal pInner As Exception = Nothing)
            MyBase.New(pMessage, pInner)
            Type = pType
            Response = pResponse
        End Sub

        ''' <summary>Shows the exception through delDisplayMessage; False when no display is set.</summary>
        Public Function Display(ByVal pTitle As String, Optional ByVal pMessageType As MessageType = MessageType.Error) As Boolean
            If delDisplayMessage Is Nothing Then Return False
            delDisplayMessage.Invoke(pTitle, pMessageType, Me)
            Return True
        End Function
    End Class

    Public NotInheritable Class DataLayerVersion
        ''' <summary>Appended to the program's version where it is shown or logged (the program adds /TEST in a test setup).</summary>
        Public Shared VersionPostfix As String = " DL2.7"
    End Class

End Namespace

Namespace CourtConstants

    ''' <summary>Who may see a case (tblCase.CaseSecurity).</summary>
    Public Enum CaseSecurity
        Normal = 0
        Sealed = 1
        Expunged = 2
        Confidential = 3
        HideFromWeb = 4
        VORRequired = 5
    End Enum

End Namespace
