' Holds shared delegate fields that other code assigns, so this library can reach lookup forms,
' table collections, UI and text persistence, audit display, logging, key bindings and field
' defaults. Every delegate field starts as Nothing, and nothing in this class assigns one, so each
' must be set before the code that uses it runs. Only three methods wrap a slot and check it for
' Nothing first: LogMessage does nothing, GetKeybindByName logs a warning and returns Keys.None,
' and GetFieldDefaultFieldValue returns Nothing.
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Core
Imports Infragistics.Win.UltraWinGrid

Namespace Global.FENRIZA
Namespace DradaNo
Public Class StaticInfo
    ''' <summary>
    ''' Has no initializer, so it reads False until some code sets it; nothing in this class reads
    ''' it.
    ''' </summary>
    Public Shared InDebugMode As Boolean
    ''' <summary>
    ''' The lookup-form signatures differ only in the extra filter strings they take after table and
    ''' field name, and each has a matching shared field below.
    ''' </summary>
    Public Delegate Function DelegateTypeInitLookupForm( _
       ByVal psTableName As String, _
       ByVal psFieldName As String _
    ) As frmLookup
    Public Delegate Function DelegateTypeInitLookupFormFromSource( _
       ByVal psTableName As String, _
       ByVal psFieldName As String, _
       ByVal pSourceData As Object, _
       ByVal pCourtCode As String _
    ) As frmLookup
    Public Delegate Function DelegateTypeInitLookupFormWithCourtCode( _
       ByVal psTableName As String, _
       ByVal psFieldName As String, _
       ByVal pcourtcode As String _
    ) As frmLookup
    Public Delegate Function DelegateTypeInitLookupFormWithCourtTypeCode( _
       ByVal psTableName As String, _
       ByVal psFieldName As String, _
       ByVal courtTypecode As String _
    ) As frmLookup
    Public Delegate Function DelegateTypeInitLookupFormWithCourtTypeCodeAndComboList( _
       ByVal psTableName As String, _
       ByVal psFieldName As String, _
       ByVal courtTypecode As String, _
       ByVal combolist As String _
    ) As frmLookup
    Public Delegate Function DelegateTypeInitLookupFormWithCourtTypeCodeAndComboListAndLookupOverride( _
       ByVal psTableName As String, _
       ByVal psFieldName As String, _
       ByVal courtTypecode As String, _
       ByVal combolist As String, _
       ByVal overrideLookup As String _
    ) As frmLookup

    Public Delegate Function DelegateGetGlobalFromTableName( _
        ByVal psTableName As String, ByVal psSubType As String, ByVal lookupGroup As String, ByVal courtTypeCode As String) As IPTGBaseClassCollection

    ''' <summary>
    ''' No wrapper here guards the lookup fields, so Invoke on an unassigned one throws a
    ''' NullReferenceException; callers must check for Nothing first.
    ''' </summary>
    Public Shared delInitLookupForm As DelegateTypeInitLookupForm = Nothing
    Public Shared delInitLookupFormWithCourtTypeCode As DelegateTypeInitLookupFormWithCourtTypeCode = Nothing 'gives you lookup m_modal form to display for a given table and lookupgroup  
    Public Shared delInitLookupFormWithCourtTypeCodeAndComboList As DelegateTypeInitLookupFormWithCourtTypeCodeAndComboList = Nothing 'gives you lookup m_modal form to display for a given table and lookupgroup       
    Public Shared delInitLookupFormWithCourtTypeCodeAndComboListAndLookupOverride As DelegateTypeInitLookupFormWithCourtTypeCodeAndComboListAndLookupOverride = Nothing 'gives you lookup m_modal form to display for a given table and lookupgroup     
    Public Shared delInitLookupFormWithCourtCode As DelegateTypeInitLookupFormWithCourtCode = Nothing 'gives you lookup m_modal form to display for a given table and lookupgroup       

    Public Shared delGetGlobalFromTableName As DelegateGetGlobalFromTableName = Nothing

    Public Delegate Function DelegateIsCourtTypeLookupGroup(ByVal lookupGroup As String) As Boolean
    Public Shared delIsCourtTypeLookupGroup As DelegateIsCourtTypeLookupGroup = Nothing 'returns boolean
    Public Shared delInitLookupFormFromSource As DelegateTypeInitLookupFormFromSource = Nothing
    ''' <summary>
    ''' Only the signature is declared; this class holds no shared field of this type.
    ''' </summary>
    Public Delegate Function DelegateValidateSelection( _
       ByVal ucLookup As ucLookup, _
       ByVal ug As UltraGrid _
    ) As Boolean

    ''' <summary>
    ''' Save gets the previously stored collection plus the control and options, and returns the
    ''' collection to keep. Load builds one from the control and options alone.
    ''' </summary>
    Public Delegate Function PersistSaveControlData( _
       ByVal pOldData As PersistUICollection, _
       ByVal ptControl As Windows.Forms.Control, _
       ByVal psOptions As String) As PersistUICollection
    Public Shared delPersistSaveControlData As PersistSaveControlData = Nothing

    Public Delegate Function PersistLoadControlData( _
          ByVal ptControl As Windows.Forms.Control, _
          ByVal psOptions As String) As PersistUICollection
    Public Shared delPersistLoadControlData As PersistLoadControlData = Nothing


    Public Delegate Function PersistTextData(pt As PersistText) As Object
    Public Shared delPersistTextData As PersistTextData = Nothing

    Public Delegate Function GetPersistTextData(formName As String, parentname As String) As List(Of PersistText)
    Public Shared delGetTextPersistData As GetPersistTextData = Nothing

    Public Delegate Function PersistTextAdminitrator() As Boolean
    Public Shared delPersistTextAdministrator As PersistTextAdminitrator = Nothing

    Public Delegate Sub delegatetypeShowAudit(psTableName As String, psFieldName As String, piID As Integer)
    ''' <summary>
    ''' Has no explicit initializer, but as a reference field it still starts as Nothing.
    ''' </summary>
    Public Shared delShowAudit As delegatetypeShowAudit

    Public Delegate Sub delegatetypeLogMessage(psMessage As String, pEx As Exception, pErrorType As TraceEventType, pShownToUser As Boolean)
    Public Shared delegateLogMessage As delegatetypeLogMessage

    ''' <summary>
    ''' Forwards to delegateLogMessage when one is set and otherwise drops the message without
    ''' error. Because of the defaults, LogMessage("x", ex) invokes the delegate with
    ''' TraceEventType.Error and False.
    ''' </summary>
    Public Shared Sub LogMessage(psMessage As String, pEx As Exception, Optional pErrorType As TraceEventType = TraceEventType.Error, Optional pShownToUser As Boolean = False)
        If StaticInfo.delegateLogMessage IsNot Nothing Then
            StaticInfo.delegateLogMessage.Invoke(psMessage, pEx, pErrorType, pShownToUser)
        End If
    End Sub

    Public Delegate Function DelegateTypeGetKeybindByName( _
   ByVal psCommandName As String) As Keys
    Public Shared delGetKeybindByName As DelegateTypeGetKeybindByName = Nothing

    ''' <summary>
    ''' Without a delegate it logs a Warning, which is itself dropped if no logger is set, and
    ''' returns Keys.None. Callers therefore cannot tell a missing delegate from an unbound command.
    ''' </summary>
    Public Shared Function GetKeybindByName(psCommandName As String) As Keys
        If (Not StaticInfo.delGetKeybindByName Is Nothing) Then
            Return StaticInfo.delGetKeybindByName.Invoke(psCommandName)
        Else
            LogMessage("No GetKeybindByName delegate passed to DradaNo!", Nothing, TraceEventType.Warning)
        End If
        Return Keys.None
    End Function

    Public Delegate Function DelegateTypeGetFieldDefaultFieldValue( _
    ByVal psTableName As String, ByVal psFieldName As String, ByVal psFieldDefaultFieldToGet As String) As Object
    Public Shared delGetFieldDefaultFieldValue As DelegateTypeGetFieldDefaultFieldValue = Nothing

    ''' <summary>
    ''' The missing-delegate case is not logged, so Nothing may mean either that no delegate is set
    ''' or that the delegate returned Nothing.
    ''' </summary>
    Public Shared Function GetFieldDefaultFieldValue(psTableName As String, psFieldName As String, psFieldDefaultFieldToGet As String) As Object
        If (Not StaticInfo.delGetFieldDefaultFieldValue Is Nothing) Then
            Return StaticInfo.delGetFieldDefaultFieldValue.Invoke(psTableName, psFieldName, psFieldDefaultFieldToGet)
        End If
        Return Nothing
    End Function

End Class
End Namespace
End Namespace
