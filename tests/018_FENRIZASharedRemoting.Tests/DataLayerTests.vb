' Tests of the data layer through the SQL Server stand-in (stubs/SqlServer, loaded with the
' business part's schema); the connection comes from COURT_TEST_DB, else 127.0.0.1:1433.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.Attributes
Imports FENRIZALib
Imports Xunit

''' <summary>
''' A minimal item mapped to tblSetting, so the generic save, load and delete of
''' FENRIZABaseClassItem can be run. Each property goes through GetValue and SetValue by column
''' name.
''' </summary>
<FENRIZATableInfo("tblSetting")>
Public Class cTestSetting
    Inherits FENRIZABaseClassItem

    Public Sub New()
    End Sub

    Public Sub New(ByVal pDataBase As FENRIZADataBase)
        MyBase.New(pDataBase)
    End Sub

    <DBColumn("nvarchar", 255)>
    Public Property SettingKey As String
        Get
            Return Conversion.CStrFromObj(GetValue("SettingKey"))
        End Get
        Set(ByVal value As String)
            SetValue("SettingKey", value)
        End Set
    End Property

    <DBColumn("nvarchar", 255)>
    Public Property SettingValue As String
        Get
            Return Conversion.CStrFromObj(GetValue("SettingValue"))
        End Get
        Set(ByVal value As String)
            SetValue("SettingValue", value)
        End Set
    End Property
End Class

Public Class DataLayerTests
    Private ReadOnly _DB As FENRIZADataBase

    Public Sub New()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        _DB = New FENRIZADataBase(lConnection, FENRIZADataBase.PTGDBPlatform.MSSQL, Nothing, False)
    End Sub

    <Fact>
    Public Sub ObjectIsInsertedUpdatedLoadedAndDeleted()
        ' A random key keeps this run's rows apart from earlier runs, so the lookup by SettingKey
        ' must find exactly one row.
        Dim lKey As String = "Test" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lItem As New cTestSetting(_DB) With {.SettingKey = lKey, .SettingValue = "one"}
        ' The first Save inserts the row, sets ID and clears IsDirty. The second Save, after a
        ' change, must update that same row, as the reload reading "two" shows.
        lItem.Save()
        Assert.True(lItem.ID > 0)
        Assert.False(lItem.IsDirty)
        lItem.SettingValue = "two"
        lItem.Save()

        Dim lLoaded As New cTestSetting(_DB)
        ' Load returns the number of rows found: 1 for the saved ID, and 0 once the row is
        ' deleted.
        Assert.Equal(1, lLoaded.Load(lItem.ID))
        Assert.Equal("two", lLoaded.SettingValue)
        Dim lList As New FENRIZABaseClassCollection(Of cTestSetting) With {._DB = _DB}
        lList.LoadByFieldValue("SettingKey", lKey)
        Assert.Equal(lItem.ID, lList.Single.ID)

        lLoaded.Delete()
        Assert.Equal(0, New cTestSetting(_DB).Load(lItem.ID))
    End Sub

    <Fact>
    Public Sub RollbackUndoesTheWholeNestedTransaction()
        Dim lKey As String = "Roll" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lRolledBack As cRollBackException = Nothing
        ' delRollBack is handed the cRollBackException raised on rollback; capturing it proves the
        ' callback ran.
        _DB.delRollBack = Sub(ex) lRolledBack = ex
        _DB.PushTrans("Outer")
        Call New cTestSetting(_DB) With {.SettingKey = lKey}.Save()
        _DB.PushTrans("Inner")
        Call New cTestSetting(_DB) With {.SettingKey = lKey}.Save()
        ' PopTrans ends only the inner level. RollbackTransNow, with the outer level still open,
        ' must therefore undo both inserts and leave no transaction open.
        _DB.PopTrans()
        _DB.RollbackTransNow()
        Dim lCmd = _DB.GetCommand("SELECT COUNT(*) FROM tblSetting WHERE SettingKey = @Key")
        lCmd.Parameters.Add(_DB.Param("Key", lKey))
        Assert.Equal(0, Conversion.CIntFromObj(_DB.ExecuteScalar(lCmd)))
        Assert.NotNull(lRolledBack)
        Assert.False(_DB.InTransaction)
    End Sub
End Class
