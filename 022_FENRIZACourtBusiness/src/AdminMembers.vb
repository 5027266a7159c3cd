' What the administration screens of the main program (010) show and save of the business
' objects: how many times a user has logged in (ucPartyUserInfo), and a setting's data type, the
' style its value is edited in (frmAdmin's Settings, tblSetting.SettingDataType).
Namespace FENRIZA.Court.Business

    Partial Public Class cParty
        Public ReadOnly Property UserLoginCount As Integer
            Get
                Return LoginCount
            End Get
        End Property
    End Class

    Partial Public Class cSetting
        <DBColumn("nvarchar")>
        Public Overridable Property SettingDataType As String
            Get
                Return CStrFromObj(GetValue("SettingDataType"))
            End Get
            Set(ByVal value As String)
                SetValue("SettingDataType", value)
            End Set
        End Property
    End Class

End Namespace
