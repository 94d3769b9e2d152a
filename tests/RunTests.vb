Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' One run of ucMain's Start button over files, URLs and a database, as the form drives it.
''' </summary>
Public Class RunFixture
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets its own folder under the temp path, made unique by a GUID without dashes,
    ''' so runs cannot see each other's files; Dispose deletes it with everything in it.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "AnalyseRun" & Guid.NewGuid.ToString("N"))
    Public ReadOnly ServedUrl As String
    ''' <summary>
    ''' Nothing in the fixture listens on port 1, so the run's request to this URL gets no answer,
    ''' and UrlsArePingedAndRequested expects its row not to be Valid.
    ''' </summary>
    Public ReadOnly RefusedUrl As String = "http://127.0.0.1:1/"
    Public ReadOnly Form As AnalyseTool.FMain
    ''' <summary>
    ''' Texts of the message boxes closed after each Start, gathered over all runs;
    ''' FilesAndFoldersGiveARowEach expects none, so a missing file must give a row and not a box.
    ''' </summary>
    Public ReadOnly MessageBoxes As New List(Of String)
    ''' <summary>
    ''' Answers ServedUrl; closing it in Dispose also ends the server thread's loop.
    ''' </summary>
    Private ReadOnly m_Listener As New HttpListener

    Public Sub New()
        TestSettings.Apply()
        Directory.CreateDirectory(Path.Combine(Folder, "Ordner", "Unterordner"))
        File.WriteAllText(Path.Combine(Folder, "Ordner", "a.txt"), "a")
        File.WriteAllText(Path.Combine(Folder, "Ordner", "b.txt"), "b")
        File.WriteAllText(Path.Combine(Folder, "einzeln.txt"), "c")

        Dim port As Integer = 18000 + New Random().Next(1000)
        ServedUrl = "http://127.0.0.1:" & port & "/"
        ' HttpListener accepts only prefixes that end in "/", which ServedUrl does.
        m_Listener.Prefixes.Add(ServedUrl)
        m_Listener.Start()
        ' Answers every request with the body "ok" and the default status. GetContext blocks until
        ' a request comes, and it throws once the listener is closed; the empty Catch lets the
        ' thread end quietly then.
        Dim server As New Thread(Sub()
                                     Try
                                         While m_Listener.IsListening
                                             Dim context = m_Listener.GetContext
                                             Dim body = Text.Encoding.UTF8.GetBytes("ok")
                                             context.Response.OutputStream.Write(body, 0, body.Length)
                                             context.Response.Close()
                                         End While
                                     Catch ex As Exception
                                     End Try
                                 End Sub)
        ' A background thread does not keep the test process alive while it is still blocked in
        ' GetContext.
        server.IsBackground = True
        server.Start()

        Form = Ui.Invoke(Function()
                             Dim f As New AnalyseTool.FMain
                             ' The test database is the only entry added, so DatabaseIsChecked
                             ' finds it as the row with ID 1 and conIndex 1.
                             f.AnalyseTool.DBs.Add(New AnalyseTool.DBConnection(StartTests.ConnectionString, "analyse"))
                             f.Show()
                             ' After Show, tbURLs already holds a default URL, as StartTests
                             ' shows. It is emptied and the URLs list is set directly, so that the
                             ' run requests only the served and the refused URL.
                             Ui.Find(Of TextBox)(f, "tbURLs").Text = ""
                             f.AnalyseTool.URLs = New List(Of String)({ServedUrl, RefusedUrl})
                             ' Three entries: the folder with a trailing backslash, a file that
                             ' exists and one that does not. FilesAndFoldersGiveARowEach expects a
                             ' row for each, with fehlt.txt marked as not existing.
                             Ui.Find(Of TextBox)(f, "tbFiles").Lines = {Path.Combine(Folder, "Ordner") & "\", Path.Combine(Folder, "einzeln.txt"), Path.Combine(Folder, "fehlt.txt")}
                             Return f
                         End Function)
        ' The constructor makes the one run that xUnit shares, through IClassFixture, with every
        ' test of RunTests; only ReportTabsShowTheResults starts a second one.
        Start()
    End Sub

    ''' <summary>
    ''' Clicks Start on the tab Auswahl and waits until the run is over; its message boxes are kept.
    ''' </summary>
    Public Sub Start()
        Ui.Invoke(Sub()
                      Dim tabs = Ui.Find(Of TabControl)(Form, "tcMain")
                      ' PerformClick does nothing for a button that cannot be selected, and a
                      ' control on a tab page that is not shown is not visible, so tpMain is
                      ' selected before the click.
                      tabs.SelectedTab = tabs.TabPages("tpMain")
                      Ui.Find(Of Button)(Form, "bRunTest").PerformClick()
                  End Sub)
        ' PerformClick ran inside Invoke, so the run has already begun; the button being enabled
        ' again is taken as its end, with 120 as the wait limit.
        Ui.WaitFor(Function() Ui.Find(Of Button)(Form, "bRunTest").Enabled, 120)
        ' CloseMessageBoxes gives back the texts of the boxes it closed.
        MessageBoxes.AddRange(Ui.CloseMessageBoxes)
    End Sub

    ''' <summary>
    ''' The table that a Result or MultiResult control of the Ergebnis tab shows.
    ''' </summary>
    Public Function Shown(name As String) As Object
        ' Find searches all nested children, and First throws if no control has the name. A
        ' MultiResult gives its DataSet; any other control is taken as a Result and gives its
        ' DataTable.
        Return Ui.Invoke(Function()
                             Dim ctrl = Form.Controls.Find(name, True).First
                             If TypeOf ctrl Is AnalyseTool.MultiResult Then Return CType(ctrl, AnalyseTool.MultiResult).Data
                             Return CType(ctrl, AnalyseTool.Result).DataSource
                         End Function)
    End Function

    ''' <summary>
    ''' The listener is closed first so the server thread can end, then the form is closed on the UI
    ''' thread; the folder is deleted last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Listener.Close()
        Ui.Invoke(Sub() Form.Close())
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Class RunTests
    Implements IClassFixture(Of RunFixture)

    Private ReadOnly m_Run As RunFixture

    Public Sub New(run As RunFixture)
        m_Run = run
    End Sub

    ''' <summary>
    ''' Job 2: a row per file and per folder; the folder line brings its files and subfolder.
    ''' </summary>
    <Fact>
    Public Sub FilesAndFoldersGiveARowEach()
        Assert.Empty(m_Run.MessageBoxes)
        Dim table As DataTable = m_Run.Shown("rFiles")
        ' Keys use "/" and drop a trailing slash, so the entry "…\Ordner\" gives the key "Ordner".
        ' ToDictionary throws on a name that comes twice, so each name must appear once.
        Dim rows = table.Rows.Cast(Of DataRow).ToDictionary(Function(r) Path.GetFileName(CStr(r("FullName")).Replace("\", "/").TrimEnd("/"c)))
        Assert.True(rows("Ordner")("Exists"))
        Assert.Equal(1, rows("Ordner")("SubFoldersCount"))
        Assert.Equal(2, rows("Ordner")("SubFilesCount"))
        Assert.Equal({"a.txt", "b.txt"}, Split(rows("Ordner")("SubFiles"), " *,* ").OrderBy(Function(n) n))
        Assert.True(rows("a.txt")("Exists"))
        Assert.Equal(".txt", rows("b.txt")("Extension"))
        Assert.True(rows.ContainsKey("Unterordner"))
        Assert.True(rows("einzeln.txt")("Exists"))
        Assert.False(IsDBNull(rows("einzeln.txt")("LastWriteTime")))
        Assert.False(rows("fehlt.txt")("Exists"))
        Assert.Equal(table.Rows.Count, rows.Count)
    End Sub

    ''' <summary>
    ''' Job 3: the served URL pings and answers, the refused one does not answer.
    ''' </summary>
    <Fact>
    Public Sub UrlsArePingedAndRequested()
        Dim table As DataTable = m_Run.Shown("rURLs")
        Dim rows = table.Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("URL")))
        Assert.Equal(2, rows.Count)
        Assert.True(rows(m_Run.ServedUrl)("Ping"))
        Assert.True(rows(m_Run.ServedUrl)("PingTime") >= 0)
        Assert.True(rows(m_Run.ServedUrl)("Valid"))
        Assert.False(rows(m_Run.RefusedUrl)("Valid"))
    End Sub

    ''' <summary>
    ''' Job 4: the database handed in gives its row in Main and a table per answering query.
    ''' </summary>
    <Fact>
    Public Sub DatabaseIsChecked()
        ' mrDBs is a MultiResult, so Shown returns its DataSet here.
        Dim data As DataSet = m_Run.Shown("mrDBs")
        Dim main As DataRow = data.Tables("Main").Rows(0)
        Assert.Equal(1, main("ID"))
        Assert.Equal("analyse", main("Name"))
        Assert.True(main("Ping"))
        Assert.Contains("MariaDB", CStr(main("Version")))
        ' One column for each payload size of the KB test, each holding seconds that must not be
        ' negative.
        For Each column In {"5KBTest", "10KBTest", "100KBTest", "1000KBTest"}
            Assert.True(main(column) >= 0, column)
        Next
        Assert.True(main("KB/s") > 0)
        Assert.Equal(AnalyseTool.ConnectionType.SQL.ToString, main("Typ"))
        Assert.True(main("Open"))
        Assert.True(data.Tables.Contains("AllTables"))
        Assert.Equal(1, data.Tables("AllTables").Rows(0)("conIndex"))
    End Sub

    ''' <summary>
    ''' Job 5: the three report tabs show the results through their report definitions, after a
    ''' second run those of that run.
    ''' </summary>
    <Fact>
    Public Sub ReportTabsShowTheResults()
        ' For each report viewer, the row count of the table behind its first DataGridView, read
        ' on the UI thread.
        Dim counts = Function() Ui.Invoke(Function()
                                              Return {"rvDaten", "rvDBs", "rvUrls"}.Select(Function(name)
                                                                                                Dim grid = m_Run.Form.Controls.Find(name, True).First.Controls.OfType(Of DataGridView).First
                                                                                                Return CType(grid.DataSource, DataTable).Rows.Count
                                                                                            End Function).ToArray
                                          End Function)
        ' The expected counts are as many rows as rFiles shows, the one database and the two URLs.
        ' The same counts after the second Start show that the reports hold that run's data and do
        ' not add the runs together.
        Assert.Equal(New Integer() {CType(m_Run.Shown("rFiles"), DataTable).Rows.Count, 1, 2}, counts())
        m_Run.Start()
        Assert.Equal(New Integer() {CType(m_Run.Shown("rFiles"), DataTable).Rows.Count, 1, 2}, counts())
    End Sub

    ''' <summary>
    ''' Job 6: the hidden send button exports the three reports, zips them and mails the zip.
    ''' </summary>
    <Fact>
    Public Sub SendReportsMailsTheZippedReports()
        ' Emptied and made afresh, so that the single file read below is this test's mail.
        Dim pickup As String = "/tmp/AnalyseToolMail"
        If Directory.Exists(pickup) Then Directory.Delete(pickup, True)
        Directory.CreateDirectory(pickup)
        Dim zipPath As String = Path.Combine(Directory.GetCurrentDirectory, "Results.zip")
        ' BeginInvoke returns at once, so a message box that the click shows does not block this
        ' thread.
        Ui.BeginInvoke(Sub()
                           Dim button = Ui.Find(Of ToolStrip)(m_Run.Form, "ToolStrip1").Items("tsbSendReports")
                           button.Visible = True
                           button.PerformClick()
                       End Sub)
        ' Stops waiting once a mail file appears or a message box shows, with 30 as the limit; any
        ' box closed next fails the test.
        Ui.WaitFor(Function() Directory.GetFiles(pickup).Any OrElse Ui.MessageBoxShown, 30)
        Assert.Empty(Ui.CloseMessageBoxes)
        Using zip = Compression.ZipFile.OpenRead(zipPath)
            Assert.Equal({"DBs.xls", "Files.xls", "URLs.xls"}, zip.Entries.Select(Function(e) e.Name).OrderBy(Function(n) n))
            Using reader As New StreamReader(zip.GetEntry("URLs.xls").Open)
                ' Three lines after trimming: one more than the two URL rows of the run.
                Assert.Equal(3, reader.ReadToEnd.Trim.Split(vbLf).Length)
            End Using
        End Using
        Dim mail As String = File.ReadAllText(Directory.GetFiles(pickup).Single)
        Assert.Contains("support@localhost", mail)
        Assert.Contains("Results.zip", mail)
    End Sub
End Class
