Imports System.IO

''' <summary>
''' DBLayer and DBStatement against the MariaDB stand-in.
''' </summary>
Public Class DBLayerTests

    Public Sub New()
        TestSettings.Apply()
    End Sub

    ''' <summary>
    ''' A query result is named after its SQlQueryInfo; a failing query keeps its error and times.
    ''' </summary>
    <Fact>
    Public Sub RunQueryNamesResultAndKeepsErrors()
        Dim version = AnalyseTool.DBLayer.RunQuery(AnalyseTool.DBStatement.ServerVersion(AnalyseTool.ConnectionType.SQL))
        Assert.True(version.Success)
        Assert.Equal("ServerVersion", version.QueryResult.TableName)
        Assert.Contains("MariaDB", CStr(version.QueryResult.Rows(0)(0)))

        Dim failed = AnalyseTool.DBLayer.RunQuery("select * from gibtesnicht")
        Assert.False(failed.Success)
        Assert.NotNull(failed.Exception)
        Assert.True(failed.TimeDiffSec >= 0)
    End Sub

    ''' <summary>
    ''' The byte query sends its payload as a parameter and gets it back.
    ''' </summary>
    <Fact>
    Public Sub RunByteQueryReturnsThePayload()
        Dim result = AnalyseTool.DBLayer.RunByteQuery(5 * 1024)
        Assert.True(result.Success)
        Assert.Equal(5 * 1024, CType(result.QueryResult.Rows(0)("Daten"), Byte()).Length)
    End Sub

    ''' <summary>
    ''' The right password connects, a wrong one reports the server's refusal.
    ''' </summary>
    <Fact>
    Public Sub TestConnectionChecksThePassword()
        Assert.True(AnalyseTool.DBLayer.TestConnection("127.0.0.1", "analyse", "analyse", "analyse").Success)
        Dim wrong = AnalyseTool.DBLayer.TestConnection("127.0.0.1", "analyse", "analyse", "falsch")
        Assert.False(wrong.Success)
        Assert.Contains("Access denied", wrong.Exception.Message)
    End Sub

    ''' <summary>
    ''' A server connection string is SQL, a file database is SQL CE, and what opens nothing is Fehler.
    ''' </summary>
    <Fact>
    Public Sub ConnectionStringTypes()
        Dim connection As ISH.XMLStructure.ISHDataSource = Nothing
        Assert.Equal(AnalyseTool.ConnectionType.SQL, AnalyseTool.DBLayer.GetConnectionStringType(StartTests.ConnectionString, connection))
        Assert.IsType(Of ISH.XMLStructure.ISHSqlServerDS)(connection)

        Dim file As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".sdf")
        Mono.Data.Sqlite.SqliteConnection.CreateFile(file)
        Try
            Assert.Equal(AnalyseTool.ConnectionType.SQLCe, AnalyseTool.DBLayer.GetConnectionStringType("Data Source=" & file))
        Finally
            IO.File.Delete(file)
        End Try
        Assert.Equal(AnalyseTool.ConnectionType.Fehler, AnalyseTool.DBLayer.GetConnectionStringType("Data Source=" & file))
        ' Mono's Oracle client fails in the finalizer of its connection pools once a connection was made.
        GC.SuppressFinalize(GetType(Data.OracleClient.OracleConnection).GetField("pools", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
    End Sub

    ''' <summary>
    ''' A SQL Server connection gets every statement, other types get none.
    ''' </summary>
    <Fact>
    Public Sub StatementsOnlyForSqlServer()
        Dim factories = GetType(AnalyseTool.DBStatement).GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static).Where(Function(m) m.ReturnType Is GetType(AnalyseTool.SQlQueryInfo)).ToList
        Assert.Equal(14, factories.Count)
        For Each factory In factories
            Dim forSql = CType(factory.Invoke(Nothing, {AnalyseTool.ConnectionType.SQL}), AnalyseTool.SQlQueryInfo)
            Assert.NotEqual("", forSql.Query)
            For Each other In {AnalyseTool.ConnectionType.SQLCe, AnalyseTool.ConnectionType.Oracle, AnalyseTool.ConnectionType.Access, AnalyseTool.ConnectionType.Fehler}
                Assert.Equal("", CType(factory.Invoke(Nothing, {other}), AnalyseTool.SQlQueryInfo).Query)
            Next
        Next
    End Sub
End Class
