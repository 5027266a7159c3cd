' Holds the process-wide state of the application: a few flags and the active CourtDataLayer.
' ConfigureDataLayer builds a direct-connect data layer from an app setting, rejects web-service
' settings, checks and applies the settings group, then turns on transaction handling. Assigning
' the DataLayer property also copies the layer's Globals and DataBase into CSTModule, so business
' code reads the same objects. Database and Globals read through whatever layer is current, so
' ConfigureDataLayer must succeed before Database is read.
Option Strict On
Option Explicit On
Option Infer Off

Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.CourtDataLayer
Imports FENRIZA.SharedRemoting
Module CSTGlobal
    Private _InDebugMode As Boolean = False
    Private _IsTestVersion As Boolean = False
    Private _PreLoadComplete As Boolean = False
    Private _BackgroundErrorFired As Boolean = False
    Private _DataLayer As CourtDataLayer = Nothing
    ''' <summary>
    ''' Set at the very start of ConfigureDataLayer, before any check, so it holds the last setting
    ''' tried even when configuration failed.
    ''' </summary>
    Private _ActiveSetting As FENRIZALib.FENRIZAAppSetting = Nothing

    Public Property InDebugMode() As Boolean
        Get
            Return _InDebugMode
        End Get
        Set(ByVal value As Boolean)
            _InDebugMode = value
        End Set
    End Property

    Public Property IsTestVersion() As Boolean
        Get
            Return _IsTestVersion
        End Get
        Set(ByVal value As Boolean)
            _IsTestVersion = value
        End Set
    End Property

    Public Property PreLoadComplete() As Boolean
        Get
            Return _PreLoadComplete
        End Get
        Set(ByVal value As Boolean)
            _PreLoadComplete = value
        End Set
    End Property

    Public Property BackgroundErrorFired() As Boolean
        Get
            Return _BackgroundErrorFired
        End Get
        Set(ByVal value As Boolean)
            _BackgroundErrorFired = value
        End Set
    End Property

    Public Property DataLayer() As CourtDataLayer
        Get
            Return _DataLayer
        End Get
        Set(ByVal value As CourtDataLayer)
            _DataLayer = value
            ' Keeps CSTModule in step with this module; assigning Nothing clears both of its
            ' references instead of leaving them pointing at an old layer.
            If _DataLayer IsNot Nothing Then
                CitationScanTransmitterInternal.Business.CSTModule.Globals = _DataLayer.Globals
                CitationScanTransmitterInternal.Business.CSTModule.Database = _DataLayer.DataBase
            Else
                CitationScanTransmitterInternal.Business.CSTModule.Globals = Nothing
                CitationScanTransmitterInternal.Business.CSTModule.Database = Nothing
            End If
        End Set
    End Property

    Public ReadOnly Property Database() As FENRIZADataBase
        Get
            ' Has no Nothing check, unlike Globals, so it needs DataLayer to be assigned first.
            Return DataLayer.DataBase
        End Get
    End Property

    Public ReadOnly Property Globals() As cGlobal
        Get
            If DataLayer IsNot Nothing Then
                Return DataLayer.Globals
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Function GetWindowsUsername() As String
        Dim userName As String = My.User.Name
        If userName.IndexOf("\") > 0 Then
            userName = userName.Substring(userName.IndexOf("\") + 1)
        End If
        Return userName
    End Function

    Friend Function ConfigureDataLayer(ByVal pSetting As FENRIZALib.FENRIZAAppSetting) As Boolean
        '' Configures instances of CourtDataLayer to use as settings are loaded.
        Try
            _ActiveSetting = pSetting
            If _ActiveSetting.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.WS Then
                ' This is thrown inside the outer Try, so it lands in the final Catch and the
                ' function shows its message and returns False.
                Throw New ArgumentException("Remoting/WCF connections are no longer supported. Please use a direct connect.")
            End If


            Try
                ' Only these two connection exceptions get their own message title here; any other
                ' exception is rethrown to the outer Catch, which shows it as a configuration
                ' error.
                DataLayer = New CourtDataLayer(True, pSetting.UrlOrConnectionString, False, 0)
            Catch ex As FENRIZADataBase.DbConnectionFailureException
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Database Connection Error")
                Return False
            Catch ex As FENRIZADataBase.NotCourtDatabaseException
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Not a Benchmark Database")
                Return False
            Catch ex As Exception
                Throw
            End Try
            DataLayer.Tag = "Standard Direct Connect Datalayer"
            ' The check ignores case, so "fenriza" also stops the program. End exits the whole process
            ' at once, even though DataLayer is already assigned.
            If pSetting.SettingsGroup.ToUpper = "FENRIZA" Then
                MessageBox.Show("Settings Group in ptgappsettings has not been set, please set it to the correct county name before logging in!", "Settings Group Not Set", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            ' A blank or whitespace-only group falls back to "BAY"; a non-blank group is stored as
            ' given, without trimming.
            If pSetting.SettingsGroup.Trim <> "" Then
                DataLayer.SettingsGroup = pSetting.SettingsGroup
            Else
                'setting of defaults for club
                DataLayer.SettingsGroup = "BAY"
            End If

            If DataLayer.SettingsGroup = "" Then
                MessageBox.Show("No Settings Group Specified in FENRIZA App settings or app.config!", "No Settings Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If

            ' Reached only after the connection and the group checks have passed, so a failed
            ' setup never turns on transaction handling.
            DataLayer.DataBase.EnableTransactionHandling = True
        Catch ex As Exception
            ' Catches the WS rejection, rethrown connection errors and any failure in the steps
            ' above; DataLayer may already be assigned at this point.
            MessageBox.Show(ex.Message, "Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

End Module
