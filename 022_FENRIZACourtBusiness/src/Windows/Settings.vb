' The settings (tblSetting) that the main program's (010) screens read beside the generated
' settings, each a typed property of its SettingKey; and the settings' own value kinds.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseSettings

        ''' <summary>The layouts of the new case screen (setting NewCaseStyle).</summary>
        Public Enum NewCaseStyles
            ''' <summary>
            ''' A Visual Basic enum defaults to zero, so a field of this type that was never
            ''' assigned reads as ClassicLarge.
            ''' </summary>
            ClassicLarge = 0
            ClassicSmall = 1
        End Enum

        ''' <summary>
        ''' Each Boolean setting below is read by its own key through CBoolFromObj. The key string
        ''' matches the property name, so a rename has to change both or a different setting is
        ''' read.
        ''' </summary>
        Public ReadOnly Property CaseSearchSingleCaseNumberEntry As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CaseSearchSingleCaseNumberEntry"))
            End Get
        End Property

        Public ReadOnly Property CivilTraffic As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CivilTraffic"))
            End Get
        End Property

        ''' <summary>
        ''' The lower-case "e" is part of both the property name and the key; the key must be kept
        ''' exactly as written.
        ''' </summary>
        Public ReadOnly Property eFileImprintEveryPage As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("eFileImprintEveryPage"))
            End Get
        End Property

        Public ReadOnly Property UseEmbeddedDocumentLinkWithinEmailBody As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseEmbeddedDocumentLinkWithinEmailBody"))
            End Get
        End Property

        Public ReadOnly Property eFileStampAfterAccept As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("eFileStampAfterAccept"))
            End Get
        End Property

        Public ReadOnly Property ShowCasePaymentPlanStatusInfo As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowCasePaymentPlanStatusInfo"))
            End Get
        End Property

        Public ReadOnly Property EnableCitationScanTransmitterOption As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EnableCitationScanTransmitterOption"))
            End Get
        End Property

        ''' <summary>
        ''' A Boolean setting is read again on every access, so a changed value shows up the next
        ''' time the property is read.
        ''' </summary>
        Public ReadOnly Property ConfirmExitApplication As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ConfirmExitApplication"))
            End Get
        End Property

        Public ReadOnly Property AutoCloseAccountingDate As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoCloseAccountingDate"))
            End Get
        End Property

        Public ReadOnly Property ShowPIAOption As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowPIAOption"))
            End Get
        End Property

        Public ReadOnly Property CaseDocketShowScanBatchID As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CaseDocketShowScanBatchID"))
            End Get
        End Property

        Public ReadOnly Property CaseDocketShowFiledByUser As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CaseDocketShowFiledByUser"))
            End Get
        End Property

        Public ReadOnly Property CaseDocketShowDocketCode As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CaseDocketShowDocketCode"))
            End Get
        End Property

        ''' <summary>
        ''' Text settings go through CStrFromObj, not a raw cast, so callers get a String back from
        ''' the stored value.
        ''' </summary>
        Public ReadOnly Property ErrorEmailToAddresses As String
            Get
                Return CStrFromObj(GetSettingValue("ErrorEmailToAddresses"))
            End Get
        End Property

        Public ReadOnly Property ErrorEmailCCAddresses As String
            Get
                Return CStrFromObj(GetSettingValue("ErrorEmailCCAddresses"))
            End Get
        End Property

        Public ReadOnly Property PasswordSecurityRequirement As String
            Get
                Return CStrFromObj(GetSettingValue("PasswordSecurityRequirement"))
            End Get
        End Property

        ''' <summary>
        ''' Only the pattern's text is returned here; nothing in this class checks that it is a
        ''' valid regular expression.
        ''' </summary>
        Public ReadOnly Property PasswordRegEx As String
            Get
                Return CStrFromObj(GetSettingValue("PasswordRegEx"))
            End Get
        End Property

        Public ReadOnly Property DefaultExportFileNamingConvention As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultExportFileNamingConvention"))
            End Get
        End Property

        ''' <summary>The case search grid's saved layout; setting it stores the setting for all groups.</summary>
        Public Property CaseSearchGridLayout As String
            Get
                ' Unlike the typed settings above, the getter returns GetSettingValue directly,
                ' without a conversion call.
                Return GetSettingValue("CaseSearchGridLayout")
            End Get
            Set(ByVal value As String)
                ' An existing setting is looked up by key first, so repeated assignments update
                ' that one row and never add a duplicate.
                Dim lSetting As cSetting = GetBySettingKey("CaseSearchGridLayout")
                If lSetting Is Nothing Then
                    ' The key and group are set on a fresh setting before saving, so the next
                    ' GetBySettingKey finds the row that was just written.
                    lSetting = CreateNew()
                    lSetting.SettingKey = "CaseSearchGridLayout"
                    lSetting.SettingGroup = ""
                End If
                lSetting.SettingValue = value
                ' Save runs at once, so each assignment of a layout is written immediately instead
                ' of waiting for a later save of the collection.
                lSetting.Save()
            End Set
        End Property

        ''' <summary>What a pending receipt needs paid before it is posted (setting PendingReceiptPaymentRequirement).</summary>
        Public ReadOnly Property ePendingReceiptPaymentRequirement As cSettings.enumPendingTransactionPaymentRequirement
            Get
                Dim lValue As Integer = CIntFromObj(GetSettingValue("PendingReceiptPaymentRequirement"))
                ' Any value below 1 becomes 1. A stored 0 or -2 gives member 1, and a stored 3
                ' gives 3. CType does not check the upper end, so a number with no member is
                ' passed through unchanged.
                Return CType(If(lValue < 1, 1, lValue), cSettings.enumPendingTransactionPaymentRequirement)
            End Get
        End Property

    End Class

    Partial Public Class cSettings
        ''' <summary>How the case file tracker works (setting CaseTrackerEnabled).</summary>
        Public Enum eCaseTrackerEnabled
            ''' <summary>
            ''' Disabled is zero, so a field of this enum type that was never assigned reads as
            ''' Disabled.
            ''' </summary>
            Disabled = 0
            SimpleLogMode = 1
            AdvancedStorageMode = 2
        End Enum
    End Class

End Namespace
