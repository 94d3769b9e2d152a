' Holds what is known about one file or folder (path, existence, timestamps, extension,
' attributes, parent folder and security data) and fills it from an IO.FileInfo or
' IO.DirectoryInfo. DirectoryInfos.GetInfo fills these through GetBaseDirectoryInfo, and
' GetBaseFileInfo takes the same steps for a file. Each read sits in its own Try, so one failing
' read leaves that property at its earlier value while the others still fill. Timestamps,
' extension, attributes and parent are read only when the path exists. m_IsParent stops the climb
' up the tree: a parent wrapper is built with isParent True, so it never builds a parent of its
' own.
Imports System.Runtime.CompilerServices
Imports System.Security.AccessControl
Imports System.Xml.Serialization
Imports System.IO

#Region "Basic Inherit Class"
Public MustInherit Class BaseFileDirInfos
    Public Property FullName As String
    Public Property Name As String
    ''' <summary>
    ''' Starts False and stays False when the existence check throws, which then skips every later
    ''' read.
    ''' </summary>
    Public Property Exists As Boolean = False
    ''' <summary>
    ''' Nullable, so a missing item or a failed read leaves Nothing rather than a default date.
    ''' </summary>
    Public Property CreationTime As Date?
    Public Property LastAccessTime As Date?
    Public Property LastWriteTime As Date?
    Public Property ParentFolder As DirectoryInfos
    Public Property Extension As String
    Public Property Attributes As FileAttributes
    Public Property Group As String
    Public Property Owner As String
    Public Property AuditRules As AuthorizationRuleCollection
    Public Property AccessRules As AuthorizationRuleCollection
    ''' <summary>
    ''' True for a wrapper built as someone's parent; it then builds no ParentFolder, and
    ''' DirectoryInfos does not read its children either.
    ''' </summary>
    Protected m_IsParent As Boolean

    Protected MustOverride Sub GetInfo()

    ''' <summary>
    ''' Takes the table ByRef so an implementation can create it when the caller passes Nothing and
    ''' hand it back.
    ''' </summary>
    Public MustOverride Sub ToDataTable(ByRef table As DataTable)

    ''' <summary>
    ''' Writes the columns that file and folder rows share, in this order, so both kinds of row
    ''' fill the same columns.
    ''' </summary>
    Protected Sub AddBaseValuesToRow(row As DataRow)
        Testing.AddValueToRow(row, "FullName", FullName, Nothing)
        Testing.AddValueToRow(row, "Name", Name, Nothing)
        Testing.AddValueToRow(row, "Exists", Exists, Nothing)
        Testing.AddValueToRow(row, "CreationTime", CreationTime, Nothing)
        Testing.AddValueToRow(row, "LastAccessTime", LastAccessTime, Nothing)
        Testing.AddValueToRow(row, "LastWriteTime", LastWriteTime, Nothing)
        Testing.AddValueToRow(row, "Extension", Extension, Nothing)
        ' Stored as the flag names, for example "ReadOnly, Archive", not as a number.
        Testing.AddValueToRow(row, "Attributes", Attributes.ToString, Nothing)
    End Sub

    Protected Sub GetBaseFileInfo(fileInfo As IO.FileInfo)
        Try
            Me.FullName = fileInfo.FullName

        Catch ex As Exception

        End Try

        ' Existence comes from IO.File.Exists on the full name, so a path that names a folder
        ' counts as not existing here.
        Try
            Me.Exists = IO.File.Exists(Me.FullName)
        Catch ex As Exception

        End Try

        If Me.Exists Then
            Try
                Me.CreationTime = fileInfo.CreationTime
            Catch ex As Exception

            End Try

            Try
                Me.LastAccessTime = fileInfo.LastAccessTime
            Catch ex As Exception

            End Try

            Try
                Me.LastWriteTime = fileInfo.LastWriteTime
            Catch ex As Exception

            End Try


            Try
                Me.Extension = fileInfo.Extension
            Catch ex As Exception

            End Try

            Try
                Me.Attributes = fileInfo.Attributes
            Catch ex As Exception

            End Try

            Try
                ' A ParentFolder already set by a constructor is kept. Otherwise the new parent is
                ' built with isParent True, so it stops there.
                If Not m_IsParent AndAlso Me.ParentFolder Is Nothing Then
                    Me.ParentFolder = New DirectoryInfos(fileInfo.Directory, True)
                End If

            Catch ex As Exception

            End Try

        End If
    End Sub

    Protected Sub GetBaseDirectoryInfo(dir As IO.DirectoryInfo)
        Try
            Me.FullName = dir.FullName

        Catch ex As Exception

        End Try

        Try
            Me.Name = dir.Name
        Catch ex As Exception

        End Try

        Try
            ' Asks the disk again through IO.Directory.Exists rather than using the
            ' DirectoryInfo's own flag.
            Me.Exists = IO.Directory.Exists(Me.FullName)
        Catch ex As Exception

        End Try

        If Me.Exists Then
            Try
                Me.CreationTime = dir.CreationTime
            Catch ex As Exception

            End Try

            Try
                Me.LastAccessTime = dir.LastAccessTime
            Catch ex As Exception

            End Try

            Try
                Me.LastWriteTime = dir.LastWriteTime
            Catch ex As Exception

            End Try


            Try
                Me.Extension = dir.Extension
            Catch ex As Exception

            End Try

            Try
                Me.Attributes = dir.Attributes
            Catch ex As Exception

            End Try

            Try
                If Not m_IsParent AndAlso Me.ParentFolder Is Nothing Then
                    ' For a root folder dir.Parent is Nothing, so the parent wrapper gets no
                    ' DirectoryInfo and its GetInfo leaves all its properties unset.
                    Me.ParentFolder = New DirectoryInfos(dir.Parent, True)
                End If

            Catch ex As Exception

            End Try

        End If
    End Sub


End Class
#End Region
