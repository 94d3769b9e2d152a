''' <summary>
''' Holds a shared DataSource, built from application settings or from explicit values, that
''' connection tests and timed queries use whenever no other data source is passed. Tests and
''' queries catch their own errors and return result objects with a success flag, start and end
''' times and any exception. SetDataSource must run before the parameterless TestConnection, and
''' before RunQuery or RunByteQuery are called without a data source. Export writes task results as
''' one XML document, and GetConnectionStringType finds a provider by trying to open a connection
''' string with each supported kind in turn, which DBConnection uses to fill in its type.
''' </summary>
Public MustInherit Class DBLayer
    Public Shared Property DataSource As ISH.XMLStructure.ISHDataSource

    Public Shared Function GetSettingsServerInstance() As String
        ' Path.Combine joins the two parts with the directory separator, so server "srv" and
        ' instance "SQLEXPRESS" give "srv\SQLEXPRESS"; an empty instance returns the server name
        ' unchanged.
        Return IO.Path.Combine(My.Settings.Server, My.Settings.SQLInstanz)
    End Function

    Public Shared Function GetServerInstance(server As String, instance As String) As String
        Return IO.Path.Combine(server, instance)
    End Function

    Public Shared Sub SetDataSource()
        DataSource = New ISH.XMLStructure.ISHSqlServerDS(GetSettingsServerInstance, My.Settings.Db, My.Settings.user, My.Settings.pw)
    End Sub

    Public Shared Sub SetDataSource(ByVal server As String, ByVal db As String, ByVal user As String, ByVal pw As String)
        DataSource = New ISH.XMLStructure.ISHSqlServerDS(server, db, user, pw)
    End Sub

    Public Shared Function TestConnection() As TestSQLResult
        Return TestConnection(DataSource)
    End Function

    ''' <summary>
    ''' This tests a separate data source built from the given values and leaves the shared
    ''' DataSource unchanged; it is disposed whether the test succeeds or fails. Errors raised by
    ''' Dispose are swallowed so they cannot replace the test result.
    ''' </summary>
    Public Shared Function TestConnection(ByVal server As String, ByVal db As String, ByVal user As String, ByVal pw As String) As TestSQLResult
        Dim ds As ISH.XMLStructure.ISHDataSource = New ISH.XMLStructure.ISHSqlServerDS(server, db, user, pw)
        Dim result As TestSQLResult = TestConnection(ds)

        Try
            If ds IsNot Nothing Then ds.Dispose()
        Catch ex As Exception
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Result holds either the value of OpenConnection or the exception it raised; a Nothing data
    ''' source returns an untouched result.
    ''' </summary>
    Public Shared Function TestConnection(ByVal ds As ISH.XMLStructure.ISHDataSource) As TestSQLResult
        Dim result As New TestSQLResult
        If ds IsNot Nothing Then
            Try
                result.Success = ds.OpenConnection
            Catch ex As Exception
                result.Exception = ex
            Finally
                ' Runs after both success and failure, so the test does not leave the connection
                ' open.
                If ds.ConnOpen Then ds.CloseConnection()
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Führt eine Abfrage zu kontrolle der Verbindung aus
    ''' </summary>
    Public Shared Function RunByteQuery(ByVal bytes As Integer, Optional ByVal ds As ISH.XMLStructure.ISHDataSource = Nothing) As SQLPerformanceResult
        Dim result As New SQLPerformanceResult
        Try
            ' If the shared DataSource is also Nothing, the next line throws and the exception
            ' ends up in result.Exception.
            If ds Is Nothing Then ds = DataSource

            Dim params() As Data.Common.DbParameter = {ds.GetNewParameter("@size", Math.CreateBytes(bytes))}

            result.StartTime = Now
            ' The query only selects the parameter back, so the timed span covers sending the
            ' value to the server and receiving it again. A timeout setting that is not a valid
            ' integer throws here and is caught.
            result.QueryResult = ds.RunQueryTimeOut("select @size as [Daten]", Convert.ToInt32(My.Settings.SQLTimeOut), params)
            result.EndTime = Now
            If result.QueryResult IsNot Nothing Then
                If result.QueryResult.Rows.Count > 0 Then
                    ' Success needs at least one returned row, not just a call that does not
                    ' throw.
                    result.Success = True
                End If
            End If
        Catch ex As Exception
            result.Exception = ex
            ' Stamps an end time when the failure came before it was set, so a duration can still
            ' be computed from a failed run.
            If Not result.EndTime.HasValue Then result.EndTime = Now
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Führt eine SQL abfrage aus
    ''' </summary>
    ''' <param name="query">Die Auszuführende Abfrage</param>
    Public Shared Function RunQuery(ByVal query As String, Optional ByVal ds As ISH.XMLStructure.ISHDataSource = Nothing) As SQLPerformanceResult
        Dim result As New SQLPerformanceResult
        Try
            If ds Is Nothing Then ds = DataSource

            result.StartTime = Now
            result.QueryResult = ds.RunQueryTimeOut(query, Convert.ToInt32(My.Settings.SQLTimeOut))
            result.EndTime = Now
            ' Here success only means RunQueryTimeOut returned without throwing, whether or not it
            ' returned rows.
            result.Success = True
        Catch ex As Exception
            result.Exception = ex
            If Not result.EndTime.HasValue Then result.EndTime = Now
        End Try
        Return result
    End Function

    Public Shared Function RunQuery(ByVal query As SQlQueryInfo, Optional ByVal ds As ISH.XMLStructure.ISHDataSource = Nothing) As SQLPerformanceResult
        Dim result As New SQLPerformanceResult

        ' A Nothing query returns a fresh result with no QueryResult and no exception.
        If query IsNot Nothing Then
            result = RunQuery(query.Query, ds)
            ' Names the returned table after the query's TableName, so results from several
            ' queries can be told apart.
            If result IsNot Nothing AndAlso result.QueryResult IsNot Nothing Then result.QueryResult.TableName = query.TableName
        End If

        Return result
    End Function

    Public Shared Function SerializeToString(ByVal serObject As Object) As String
        Dim stream As IO.MemoryStream = Serialize(serObject)
        If stream IsNot Nothing Then Return System.Text.Encoding.UTF8.GetString(stream.ToArray)
        Return ""
    End Function

    Public Shared Function Serialize(ByVal serObject As Object) As IO.MemoryStream
        Dim stream As New IO.MemoryStream
        ' A Nothing serObject fails here on GetType, and the exception reaches the caller.
        Dim xs As New Xml.Serialization.XmlSerializer(serObject.GetType)

        xs.Serialize(stream, serObject)

        ' Rewinds the stream so a caller reading it starts at the first byte.
        stream.Position = 0

        Return stream
    End Function

    Public Shared Sub Export(ByVal tasks As List(Of TaskViewModel), ByVal path As String)
        ' The root element is written by hand and declares the xsi and xsd namespaces once for
        ' every task inside it.
        Dim text As String = "<?xml version=""1.0""?>" & vbCrLf
        text &= "<PerformanceTest xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"
        If tasks IsNot Nothing Then
            Dim ser As String
            For Each task As TaskViewModel In tasks
                ser = SerializeToString(task)
                ' Removes any occurrence of this exact declaration and namespace text from each
                ' task's XML, so the pieces can sit as children of the single root.
                ser = ser.Replace("<?xml version=""1.0""?>", "").Replace(" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""", "")
                text &= ser & vbCrLf
            Next
        End If
        text &= "</PerformanceTest>"

        ' Overwrites any existing file at path.
        IO.File.WriteAllText(path, text)
    End Sub

    Public Shared Function GetConnectionStringType(ByVal connStr As String, Optional ByRef connection As ISH.XMLStructure.ISHDataSource = Nothing) As ConnectionType
        ' Stays Fehler when every kind fails. Exceptions from each attempt only go to debug
        ' output.
        Dim result As ConnectionType = ConnectionType.Fehler
        Try
            ' Kinds are tried in a fixed order (SQL Server, SQL CE, Access, then Oracle), and the
            ' first connection that opens decides the result. For Oracle or Fehler, connection
            ' still refers to the last ISH data source that was tried.
            connection = New ISH.XMLStructure.ISHSqlServerDS

            DirectCast(connection, ISH.XMLStructure.ISHSqlServerDS).ConnStr = connStr
            If connection IsNot Nothing AndAlso connection.OpenConnection Then result = ConnectionType.SQL
        Catch ex As Exception
            Debug.WriteLine(ex)
        End Try

        If result = ConnectionType.Fehler Then
            Try
                connection = New ISH.XMLStructure.ISHSqlCEServerDS

                DirectCast(connection, ISH.XMLStructure.ISHSqlCEServerDS).ConnStr = connStr
                If connection IsNot Nothing AndAlso connection.OpenConnection Then result = ConnectionType.SQLCe
            Catch ex As Exception
                Debug.WriteLine(ex)
            End Try
        End If

        If result = ConnectionType.Fehler Then
            Try
                ' Parses the string as key=value pairs; a malformed string throws and skips to the
                ' Oracle attempt.
                Dim con As Data.Odbc.OdbcConnectionStringBuilder = New Data.Odbc.OdbcConnectionStringBuilder(connStr)

                If con IsNot Nothing Then
                    connection = New ISH.XMLStructure.ISHAccessDS

                    DirectCast(connection, ISH.XMLStructure.ISHAccessDS).AccessMDB = CStr(con.Item("Data Source"))

                    'This is if there is a password given
                    For Each key As String In con.Keys
                        ' Matches any key that contains "password" in any case, e.g. "Jet
                        ' OLEDB:Database Password"; only the first such key is used.
                        If key.ToLower Like "*password*" Then
                            connection.PassWd = CStr(con.Item(key))
                            Exit For
                        End If
                    Next

                    If connection IsNot Nothing AndAlso connection.OpenConnection Then result = ConnectionType.Access
                End If
            Catch ex As Exception
                Debug.WriteLine(ex)
            End Try
        End If

        If result = ConnectionType.Fehler Then
            Try
                ' Uses a separate OracleConnection because no ISH data source is assigned for
                ' Oracle.
                Dim con As New Data.OracleClient.OracleConnection(connStr)
                If con IsNot Nothing Then
                    con.Open()
                    If con.State = ConnectionState.Open Then result = ConnectionType.Oracle
                    ' Only the type is wanted here, so the connection is closed again.
                    con.Close()
                End If
            Catch ex As Exception
                Debug.WriteLine(ex)
            End Try
        End If

        Return result
    End Function
End Class

''' <summary>
''' Pairs a data source with its ConnectionType, connection string and display name. Every
''' constructor chains to New(), so Type starts as Fehler.
''' </summary>
Public Class DBConnection
    Private m_DataBase As ISH.XMLStructure.ISHDataSource
    Public Property DataBase As ISH.XMLStructure.ISHDataSource
        Get
            Return Me.m_DataBase
        End Get
        Set(ByVal value As ISH.XMLStructure.ISHDataSource)
            Me.m_DataBase = value
            ' ConnectionString is refreshed only when the data source has a Connection; otherwise
            ' the previous string is kept.
            If Me.m_DataBase IsNot Nothing AndAlso Me.m_DataBase.Connection IsNot Nothing Then Me.ConnectionString = Me.m_DataBase.Connection.ConnectionString
        End Set
    End Property
    Public Property Type As ConnectionType
    Public Property ConnectionString As String

    Public Property Name As String

    Public Sub New()
        Me.Type = ConnectionType.Fehler
    End Sub

    Public Sub New(ByVal dataBase As ISH.XMLStructure.ISHDataSource)
        Me.New()
        Me.DataBase = dataBase
        ' The type comes from the runtime class of the data source; any other class leaves Type as
        ' Fehler.
        If TypeOf Me.DataBase Is ISH.XMLStructure.ISHSqlServerDS Then
            Me.Type = ConnectionType.SQL
        ElseIf TypeOf Me.DataBase Is ISH.XMLStructure.ISHSqlCEServerDS Then
            Me.Type = ConnectionType.SQLCe
        ElseIf TypeOf Me.DataBase Is ISH.XMLStructure.ISHAccessDS Then
            Me.Type = ConnectionType.Access
        End If
    End Sub
    Public Sub New(ByVal dataBase As ISH.XMLStructure.ISHDataSource, ByVal name As String)
        Me.New(dataBase)
        Me.Name = name
    End Sub
    Public Sub New(ByVal dataBase As ISH.XMLStructure.ISHDataSource, ByVal type As ConnectionType)
        Me.New(dataBase)
        ' An explicit type replaces the one detected from the data source class.
        Me.Type = type
    End Sub
    Public Sub New(ByVal dataBase As ISH.XMLStructure.ISHDataSource, ByVal type As ConnectionType, ByVal name As String)
        Me.New(dataBase, type)
        Me.Name = name
    End Sub

    Public Sub New(ByVal connectionString As String)
        Me.New()
        Me.ConnectionString = connectionString
        ' DataBase is a property passed ByRef, so after the call Visual Basic writes the detected
        ' data source back through the setter. That write can replace the ConnectionString set
        ' just above with the one from that source's Connection.
        Me.Type = DBLayer.GetConnectionStringType(connectionString, Me.DataBase)
    End Sub
    Public Sub New(ByVal connectionString As String, ByVal name As String)
        Me.New(connectionString)
        Me.Name = name
    End Sub
End Class
