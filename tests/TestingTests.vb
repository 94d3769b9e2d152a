Imports System.IO

''' <summary>
''' The rules of Testing, the file and folder rows, SQLPerformanceResult and the key of a task.
''' </summary>
Public Class TestingTests
    Inherits AnalyseTool.Testing

    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath, "AnalyseRules" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Unter", "Tiefer"))
        File.WriteAllText(Path.Combine(folder, "a.txt"), "a")
        File.WriteAllText(Path.Combine(folder, "Unter", "u.txt"), "u")
        File.WriteAllText(Path.Combine(folder, "Unter", "Tiefer", "t.txt"), "t")
        Return folder
    End Function

    Private Shared Function Names(table As DataTable) As List(Of String)
        Return table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("FullName")).Replace("\", "/").TrimEnd("/"c)).ToList
    End Function

    ''' <summary>
    ''' A path given twice and a file of a listed folder give one row each; a missing file gives a
    ''' row that says so; the top folder lists its children but not theirs.
    ''' </summary>
    <Fact>
    Public Sub TestPathsGivesOneRowPerPath()
        Dim folder = NewFolder()
        Try
            Dim file = Path.Combine(folder, "a.txt")
            Dim table = TestPaths(New List(Of String)({folder & "\", file, file, Path.Combine(folder, "fehlt.txt")}))
            Dim rows = Names(table)
            Assert.Equal(table.Rows.Count, table.Rows.Cast(Of DataRow).Select(Function(r) r("FullName")).Distinct.Count)
            Assert.Contains(Path.Combine(folder, "Unter"), rows)
            Assert.Contains(file, rows)
            Assert.DoesNotContain(Path.Combine(folder, "Unter", "u.txt"), rows)
            Dim missing = table.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("FullName")).EndsWith("fehlt.txt"))
            Assert.False(missing("Exists"))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' With all subitems the whole tree is written once, with the parent, also when written twice.
    ''' </summary>
    <Fact>
    Public Sub DirectoryToDataTableWritesTreeWithoutRepeats()
        Dim folder = NewFolder()
        Try
            Dim info As New AnalyseTool.DirectoryInfos(folder, False, Nothing, True, True)
            Dim table As DataTable = Nothing
            info.ToDataTable(table)
            info.ToDataTable(table)
            Dim rows = Names(table)
            Assert.Equal(rows.Count, rows.Distinct.Count)
            Assert.Contains(Path.GetTempPath.TrimEnd("/"c), rows)
            Assert.Contains(Path.Combine(folder, "Unter", "Tiefer", "t.txt"), rows)
            Dim top = table.Rows(rows.IndexOf(folder))
            Assert.Equal(Path.GetTempPath.TrimEnd("/"c), CStr(top("ParentFolder")).TrimEnd("/"c))
            Assert.Equal("Unter", top("SubDirs"))
            Assert.Equal(1, top("SubFilesCount"))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' The first value sets the column type, Nothing writes nothing, and Nothing as the fourth
    ''' argument still takes the value's type.
    ''' </summary>
    <Fact>
    Public Sub AddValueToRowTypesColumnsByFirstValue()
        Dim table As New DataTable
        Dim row = table.NewRow
        AddValueToRow(row, "Zahl", 5)
        AddValueToRow(row, "Leer", Nothing)
        AddValueToRow(row, "Text", "x", Nothing)
        Assert.Equal(GetType(Integer), table.Columns("Zahl").DataType)
        Assert.False(table.Columns.Contains("Leer"))
        Assert.Equal(GetType(String), table.Columns("Text").DataType)
        Assert.Equal("x", row("Text"))
        Dim other = table.NewRow
        AddValueToRow(other, "Zahl", "7")
        Assert.Equal(7, other("Zahl"))
        Assert.ThrowsAny(Of Exception)(Sub() AddValueToRow(other, "Zahl", "sieben"))
    End Sub

    ''' <summary>
    ''' Tables get the connection's index, and a same-named table of a later connection is merged.
    ''' </summary>
    <Fact>
    Public Sub TableToDataSetMergesByName()
        Dim data As New DataSet
        For index As Integer = 1 To 2
            Dim table As New DataTable("AllTables")
            table.Columns.Add("Name")
            table.Rows.Add("t" & index)
            TableToDataSet(data, table, index)
        Next
        Dim noIndex As New DataTable("Ohne")
        TableToDataSet(data, noIndex)
        Assert.Equal(2, data.Tables.Count)
        Assert.Equal({1, 2}, data.Tables("AllTables").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("conIndex"))))
        Assert.False(data.Tables("Ohne").Columns.Contains("conIndex"))
    End Sub

    ''' <summary>
    ''' The KB test sends kb * 1024 bytes per run, writes the average seconds and the KB per second.
    ''' </summary>
    <Fact>
    Public Sub KBTestSendsKilobytesAndGivesSpeed()
        TestSettings.Apply()
        Dim ds As New ISH.XMLStructure.ISHSqlServerDS("127.0.0.1", "analyse", "analyse", "analyse")
        Dim received = Function() CLng(AnalyseTool.DBLayer.RunQuery("SHOW SESSION STATUS LIKE 'Bytes_received'", ds).QueryResult.Rows(0)(1))
        Dim before = received()
        Dim table As New DataTable
        Dim row = table.NewRow
        KBTestToRow(row, 100, ds, 2, True)
        Assert.InRange(received() - before, 2 * 100 * 1024, 3 * 100 * 1024)
        Dim average As Double = row("100KBTest")
        Assert.InRange(average, 0, 5)
        If average > 0 Then Assert.InRange(CDbl(row("KB/s")), 100 / average * 0.95, 100 / average * 1.05)
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' TimeDiffSec is rounded to milliseconds or -1 without both times; an exception is an error
    ''' even with Success set.
    ''' </summary>
    <Fact>
    Public Sub PerformanceResultTimeAndState()
        Dim start As New Date(2026, 1, 1, 10, 0, 0)
        Dim result As New AnalyseTool.SQLPerformanceResult(True, start)
        Assert.Equal(-1, result.TimeDiffSec)
        result.EndTime = start.AddTicks(12345678)
        Assert.Equal(1.235, result.TimeDiffSec)
        Assert.Equal(AnalyseTool.State.OK, result.State)
        Assert.Equal("Erfolgreich", result.Info)
        result.Success = False
        Assert.Equal(AnalyseTool.State.Error, result.State)
        Assert.Equal("Fehlgeschlagen", result.Info)
        result.Success = True
        result.Exception = New InvalidOperationException("kaputt")
        Assert.Equal(AnalyseTool.State.Problem, result.State)
        Assert.Contains("kaputt", result.Info)
    End Sub

    ''' <summary>
    ''' Job 14, the part that runs without WPF: a task keeps one key, so that it can be found again.
    ''' </summary>
    <Fact>
    Public Sub TaskKeepsItsKey()
        Dim task As New AnalyseTool.TaskViewModel
        Assert.Equal(task.Key, task.Key)
    End Sub
End Class
