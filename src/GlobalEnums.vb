Imports System.Data.OracleClient


Public Enum ConnectionType

    SQL
    SQLCe
    Oracle
    Access
    Fehler
    ''' <summary>
    ''' MSSQL and Azure_SQL share SQL's value, so they compare equal to SQL.
    ''' </summary>
    MSSQL = SQL
    Azure_SQL = SQL

End Enum

Public Enum State
    ToDo
    Progress
    OK
    [Error]
    ''' <summary>
    ''' Problem aliases Error, so Info gets value 4.
    ''' </summary>
    Problem = [Error]
    Info
End Enum

Public Enum Bytes
    Bits
    Bytes
    KB
    MB
    GB
    TB
End Enum

Public Enum enum_SQLArt

    [Select] = 1
    Update = 2
    Delete = 3
    Insert = 4
    Create = 5
    Drop = 6
    ''' <summary>
    ''' Values 7 through 9 are unused.
    ''' </summary>
    Executes = 10

End Enum
