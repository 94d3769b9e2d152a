''' <summary>
''' A user control that collects file paths, URLs and database connections, checks them in three
''' steps on a background worker, and shows the results in report viewers that can be exported to
''' Excel, zipped and mailed. The Files and URLs getters, Load and the run button all pass through
''' CombineValues, which merges the text box lines into the lists, removes duplicates and writes the
''' lists back to the boxes. bRunTest_Click refills the lists and starts the worker; DoWork fills
''' the result fields and advances a three-step progress bar, and RunWorkerCompleted re-enables
''' input and binds the tables to the viewers. Sending refuses while the worker is busy.
''' </summary>
Public Class ucMain
    ''' <summary>
    ''' WithEvents lets the DoWork, ProgressChanged and RunWorkerCompleted handlers below attach
    ''' through their Handles clauses.
    ''' </summary>
    Private WithEvents m_bgwRun As New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' The result fields are written by DoWork on the worker thread, read in RunWorkerCompleted,
    ''' and cleared by bRunTest_Click before the next run; m_DtDBs is the "Main" table of m_DsDBs.
    ''' </summary>
    Private m_DtFiles As DataTable
    Private m_DtDBs As DataTable
    Private m_DtURLs As DataTable
    Private m_DsDBs As DataSet
    Private m_DBs As New List(Of DBConnection)
    Private m_Files As New List(Of String)
    Public Property Files() As List(Of String)
        Get
            ' Every read runs CombineValues, so the text box lines are merged into the list and
            ' written back to the box; read it only on the UI thread.
            If m_Files Is Nothing Then m_Files = New List(Of String)
            CombineValues()
            Return m_Files
        End Get
        Set(ByVal value As List(Of String))
            ' The new list is merged with the current box lines, so existing lines stay: box "a",
            ' set to {"b"}, gives list {"b","a"} and the box shows both.
            m_Files = value
            CombineValues()
        End Set
    End Property
    Private m_URLs As New List(Of String)
    Public Property URLs() As List(Of String)
        Get
            If m_URLs Is Nothing Then m_URLs = New List(Of String)
            CombineValues()
            Return m_URLs
        End Get
        Set(ByVal value As List(Of String))
            m_URLs = value
            CombineValues()
        End Set
    End Property
    ''' <summary>
    ''' Unlike Files and URLs, this getter does not run CombineValues, so tbDBs shows the names only
    ''' after the next CombineValues call.
    ''' </summary>
    Public Property DBs() As List(Of DBConnection)
        Get
            If m_DBs Is Nothing Then m_DBs = New List(Of DBConnection)
            Return m_DBs
        End Get

        Set(ByVal value As List(Of DBConnection))
            m_DBs = value
        End Set
    End Property
    ''' <summary>
    ''' Read only by RandomQueryTabVisible during Load, so only a value set before Load changes the
    ''' tabs.
    ''' </summary>
    Private m_AbfrageVisible As Boolean = True
    Public Property AbfrageVisible() As Boolean
        Get
            Return m_AbfrageVisible
        End Get
        Set(ByVal value As Boolean)
            m_AbfrageVisible = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        ' Each getter call runs CombineValues before Add appends, so the third URL reaches tbURLs
        ' only at the next CombineValues, which Load performs.
        URLs.Add("http://www.alsavex.at")
        URLs.Add("http://www.alsavex.at/update/")
        URLs.Add("http://www.alsavex.at/download/")
    End Sub
    Public Sub New(ByVal isAbfrageVisible As Boolean)
        ' Chaining to New runs InitializeComponent and adds the default URLs before the flag is
        ' stored for Load.
        Me.New()
        Me.AbfrageVisible = isAbfrageVisible
    End Sub
    ''' <summary>
    ''' Locks the inputs while the worker runs, so the lists it reads are not changed by the boxes.
    ''' </summary>
    Private Sub SetEnable(ByVal enable As Boolean)
        bRunTest.Enabled = enable
        gbDBs.Enabled = enable
        gbFiles.Enabled = enable
        gbURLs.Enabled = enable
    End Sub
    Private Sub CheckConnection()
        ' The data source is set up only once; later calls leave an existing one alone.
        If DBLayer.DataSource Is Nothing Then
            DBLayer.SetDataSource()
        End If
    End Sub
    Private Function NewSQLTestListBoxItem(ByVal test As BaseTest) As SQLTestListBoxItem
        Dim tmp As New SQLTestListBoxItem
        tmp.SQLTest = test
        Return tmp
    End Function
    Private Sub ucMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            RandomQueryTabVisible()
            CombineValues()
        Catch ex As Exception

        End Try
        ' Outside the Try, so a failure here reaches the caller of Load, unlike the swallowed
        ' errors above.
        CheckConnection()
    End Sub
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        If tcMain.SelectedTab Is tpRandomQuery Then
            UcManualSQL1.FocusSQL()
        End If
    End Sub
    Private Sub tsbFernwartung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFernwartung.Click
        Try
            BS64.BS64.StartFernwartung("", "fvw_kV3.exe")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub tsbOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOptions.Click
        Try
            Dim tmp As New fOptions
            tmp.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub bRunTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRunTest.Click
        Try
            ' Clear goes through the getter, so CombineValues runs first and the list is then
            ' emptied and rebuilt from the box lines alone.
            Files.Clear()
            Files.AddRange(tbFiles.Lines)
            URLs.Clear()
            URLs.AddRange(tbURLs.Lines)
            ' Removes the duplicates of the two AddRange calls here on the UI thread; DoWork reads
            ' the lists as they are.
            CombineValues()
            SetEnable(False)
            If m_DtFiles IsNot Nothing Then m_DtFiles.Clear()
            If m_DtDBs IsNot Nothing Then m_DtDBs.Clear()
            If m_DtURLs IsNot Nothing Then m_DtURLs.Clear()
            If m_DsDBs IsNot Nothing Then m_DsDBs.Clear()
            ' The maximum of 3 matches the three ReportProgress calls in DoWork, one step each.
            tspbStatus.Value = 0
            tspbStatus.Step = 1
            tspbStatus.Maximum = 3
            tcMain.SelectedTab = tpRun

            ' RunWorkerAsync throws if the worker is still busy; the disabled button and the Catch
            ' cover that.
            m_bgwRun.WorkerSupportsCancellation = True
            m_bgwRun.WorkerReportsProgress = True
            m_bgwRun.RunWorkerAsync()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the box lines, keeps the first of each duplicate in order, and writes the result
    ''' back: list {"a","b"} with box lines "b","c" gives {"a","b","c"}. Repeat calls change
    ''' nothing, because the box then matches the list. ToList replaces the list object, so a list
    ''' obtained earlier from the getter is no longer the field.
    ''' </summary>
    Private Sub CombineValues()
        Try

            If m_Files IsNot Nothing Then
                m_Files.AddRange(tbFiles.Lines)
                m_Files = m_Files.Distinct.ToList
                tbFiles.Lines = m_Files.ToArray
            End If
            If m_URLs IsNot Nothing Then
                m_URLs.AddRange(tbURLs.Lines)
                m_URLs = m_URLs.Distinct.ToList
                tbURLs.Lines = m_URLs.ToArray
            End If

            If m_DBs IsNot Nothing Then
                Dim tmpText As String = ""
                For Each DB As DBConnection In m_DBs
                    ' Each name ends with CR LF, so the text ends with a line break.
                    tmpText += DB.Name & Chr(13) & Chr(10)
                Next
                tbDBs.Text = tmpText
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub m_bgwRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles m_bgwRun.DoWork
        ' The lists that bRunTest_Click filled are read directly: the Files and URLs getters
        ' would run CombineValues, which touches the text boxes, on this worker thread.
        m_DtFiles = Testing.TestPaths(m_Files, False)
        ' The 10 is a marker, not a percentage; ProgressChanged steps the bar only for this value.
        m_bgwRun.ReportProgress(10)
        m_DsDBs = Testing.TestDB(DBs)
        ' If TestDB returns Nothing or no "Main" table, m_DtDBs keeps its earlier, cleared table
        ' or stays Nothing.
        If m_DsDBs IsNot Nothing AndAlso m_DsDBs.Tables.Contains("Main") Then
            m_DtDBs = m_DsDBs.Tables("Main")
        End If
        m_bgwRun.ReportProgress(10)
        m_DtURLs = Testing.TestUrls(m_URLs, 500)
        m_bgwRun.ReportProgress(10)
    End Sub

    ''' <summary>
    ''' Raised on the UI thread, so the progress bar may be touched here.
    ''' </summary>
    Private Sub m_bgwRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles m_bgwRun.ProgressChanged
        If e.ProgressPercentage = 10 Then
            tspbStatus.PerformStep()
        End If
    End Sub

    Private Sub m_bgwRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles m_bgwRun.RunWorkerCompleted
        SetEnable(True)
        ' After an error the viewers are still bound, to whatever the worker had filled before it
        ' failed.
        If e.Error IsNot Nothing Then MsgBox(e.Error.ToString)

        mrDBs.Data = m_DsDBs
        rURLs.DataSource = m_DtURLs
        rFiles.DataSource = m_DtFiles

        Try
            ' LocalReport matches data sources to the report's datasets by name, so these names
            ' must equal the dataset names in the report definitions.
            Dim urls As New Microsoft.Reporting.WinForms.ReportDataSource("Analyse_URLs", m_DtURLs)
            Dim dbs As New Microsoft.Reporting.WinForms.ReportDataSource("Analyse_DBs", m_DtDBs)
            Dim files As New Microsoft.Reporting.WinForms.ReportDataSource("Analyse_Files", m_DtFiles)

            ' The sources of an earlier run are removed first, so the reports show this run.
            rvUrls.LocalReport.EnableExternalImages = True
            rvUrls.LocalReport.DataSources.Clear()
            rvUrls.LocalReport.DataSources.Add(urls)
            rvUrls.RefreshReport()

            rvDBs.LocalReport.EnableExternalImages = True
            rvDBs.LocalReport.DataSources.Clear()
            rvDBs.LocalReport.DataSources.Add(dbs)
            ' Every table is also added as "Analyse_DB_" plus its name, so "Main" appears twice.
            ' If m_DsDBs is Nothing this loop throws, the message box shows it and the files
            ' report is not refreshed.
            For Each DT As DataTable In m_DsDBs.Tables
                Dim tmp As New Microsoft.Reporting.WinForms.ReportDataSource("Analyse_DB_" & DT.TableName, DT)
                rvDBs.LocalReport.DataSources.Add(tmp)
            Next
            rvDBs.RefreshReport()

            rvDaten.LocalReport.EnableExternalImages = True
            rvDaten.LocalReport.DataSources.Clear()
            rvDaten.LocalReport.DataSources.Add(files)
            rvDaten.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub ExportReport(ByVal report As Microsoft.Reporting.WinForms.LocalReport, ByVal path As String)
        If report IsNot Nothing Then
            Dim mimeType As String
            Dim encoding As String
            Dim [extension] As String
            Dim streams() As String
            Dim warnings() As Microsoft.Reporting.WinForms.Warning

            ' Renders in the Excel format with empty device info; the out values are not used
            ' afterwards.
            Dim bytes As Byte() = report.Render("Excel", "", mimeType, encoding, [extension], streams, warnings)

            If Not IO.Directory.Exists(IO.Path.GetDirectoryName(path)) Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            IO.File.WriteAllBytes(path, bytes)
        End If
    End Sub

    Private Sub tsbSendReports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSendReports.Click
        Try
            If Not m_bgwRun.IsBusy Then
                ' Combine with one argument returns it unchanged; the folder is "Results" under
                ' the current directory.
                Dim Path As String = IO.Path.Combine(My.Computer.FileSystem.CurrentDirectory + "\Results\")
                Dim ZipPath As String = IO.Path.Combine(My.Computer.FileSystem.CurrentDirectory & "\Results.zip")
                Dim pathUrls As String = IO.Path.Combine(Path, "URLs.xls")
                Dim pathDBs As String = IO.Path.Combine(Path, "DBs.xls")
                Dim pathFiles As String = IO.Path.Combine(Path, "Files.xls")
                ' Only the zip is attached; the separate xls files are removed with their folder.
                Dim SendList As New List(Of String)({ZipPath})
                ExportReport(rvUrls.LocalReport, pathUrls)
                ExportReport(rvDBs.LocalReport, pathDBs)
                ExportReport(rvDaten.LocalReport, pathFiles)
                If IO.File.Exists(pathUrls) AndAlso IO.File.Exists(pathDBs) AndAlso IO.File.Exists(pathFiles) Then
                    ' CreateFromDirectory throws if the zip already exists, so the previous one is
                    ' deleted first; File.Delete does nothing when it is missing.
                    IO.File.Delete(ZipPath)
                    ToZip(Path, ZipPath)
                    ' Removing the folder lets the next export start from an empty folder.
                    IO.Directory.Delete(Path, True)
                    SendReportMail(SendList)
                Else
                    MsgBox("Es wurden keine Daten zum Senden gefunden!", MsgBoxStyle.Information, "Senden")
                End If
            Else
                MsgBox("Es wird gerade eine Analyse ausgeführt!" & vbNewLine & "Warten Sie bis diese beendet wurde, um die Ergebnisse zu senden.", MsgBoxStyle.Information, "Senden")
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Senden der Ergebnisse!" & vbNewLine & ex.ToString, MsgBoxStyle.Exclamation, "Senden")
        End Try
    End Sub
    ''' <summary>
    ''' Packs every file of the folder into a new zip file.
    ''' </summary>
    Private Sub ToZip(ByVal folder As String, ByVal zipFile As String)
        IO.Compression.ZipFile.CreateFromDirectory(folder, zipFile)
    End Sub

    ''' <summary>
    ''' Sends one mail with the files attached to the ReportMail setting; server and sender come
    ''' from the mailSettings of the config file.
    ''' </summary>
    Private Sub SendReportMail(ByVal files As List(Of String))
        ' The sender address is the From attribute of this config section; the recipient is the
        ' ReportMail setting.
        Dim smtpSettings = CType(Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), Net.Configuration.SmtpSection)
        Using mail As New Net.Mail.MailMessage(smtpSettings.From, My.Settings.ReportMail)
            mail.Subject = "Analyse " & My.Computer.Name & " " & Now.ToString
            mail.Body = "Die Ergebnisse der Analyse liegen bei."
            For Each file As String In files
                mail.Attachments.Add(New Net.Mail.Attachment(file))
            Next
            Using client As New Net.Mail.SmtpClient
                ' Mono reads only the network part of the section by itself.
                client.DeliveryMethod = smtpSettings.DeliveryMethod
                ' Copied so that pickup-directory delivery works as well as network delivery.
                client.PickupDirectoryLocation = smtpSettings.SpecifiedPickupDirectory.PickupDirectoryLocation
                client.Send(mail)
            End Using
        End Using
    End Sub
    Private Sub RandomQueryTabVisible()
        Try
            ' The tab is removed when hidden and added back at the end of the tab list when shown;
            ' with the tab already in the wanted state nothing changes.
            If tcMain.TabPages.Contains(tpRandomQuery) And Not AbfrageVisible Then
                tcMain.TabPages.Remove(tpRandomQuery)
            ElseIf Not tcMain.TabPages.Contains(tpRandomQuery) And AbfrageVisible Then
                tcMain.TabPages.Add(tpRandomQuery)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
