' Stand-in for the maker's data-source library ISH.XMLStructure (ISHDataSource and its SQL Server,
' SQL Server Compact and Access sources), which no registry serves.
' SQL Server cannot be had here: ISHSqlServerDS talks to a MariaDB server through MySqlConnector and
' puts its session into sql_mode MSSQL. SQL Server Compact and Access are Windows-only file
' databases: their sources open SQLite files through Mono.Data.Sqlite instead.
Imports System.Data.Common

Namespace ISH.XMLStructure

    ''' <summary>
    ''' Eine Datenquelle mit einer Verbindung, die erst beim ersten Gebrauch geöffnet wird.
    ''' </summary>
    Public MustInherit Class ISHDataSource
        Implements IDisposable

        Private m_Connection As DbConnection

        Public Property PassWd As String = ""

        ''' <summary>
        ''' Die Verbindung; eine noch geschlossene wird hier geöffnet, damit Befehle darauf sofort laufen.
        ''' </summary>
        Public ReadOnly Property Connection As DbConnection
            Get
                If m_Connection Is Nothing Then m_Connection = CreateConnection()
                If Not ConnOpen Then
                    Try
                        OpenConnection()
                    Catch ex As Exception
                        Debug.WriteLine(ex)
                    End Try
                End If
                Return m_Connection
            End Get
        End Property

        Public ReadOnly Property ConnOpen As Boolean
            Get
                Return m_Connection IsNot Nothing AndAlso m_Connection.State = ConnectionState.Open
            End Get
        End Property

        ''' <summary>
        ''' Baut die Verbindung aus den Einstellungen der Datenquelle.
        ''' </summary>
        Protected MustOverride Function CreateConnection() As DbConnection

        ''' <summary>
        ''' Wird nach jedem Öffnen aufgerufen.
        ''' </summary>
        Protected Overridable Sub Opened(connection As DbConnection)
        End Sub

        ''' <summary>
        ''' Verwirft eine Verbindung, deren Einstellungen sich geändert haben.
        ''' </summary>
        Protected Sub ResetConnection()
            If m_Connection IsNot Nothing Then m_Connection.Dispose()
            m_Connection = Nothing
        End Sub

        ''' <summary>
        ''' Öffnet die Verbindung; Fehler beim Öffnen werden weitergereicht.
        ''' </summary>
        Public Function OpenConnection() As Boolean
            If m_Connection Is Nothing Then m_Connection = CreateConnection()
            If Not ConnOpen Then
                m_Connection.Open()
                Opened(m_Connection)
            End If
            Return ConnOpen
        End Function

        Public Sub CloseConnection()
            If m_Connection IsNot Nothing Then m_Connection.Close()
        End Sub

        Public Function GetNewParameter(name As String, value As Object) As DbParameter
            Using cmd = Connection.CreateCommand
                Dim param = cmd.CreateParameter
                param.ParameterName = name
                param.Value = value
                Return param
            End Using
        End Function

        Public Function RunQueryTimeOut(sql As String, timeOut As Integer) As DataTable
            Return RunQueryTimeOut(sql, timeOut, Nothing)
        End Function

        ''' <summary>
        ''' Führt die Abfrage aus und gibt ihr erstes Ergebnis als Tabelle zurück.
        ''' </summary>
        Public Function RunQueryTimeOut(sql As String, timeOut As Integer, parameters() As DbParameter) As DataTable
            OpenConnection()
            Using cmd = m_Connection.CreateCommand
                cmd.CommandText = sql
                cmd.CommandTimeout = timeOut
                If parameters IsNot Nothing Then cmd.Parameters.AddRange(parameters)
                Dim table As New DataTable
                Using reader = cmd.ExecuteReader
                    table.Load(reader)
                End Using
                cmd.Parameters.Clear()
                Return table
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ResetConnection()
        End Sub
    End Class

    ''' <summary>
    ''' SQL Server, hier ein MariaDB-Server im sql_mode MSSQL.
    ''' </summary>
    Public Class ISHSqlServerDS
        Inherits ISHDataSource

        Private m_ConnStr As String = ""

        Public Sub New()
        End Sub

        ''' <summary>
        ''' server ist server\instanz oder server/instanz; verbunden wird mit dem Teil davor.
        ''' </summary>
        Public Sub New(server As String, db As String, user As String, pw As String)
            Dim builder As New MySqlConnector.MySqlConnectionStringBuilder
            builder.Server = HostOf(server)
            builder.Database = db
            builder.UserID = user
            builder.Password = pw
            PassWd = pw
            ConnStr = builder.ConnectionString
        End Sub

        Public ReadOnly Property ServerName As String

        ''' <summary>
        ''' Eine Verbindungszeichenfolge im Stil von SQL Server (Data Source, Initial Catalog, User ID, Password).
        ''' </summary>
        Public Property ConnStr As String
            Get
                Return m_ConnStr
            End Get
            Set(value As String)
                Dim builder As New MySqlConnector.MySqlConnectionStringBuilder(value)
                builder.Server = HostOf(builder.Server)
                _ServerName = builder.Server
                m_ConnStr = builder.ConnectionString
                ResetConnection()
            End Set
        End Property

        Private Shared Function HostOf(server As String) As String
            If server Is Nothing Then Return ""
            Return server.Split("\"c, "/"c)(0)
        End Function

        Protected Overrides Function CreateConnection() As DbConnection
            Return New MySqlConnector.MySqlConnection(m_ConnStr)
        End Function

        Protected Overrides Sub Opened(connection As DbConnection)
            Using cmd = connection.CreateCommand
                cmd.CommandText = "SET SESSION sql_mode = 'MSSQL'"
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' SQL Server Compact, hier eine SQLite-Datei (Data Source der Verbindungszeichenfolge).
    ''' </summary>
    Public Class ISHSqlCEServerDS
        Inherits ISHDataSource

        Private m_ConnStr As String = ""

        Public Property ConnStr As String
            Get
                Return m_ConnStr
            End Get
            Set(value As String)
                m_ConnStr = value
                ResetConnection()
            End Set
        End Property

        Protected Overrides Function CreateConnection() As DbConnection
            Dim builder As New DbConnectionStringBuilder
            builder.ConnectionString = m_ConnStr
            Return SqliteFile(CStr(builder("Data Source")), PassWd)
        End Function

        ''' <summary>
        ''' Eine Verbindung zu einer vorhandenen Datei; eine fehlende wird nicht angelegt.
        ''' </summary>
        Friend Shared Function SqliteFile(file As String, password As String) As DbConnection
            Dim builder As New DbConnectionStringBuilder
            builder("Data Source") = file
            builder("FailIfMissing") = "True"
            If Not String.IsNullOrEmpty(password) Then builder("Password") = password
            Return New Mono.Data.Sqlite.SqliteConnection(builder.ConnectionString)
        End Function
    End Class

    ''' <summary>
    ''' Access, hier eine SQLite-Datei (AccessMDB, Kennwort PassWd).
    ''' </summary>
    Public Class ISHAccessDS
        Inherits ISHDataSource

        Public Property AccessMDB As String = ""

        Protected Overrides Function CreateConnection() As DbConnection
            Return ISHSqlCEServerDS.SqliteFile(AccessMDB, PassWd)
        End Function
    End Class

End Namespace
