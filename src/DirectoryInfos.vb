' Wraps a folder and, when it is built, reads its base details and, unless it is a parent wrapper,
' its direct subfolders, files and security data (owner, group, audit and access rules as
' NTAccount names). Subfolders are built with ownSubItem False, so they read their own children
' only when subItems is True. By default the tree is therefore one level deep, and passing
' subItems True makes it full depth. ToDataTable flattens this folder, its parent, its files and
' its subfolders into one DataTable. It looks up an existing row by FullName and, when one is
' found, only refreshes the child counts and name lists.
Imports System.Runtime.CompilerServices
Imports System.Security.AccessControl
Imports System.Xml.Serialization
Imports System.IO

#Region "Directory Inherit Class"
Public Class DirectoryInfos
    Inherits BaseFileDirInfos

    ''' <summary>
    ''' Source of every value; when it is Nothing, GetInfo fills nothing and the lists stay Nothing.
    ''' </summary>
    Protected m_DirectoryInfo As System.IO.DirectoryInfo
    ''' <summary>
    ''' Passed on to each subfolder, so True makes every level read its children.
    ''' </summary>
    Protected m_SubItems As Boolean
    ''' <summary>
    ''' Lets this folder read its own children; subfolders always get False.
    ''' </summary>
    Protected m_OwnSubItems As Boolean
    Public Property SubDirectories As List(Of DirectoryInfos)
    Public Property SubFiles As List(Of FileInfos)


    ''' <summary>
    ''' Here isParent defaults to False, but in the other constructor it defaults to True. A wrapper
    ''' built from a path reads its children, while one built from a DirectoryInfo does not unless
    ''' False is passed.
    ''' </summary>
    Sub New(name As String, Optional isParent As Boolean = False, Optional parentFolder As DirectoryInfos = Nothing, Optional subItems As Boolean = False, Optional ownSubItem As Boolean = True)
        Me.New(New IO.DirectoryInfo(name), isParent, parentFolder, subItems, ownSubItem)
    End Sub

    Sub New(directoryInfo As IO.DirectoryInfo, Optional isParent As Boolean = True, Optional parentFolder As DirectoryInfos = Nothing, Optional subItems As Boolean = False, Optional ownSubItem As Boolean = True)

        Me.m_DirectoryInfo = directoryInfo
        Me.m_IsParent = isParent
        Me.m_SubItems = subItems
        Me.m_OwnSubItems = ownSubItem
        ' Set before GetInfo, so GetBaseDirectoryInfo finds a parent already and builds no second
        ' one; subfolders receive Me here.
        Me.ParentFolder = parentFolder
        GetInfo()
    End Sub

    Protected Overrides Sub GetInfo()
        If Me.m_DirectoryInfo IsNot Nothing Then
            GetBaseDirectoryInfo(Me.m_DirectoryInfo)

            ' Created even for a missing folder or a parent wrapper, so counts come out as 0.
            If SubDirectories Is Nothing Then
                SubDirectories = New List(Of DirectoryInfos)
            End If

            If SubFiles Is Nothing Then
                SubFiles = New List(Of FileInfos)
            End If

            If Exists Then
                ' Worked example: a top-level default wrapper has isParent False, subItems False
                ' and ownSubItem True, so this is True. Its subfolders get subItems False and
                ' ownSubItem False, so for them it is False and they read no children or security
                ' data.
                If Not m_IsParent And (m_SubItems Or m_OwnSubItems) Then

                    Try
                        ' If the listing fails, for example when access is denied, the list stays
                        ' empty. The inner Try skips only the one entry that fails.
                        For Each di As IO.DirectoryInfo In Me.m_DirectoryInfo.GetDirectories()
                            Try
                                Me.SubDirectories.Add(New DirectoryInfos(di, False, Me, m_SubItems, False))
                            Catch ex As Exception

                            End Try


                        Next
                    Catch ex As Exception

                    End Try

                    Try

                        For Each fi As IO.FileInfo In Me.m_DirectoryInfo.GetFiles()
                            Try
                                Me.SubFiles.Add(New FileInfos(fi, Me))
                            Catch ex As Exception

                            End Try

                        Next
                    Catch ex As Exception

                    End Try

                    Try
                        Dim sec = Me.m_DirectoryInfo.GetAccessControl()

                        If sec IsNot Nothing Then

                            Try
                                ' Both flags ask for explicit and inherited rules. Reading audit
                                ' rules needs extra rights on Windows, so this read may fail alone
                                ' while the others still run.
                                Me.AuditRules = sec.GetAuditRules(True, True, GetType(System.Security.Principal.NTAccount))
                            Catch ex As Exception

                            End Try

                            Try
                                Dim g = sec.GetGroup(GetType(System.Security.Principal.NTAccount))
                                If g IsNot Nothing Then
                                    Me.Group = g.Value
                                End If
                            Catch ex As Exception

                            End Try


                            Try
                                Dim o = sec.GetOwner(GetType(System.Security.Principal.NTAccount))
                                If o IsNot Nothing Then
                                    Me.Owner = o.Value
                                End If
                            Catch ex As Exception

                            End Try


                            Try
                                Me.AccessRules = sec.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))
                            Catch ex As Exception

                            End Try

                        End If
                    Catch ex As Exception

                    End Try


                End If

            End If
        End If
    End Sub

    Public Overrides Sub ToDataTable(ByRef table As DataTable)
        ' A Nothing table is replaced, and because the parameter is ByRef the caller gets the new
        ' one back.
        If table Is Nothing Then
            table = New DataTable
        End If

        Try

            If SubDirectories Is Nothing Then
                SubDirectories = New List(Of DirectoryInfos)
            End If

            If SubFiles Is Nothing Then
                SubFiles = New List(Of FileInfos)
            End If

            Dim rowarr() As DataRow = Nothing
            If table.Columns.Contains("FullName") Then
                ' Doubles quotes for the Select filter, for example O'Neil becomes 'O''Neil'. A
                ' Nothing FullName searches for ''.
                rowarr = table.Select("FullName = '" & If(Me.FullName, "").Replace("'", "''") & "'")
            End If

            If rowarr Is Nothing OrElse rowarr.Count = 0 Then

                Dim row As DataRow = table.NewRow
                AddBaseValuesToRow(row)
                Testing.AddValueToRow(row, "SubFoldersCount", SubDirectories.Count, Nothing)
                Testing.AddValueToRow(row, "SubFilesCount", SubFiles.Count, Nothing)

                ' The row is added before the recursion below. A subfolder's call reaches this
                ' folder again as its ParentFolder, finds this row by FullName and takes the
                ' update branch. Since the counts written above match, it recurses no further.
                table.Rows.Add(row)
                If Me.ParentFolder IsNot Nothing Then
                    Testing.AddValueToRow(row, "ParentFolder", Me.ParentFolder.FullName, Nothing)
                    Me.ParentFolder.ToDataTable(table)
                End If
                Dim subdirs As String = ""
                Dim subfileNames As String = ""
                For Each file In SubFiles

                    ' Names are joined with " *,* ", for example "a.txt *,* b.txt *,* " before
                    ' trimming.
                    subfileNames = subfileNames & file.Name & " *,* "
                    file.ToDataTable(table)
                Next

                For Each subDir In SubDirectories
                    subdirs = subdirs & subDir.Name & " *,* "
                    subDir.ToDataTable(table)
                Next
                ' TrimEnd removes any trailing spaces, asterisks and commas, so "a *,* b *,* "
                ' becomes "a *,* b".
                subdirs = subdirs.TrimEnd(" *,* ".ToCharArray)
                subfileNames = subfileNames.TrimEnd(" *,* ".ToCharArray)
                Testing.AddValueToRow(row, "SubDirs", subdirs, Nothing)
                Testing.AddValueToRow(row, "SubFiles", subfileNames, Nothing)

                ' Group and Owner are set only for folders whose security data was read, so other
                ' rows leave these columns untouched.
                If Group IsNot Nothing Then
                    Testing.AddValueToRow(row, "Group", Group, Nothing)
                End If

                If Owner IsNot Nothing Then
                    Testing.AddValueToRow(row, "Owner", Owner, Nothing)
                End If
            Else
                'update the childs if changed

                Dim row As DataRow = rowarr(0)

                ' An update happens only when the new count is non-zero and different, so a folder
                ' that has become empty keeps its old count. SubDirs holds names, as in a new row.
                If SubDirectories.Count > 0 AndAlso SubDirectories.Count <> row("SubFoldersCount") Then
                    'subdirs have changed
                    Testing.AddValueToRow(row, "SubFoldersCount", SubDirectories.Count, Nothing)
                    Dim subdirs As String = ""
                    For Each subDir In SubDirectories
                        subdirs = subdirs & subDir.Name & " *,* "
                        ' Children are revisited only when the count changed; each one either adds
                        ' its own row or refreshes it in the same way.
                        subDir.ToDataTable(table)
                    Next
                    subdirs = subdirs.TrimEnd(" *,* ".ToCharArray)
                    Testing.AddValueToRow(row, "SubDirs", subdirs, Nothing)
                    ' Commits the edits, so the refreshed row reports RowState Unchanged.
                    row.AcceptChanges()
                End If

                If SubFiles.Count > 0 AndAlso SubFiles.Count <> row("SubFilesCount") Then
                    'subfiles have changed
                    Testing.AddValueToRow(row, "SubFilesCount", SubFiles.Count, Nothing)
                    Dim subfileNames As String = ""
                    For Each file In SubFiles
                        subfileNames = subfileNames & file.Name & " *,* "
                        file.ToDataTable(table)
                    Next
                    subfileNames = subfileNames.TrimEnd(" *,* ".ToCharArray)
                    Testing.AddValueToRow(row, "SubFiles", subfileNames, Nothing)
                    row.AcceptChanges()
                End If


            End If


        Catch ex As Exception

        End Try
    End Sub

End Class

#End Region
