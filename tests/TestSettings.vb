''' <summary>
''' Points My.Settings at the test database on the MariaDB stand-in; Mono reads user settings from
''' the runner's config file, not from the tests' one.
''' </summary>
Friend Module TestSettings
    Private m_Applied As Boolean

    Public Sub Apply()
        If m_Applied Then Return
        AnalyseTool.My.Settings.Server = "127.0.0.1"
        AnalyseTool.My.Settings.Db = "analyse"
        AnalyseTool.My.Settings.user = "analyse"
        AnalyseTool.My.Settings.pw = "analyse"
        AnalyseTool.DBLayer.SetDataSource()
        m_Applied = True
    End Sub
End Module
