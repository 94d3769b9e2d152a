''' <summary>
''' Runs diagnostics on lists of paths, URLs and database connections and returns the results as
''' DataTables or a DataSet that are built up column by column. Values go in through AddValueToRow,
''' which creates a column the first time a name is used and types it by the first value stored
''' under that name. Database tests put one row per connection in the Main table. Each diagnostic
''' query's result is merged into a table of the same name and tagged with a conIndex column.
''' Exceptions in the public methods end in a message box, and the partly filled result is still
''' returned.
''' </summary>
Public Class Testing

#Region "Variables"

  Protected Shared NoRights As String = "Keine Berechtigung"

#End Region

#Region "Methode"

#Region "public"

  ''' <summary>
  ''' Sorts the caller's list in place. A repeated path is tested again but kept as one entry; the
  ''' later result replaces the stored one only when that one is Nothing.
  ''' </summary>
  Public Shared Function TestPaths(paths As List(Of String), Optional allSubItems As Boolean = False) As DataTable
    Dim returnTable As New DataTable("Pfade")
    Try
      If (Not paths Is Nothing) Then
        paths.Sort() 'Sortieren

        Dim returnDict As New Dictionary(Of String, BaseFileDirInfos)
        For Each sPath As String In paths
          Dim row As BaseFileDirInfos = TestPath(sPath, allSubItems)
          If returnDict.ContainsKey(sPath) Then
            If returnDict(sPath) Is Nothing AndAlso Not row Is Nothing Then
              returnDict(sPath) = row
            End If
          Else
            returnDict.Add(sPath, row)
          End If
        Next

        For Each kvpPath As KeyValuePair(Of String, BaseFileDirInfos) In returnDict
          If Not kvpPath.Value Is Nothing Then
            kvpPath.Value.ToDataTable(returnTable)
          Else
            Dim row As DataRow = returnTable.NewRow
            AddValueToRow(row, "FullName", kvpPath.Key)
            returnTable.Rows.Add(row)
          End If
        Next
      End If
    Catch ex As Exception
      MsgBox(ex.ToString)
    End Try

    Return returnTable
  End Function

  ''' <summary>
  ''' Main is added first because the per-connection overload uses data.Tables(0) as its summary
  ''' table. The index counts only the connections that are tested and starts at 1, so it is never
  ''' zero and every result table gets a conIndex column.
  ''' </summary>
  Public Shared Function TestDB(connectionStrings As List(Of DBConnection)) As DataSet
    Dim returnData As New DataSet("Datenbanken")
    Try
      Dim i = 1
      Dim dtMainTable As New DataTable("Main")
      returnData.Tables.Add(dtMainTable)
      If (Not connectionStrings Is Nothing) Then
        For Each connectionString As DBConnection In connectionStrings
          If Not connectionString Is Nothing AndAlso Not connectionString.ConnectionString Is Nothing Then
            TestDB(connectionString, returnData, i)
            i += 1
          End If
        Next
      End If

    Catch ex As Exception
      MsgBox(ex.ToString)
    End Try
    Return returnData
  End Function

  ''' <summary>
  ''' Sorts the caller's list in place and adds one row per URL, duplicates included.
  ''' </summary>
  Public Shared Function TestUrls(urls As List(Of String), Optional timeOut As Integer = 500) As DataTable
    Dim returnTable As New DataTable("URLs")
    Try
      returnTable.Columns.Add("URL", GetType(String))
      If (Not urls Is Nothing) Then
        urls.Sort()
        For Each sUrl As String In urls
          Dim row As DataRow = returnTable.NewRow
          row("URL") = sUrl
          TestURL(sUrl, row, timeOut)
          returnTable.Rows.Add(row)
        Next
      End If
    Catch ex As Exception
      MsgBox(ex.ToString)
    End Try

    Return returnTable
  End Function

#End Region

  ''' <summary>
  ''' When no ping result comes back, Ping is False and PingTime is 0, so every row still gets both
  ''' columns.
  ''' </summary>
  Protected Shared Sub TestURL(url As String, ByRef row As DataRow, Optional timeOut As Integer = 500)
    Dim performance As SQLPerformanceResult = Network.PingResult(url, timeOut)
    Dim bSuccess As Boolean = False
    Dim dPingTime As Double = 0D
    If Not performance Is Nothing Then
      bSuccess = performance.Success
      dPingTime = performance.TimeDiffSec
    End If
    AddValueToRow(row, "Ping", bSuccess)
    AddValueToRow(row, "PingTime", dPingTime)
    AddValueToRow(row, "Valid", Network.IsUrlValid(url, ""))
  End Sub

  Protected Shared Sub TestDB(testDB As DBConnection, ByRef data As DataSet, index As Integer)
    Dim returnTable As DataTable
    Dim row As DataRow
    Dim myConnectionString As String
    Dim myConnectionType As ConnectionType = ConnectionType.Fehler
    Dim myOpen As Boolean = False
    Try
      ' Tables(0) is the Main table that the public overload adds.
      returnTable = data.Tables(0)
      myConnectionType = ConnectionType.Fehler
      myOpen = False
      ' ConnectionString is read before the null check below, so testDB must not be Nothing; the
      ' public overload filters those entries out.
      myConnectionString = testDB.ConnectionString
      row = returnTable.NewRow
      AddValueToRow(row, "ID", index)
      AddValueToRow(row, "Name", testDB.Name)
      If Not testDB Is Nothing Then
        myConnectionType = testDB.Type
        If Not testDB.DataBase Is Nothing Then
          myOpen = testDB.DataBase.OpenConnection
          Dim dPing As Double = 0D
          Dim bPing As Boolean = False

          ' Only SQL connections are pinged, by their server name; other types keep Ping False and
          ' PingTime 0.
          If myConnectionType = ConnectionType.SQL Then
            Dim ping As SQLPerformanceResult = Network.PingResult(CType(testDB.DataBase, ISH.XMLStructure.ISHSqlServerDS).ServerName, 500)
            If Not ping Is Nothing Then
              dPing = ping.TimeDiffSec
              bPing = ping.Success
            End If
          End If

          AddValueToRow(row, "Ping", bPing)
          AddValueToRow(row, "PingTime", dPing)

          ' The version query, speed tests and diagnostic queries run only when OpenConnection
          ' returned True.
          If myOpen Then
            Dim serverVersions As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.ServerVersion(myConnectionType), testDB.DataBase)
            If Not serverVersions Is Nothing AndAlso serverVersions.Success AndAlso Not serverVersions.QueryResult Is Nothing AndAlso serverVersions.QueryResult.Rows.Count > 0 Then
              AddValueToRow(row, "Version", serverVersions.QueryResult.Rows(0)(0).ToString)
            Else
              AddValueToRow(row, "Version", "Fehler beim Auslesen!")
            End If

            KBTestToRow(row, 5, testDB.DataBase)
            KBTestToRow(row, 10, testDB.DataBase)
            KBTestToRow(row, 100, testDB.DataBase)
            ' Only the 1000 KB test also writes a KB/s column.
            KBTestToRow(row, 1000, testDB.DataBase, , True)

            Dim activityMonitor As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.ActivityMonitor(myConnectionType), testDB.DataBase)
            Dim DBIndex As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.IndexFragmentation(myConnectionType), testDB.DataBase)
            Dim longRunsSQL As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.LongSQLDuration(myConnectionType), testDB.DataBase)
            Dim openSQLs As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.OpenSQLs(myConnectionType), testDB.DataBase)
            Dim runningJobs As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.RunningSQLJobs(myConnectionType), testDB.DataBase)
            Dim allOpenConnections As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.OpenConnectionsPerDB(myConnectionType), testDB.DataBase)
            Dim allTables As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.AllTables(myConnectionType), testDB.DataBase)
            Dim biggestCPU As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.SQLCPU(myConnectionType), testDB.DataBase)
            Dim infoDB As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.TableInfo(myConnectionType), testDB.DataBase)
            Dim sizeDB As SQLPerformanceResult = DBLayer.RunQuery(DBStatement.TableSize(myConnectionType), testDB.DataBase)

            ' Results of the same statement from different connections share a table name, so they
            ' merge into one table and conIndex tells them apart.
            TableToDataSet(data, activityMonitor, index)
            TableToDataSet(data, DBIndex, index)
            TableToDataSet(data, longRunsSQL, index)
            TableToDataSet(data, openSQLs, index)
            TableToDataSet(data, runningJobs, index)
            TableToDataSet(data, allOpenConnections, index)
            TableToDataSet(data, allTables, index)
            TableToDataSet(data, biggestCPU, index)
            TableToDataSet(data, infoDB, index)
            TableToDataSet(data, sizeDB, index)
          End If
        End If
      End If
      ' Set after all branches, so a connection without a data source still gets a row with its
      ' type and Open False.
      AddValueToRow(row, "Typ", myConnectionType.ToString)
      AddValueToRow(row, "Open", myOpen)
      returnTable.Rows.Add(row)

    Catch ex As Exception
      MsgBox(ex.ToString)
    End Try
  End Sub

  Protected Shared Sub TableToDataSet(dataset As DataSet, result As SQLPerformanceResult, Optional addIndexColumn As Integer = Nothing)
    If Not dataset Is Nothing AndAlso Not result Is Nothing Then
      TableToDataSet(dataset, result.QueryResult, addIndexColumn)
    End If
  End Sub

  ''' <summary>
  ''' addIndexColumn defaults to Nothing, which is 0 for an Integer, so an index of 0 adds no
  ''' conIndex column. The DefaultValue fills the index into the existing rows. A table whose name
  ''' already exists is merged, because a DataSet cannot hold two tables with the same name.
  ''' </summary>
  Protected Shared Sub TableToDataSet(dataset As DataSet, table As DataTable, Optional addIndexColumn As Integer = Nothing)
    If Not dataset Is Nothing AndAlso Not table Is Nothing Then

      If addIndexColumn <> Nothing Then

        If Not table.Columns.Contains("conIndex") Then
          Dim col As New DataColumn("conIndex", GetType(Integer))
          col.DefaultValue = addIndexColumn
          table.Columns.Add(col)
        End If
      End If

      If dataset.Tables.Contains(table.TableName) Then
        dataset.Tables(table.TableName).Merge(table)
      Else
        dataset.Tables.Add(table)
      End If
    End If

  End Sub

  ''' <summary>
  ''' A path that ends in a backslash once trailing whitespace is trimmed is treated as a directory:
  ''' "C:\Temp\ " gives a directory entry, while "C:\Temp" gives a file entry.
  ''' </summary>
  Protected Shared Function TestPath(path As String, Optional allSubItems As Boolean = False) As BaseFileDirInfos
    Dim returnFileInfo As BaseFileDirInfos = Nothing
    If path.TrimEnd.EndsWith("\") Then
      returnFileInfo = New DirectoryInfos(path, False, Nothing, allSubItems, True)
    Else
      returnFileInfo = New FileInfos(path, Nothing)
    End If

    Return returnFileInfo
  End Function

  ''' <summary>
  ''' A Nothing value is skipped entirely, so no column is created for it.
  ''' </summary>
  Public Shared Sub AddValueToRow(ByRef row As DataRow, colName As String, value As Object, Optional defaultValue As Object = Nothing)
    If Not value Is Nothing Then
      AddValueToRow(row, colName, value, value.GetType, defaultValue)
    End If
  End Sub

  Public Shared Sub AddValueToRow(ByRef row As DataRow, colName As String, value As Object, colType As Type, Optional defaultValue As Object = Nothing)
    ' A call with Nothing as the fourth argument lands here; it takes the type from the value as
    ' the overload above does.
    If colType Is Nothing AndAlso Not value Is Nothing Then colType = value.GetType
    ' The default value is set only when the column is created, never on later calls.
    If Not row Is Nothing AndAlso Not row.Table Is Nothing AndAlso Not colType Is Nothing Then
      If Not row.Table.Columns.Contains(colName) Then
        row.Table.Columns.Add(colName, colType)
        If Not defaultValue Is Nothing Then
          row.Table.Columns.Item(colName).DefaultValue = defaultValue
        End If
      End If

      row(colName) = value
    End If
  End Sub

  ''' <summary>
  ''' Runs RunByteQuery with kb*1024 bytes, repeated runs times, and stores the average seconds
  ''' rounded to five places in a column such as "5KBTest". A run with no result adds nothing to the
  ''' sum but still counts in the average.
  ''' </summary>
  Protected Shared Sub KBTestToRow(ByRef row As DataRow, kb As Integer, ds As ISH.XMLStructure.ISHDataSource, Optional runs As Integer = 5, Optional kbPerSec As Boolean = False)
    Dim returnValue As Double = 0D
    Dim bytes As Integer = kb * 1024
    For i As Integer = 1 To runs
      Dim tmp As SQLPerformanceResult = DBLayer.RunByteQuery(bytes, ds)
      If Not tmp Is Nothing Then
        returnValue += tmp.TimeDiffSec
      End If
    Next

    AddValueToRow(row, kb & "KBTest", Math.Round(returnValue / runs, 5))
    If kbPerSec Then
      ' Total kilobytes divided by total time: for kb 1000, 5 runs and 2.0 s in all, 5000 / 2.0 =
      ' 2500. A total time of 0 gives positive infinity.
      Dim result As Double = Math.Round((kb * runs) / returnValue, 2)

      AddValueToRow(row, "KB/s", result)
    End If
  End Sub

#End Region

End Class

''' <summary>
''' Derived classes supply Name, Info and RunTest, which takes a database parameter and returns an
''' SQLPerformanceResult.
''' </summary>
<Serializable()>
Public MustInherit Class BaseTest

#Region "Properties"

  ''' <summary>
  ''' Each instance gets a new Guid when it is constructed, and Key exposes it read-only.
  ''' </summary>
  Private m_Key As Guid = Guid.NewGuid

  Public MustOverride ReadOnly Property Info As String
  Public ReadOnly Property Key As Guid
    Get
      Return m_Key
    End Get
  End Property

  Public MustOverride ReadOnly Property Name As String

#End Region

#Region "Methods"

  Public MustOverride Function RunTest(ByVal param As System.Data.Common.DbParameter) As SQLPerformanceResult

#End Region

End Class

''' <summary>
''' Success starts as False and Exception as Nothing unless a constructor sets them.
''' </summary>
Public Class TestSQLResult
  Public Property Success As Boolean = False
  Public Property Exception As Exception = Nothing

  Public Sub New()

  End Sub
  Public Sub New(result As Boolean)
    Success = result
  End Sub
  Public Sub New(result As Boolean, ex As Exception)
    Success = result
    Exception = ex
  End Sub
End Class
