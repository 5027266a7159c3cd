' The court's settings (tblSetting): a row per SettingKey, for one settings group (the
' county the program is set up for) or for all groups (SettingGroup ''); the group's own row wins.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseSettings

        Public Enum eCaseTrackerTypes
            None = 0
            CourtPartnerCaseTracker = 1
        End Enum

        ''' <summary>The settings group whose rows override those for all groups.</summary>
        Public Property SettingsGroup As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then
                FENRIZABaseClassItem.GlobalClass = pGlobals
                SettingsGroup = pGlobals.DataLayer.SettingsGroup
            End If
        End Sub

        ''' <summary>Loads the rows of the settings group and those for all groups.</summary>
        Public Shadows Sub LoadAll()
            LoadBySQL("SELECT * FROM tblSetting WHERE ISNULL(SettingGroup, '') = '' OR SettingGroup = @SettingGroup ORDER BY SettingKey", _DB.Param("@SettingGroup", If(SettingsGroup, "")))
        End Sub

        ''' <summary>The row of the key, the settings group's before the one for all groups; Nothing if neither exists.</summary>
        Public Function GetBySettingKey(ByVal pSettingKey As String) As cSetting
            Dim lRows = Me.Where(Function(s) String.Equals(s.SettingKey, pSettingKey, StringComparison.OrdinalIgnoreCase))
            Return If(lRows.FirstOrDefault(Function(s) String.Equals(s.SettingGroup, SettingsGroup, StringComparison.OrdinalIgnoreCase) AndAlso SettingsGroup <> ""), lRows.FirstOrDefault)
        End Function

        Public Function GetSettingValue(ByVal pSettingKey As String) As String
            Dim lSetting As cSetting = GetBySettingKey(pSettingKey)
            Return If(lSetting Is Nothing, "", lSetting.SettingValue)
        End Function
    End Class

    Public Class cSettings
        Inherits cBaseSettings

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
