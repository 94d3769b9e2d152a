Imports System.IO

#Region "File Inherit Class"
''' <summary>
''' A file row beside the folder rows of DirectoryInfos, with its parent folder.
''' </summary>
Public Class FileInfos
    Inherits BaseFileDirInfos

    Protected m_FileInfo As System.IO.FileInfo

    Sub New(path As String, parentFolder As DirectoryInfos)
        Me.New(New IO.FileInfo(path), parentFolder)
    End Sub

    ''' <summary>
    ''' ParentFolder is set before GetInfo, so a file listed by its folder does not build a
    ''' separate parent object.
    ''' </summary>
    Sub New(fileInfo As IO.FileInfo, parentFolder As DirectoryInfos)
        Me.m_FileInfo = fileInfo
        Me.ParentFolder = parentFolder
        GetInfo()
    End Sub

    ''' <summary>
    ''' GetBaseFileInfo never sets Name, so it is taken here, also for a missing file.
    ''' </summary>
    Protected Overrides Sub GetInfo()
        If Me.m_FileInfo IsNot Nothing Then
            GetBaseFileInfo(Me.m_FileInfo)

            Try
                Me.Name = Me.m_FileInfo.Name
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the file row under the column names of DirectoryInfos and then its parent folder. A
    ''' file whose FullName is already in the table is not added twice.
    ''' </summary>
    Public Overrides Sub ToDataTable(ByRef table As DataTable)
        If table Is Nothing Then
            table = New DataTable
        End If

        Try
            If table.Columns.Contains("FullName") Then
                If table.Select("FullName = '" & If(Me.FullName, "").Replace("'", "''") & "'").Count > 0 Then Return
            End If

            Dim row As DataRow = table.NewRow
            AddBaseValuesToRow(row)
            table.Rows.Add(row)

            If Me.ParentFolder IsNot Nothing Then
                Testing.AddValueToRow(row, "ParentFolder", Me.ParentFolder.FullName)
                Me.ParentFolder.ToDataTable(table)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
#End Region
