<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMain
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOptions = New System.Windows.Forms.ToolStripButton()
        Me.tsbFernwartung = New System.Windows.Forms.ToolStripButton()
        Me.tsbSendReports = New System.Windows.Forms.ToolStripButton()
        Me.tspbStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tpMain = New System.Windows.Forms.TabPage()
        Me.gbDBs = New System.Windows.Forms.GroupBox()
        Me.tbDBs = New System.Windows.Forms.TextBox()
        Me.gbURLs = New System.Windows.Forms.GroupBox()
        Me.tbURLs = New System.Windows.Forms.TextBox()
        Me.gbFiles = New System.Windows.Forms.GroupBox()
        Me.tbFiles = New System.Windows.Forms.TextBox()
        Me.bRunTest = New System.Windows.Forms.Button()
        Me.tpRun = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpFiles = New System.Windows.Forms.TabPage()
        Me.rFiles = New Result()
        Me.tpDBs = New System.Windows.Forms.TabPage()
        Me.mrDBs = New MultiResult()
        Me.tpURLS = New System.Windows.Forms.TabPage()
        Me.rURLs = New Result()
        Me.tpRDaten = New System.Windows.Forms.TabPage()
        Me.rvDaten = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.tpRDBs = New System.Windows.Forms.TabPage()
        Me.rvDBs = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.tpRURLs = New System.Windows.Forms.TabPage()
        Me.rvUrls = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.tpRandomQuery = New System.Windows.Forms.TabPage()
        Me.UcManualSQL1 = New AnalyseTool.ucManualSQL()
        Me.tpTaskManager = New System.Windows.Forms.TabPage()
        Me.cpuUsage = New CPUUsageMonitor.ucCPUUsage()
        Me.ToolStrip1.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tpMain.SuspendLayout()
        Me.gbDBs.SuspendLayout()
        Me.gbURLs.SuspendLayout()
        Me.gbFiles.SuspendLayout()
        Me.tpRun.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpFiles.SuspendLayout()
        Me.tpDBs.SuspendLayout()
        Me.tpURLS.SuspendLayout()
        Me.tpRDaten.SuspendLayout()
        Me.tpRDBs.SuspendLayout()
        Me.tpRURLs.SuspendLayout()
        Me.tpRandomQuery.SuspendLayout()
        Me.tpTaskManager.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOptions, Me.tsbFernwartung, Me.tsbSendReports, Me.tspbStatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(505, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbOptions
        '
        Me.tsbOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOptions.Image = Global.AnalyseTool.My.Resources.Resources.Optionen
        Me.tsbOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOptions.Name = "tsbOptions"
        Me.tsbOptions.Size = New System.Drawing.Size(23, 22)
        Me.tsbOptions.Text = "Optionen"
        '
        'tsbFernwartung
        '
        Me.tsbFernwartung.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFernwartung.Image = Global.AnalyseTool.My.Resources.Resources.Fernwartung
        Me.tsbFernwartung.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFernwartung.Name = "tsbFernwartung"
        Me.tsbFernwartung.Size = New System.Drawing.Size(23, 22)
        Me.tsbFernwartung.Text = "Fernwartung"
        '
        'tsbSendReports
        '
        Me.tsbSendReports.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSendReports.Image = Global.AnalyseTool.My.Resources.Resources.Email
        Me.tsbSendReports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSendReports.Name = "tsbSendReports"
        Me.tsbSendReports.Size = New System.Drawing.Size(23, 22)
        Me.tsbSendReports.Text = "Reports senden"
        Me.tsbSendReports.Visible = False
        '
        'tspbStatus
        '
        Me.tspbStatus.Name = "tspbStatus"
        Me.tspbStatus.Size = New System.Drawing.Size(100, 22)
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpMain)
        Me.tcMain.Controls.Add(Me.tpRun)
        Me.tcMain.Controls.Add(Me.tpRandomQuery)
        Me.tcMain.Controls.Add(Me.tpTaskManager)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.Location = New System.Drawing.Point(0, 25)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(505, 446)
        Me.tcMain.TabIndex = 1
        '
        'tpMain
        '
        Me.tpMain.Controls.Add(Me.gbDBs)
        Me.tpMain.Controls.Add(Me.gbURLs)
        Me.tpMain.Controls.Add(Me.gbFiles)
        Me.tpMain.Controls.Add(Me.bRunTest)
        Me.tpMain.Location = New System.Drawing.Point(4, 22)
        Me.tpMain.Name = "tpMain"
        Me.tpMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMain.Size = New System.Drawing.Size(497, 420)
        Me.tpMain.TabIndex = 0
        Me.tpMain.Text = "Auswahl"
        Me.tpMain.UseVisualStyleBackColor = True
        '
        'gbDBs
        '
        Me.gbDBs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDBs.Controls.Add(Me.tbDBs)
        Me.gbDBs.Location = New System.Drawing.Point(6, 262)
        Me.gbDBs.Name = "gbDBs"
        Me.gbDBs.Size = New System.Drawing.Size(485, 122)
        Me.gbDBs.TabIndex = 5
        Me.gbDBs.TabStop = False
        Me.gbDBs.Text = "Datenbanken"
        '
        'tbDBs
        '
        Me.tbDBs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbDBs.Location = New System.Drawing.Point(3, 16)
        Me.tbDBs.Multiline = True
        Me.tbDBs.Name = "tbDBs"
        Me.tbDBs.ReadOnly = True
        Me.tbDBs.Size = New System.Drawing.Size(479, 103)
        Me.tbDBs.TabIndex = 2
        '
        'gbURLs
        '
        Me.gbURLs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbURLs.Controls.Add(Me.tbURLs)
        Me.gbURLs.Location = New System.Drawing.Point(6, 134)
        Me.gbURLs.Name = "gbURLs"
        Me.gbURLs.Size = New System.Drawing.Size(485, 122)
        Me.gbURLs.TabIndex = 4
        Me.gbURLs.TabStop = False
        Me.gbURLs.Text = "URLs"
        '
        'tbURLs
        '
        Me.tbURLs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbURLs.Location = New System.Drawing.Point(3, 16)
        Me.tbURLs.Multiline = True
        Me.tbURLs.Name = "tbURLs"
        Me.tbURLs.Size = New System.Drawing.Size(479, 103)
        Me.tbURLs.TabIndex = 2
        '
        'gbFiles
        '
        Me.gbFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFiles.Controls.Add(Me.tbFiles)
        Me.gbFiles.Location = New System.Drawing.Point(6, 6)
        Me.gbFiles.Name = "gbFiles"
        Me.gbFiles.Size = New System.Drawing.Size(485, 122)
        Me.gbFiles.TabIndex = 3
        Me.gbFiles.TabStop = False
        Me.gbFiles.Text = "Ordner und Daten"
        '
        'tbFiles
        '
        Me.tbFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFiles.Location = New System.Drawing.Point(3, 16)
        Me.tbFiles.Multiline = True
        Me.tbFiles.Name = "tbFiles"
        Me.tbFiles.Size = New System.Drawing.Size(479, 103)
        Me.tbFiles.TabIndex = 2
        '
        'bRunTest
        '
        Me.bRunTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bRunTest.Location = New System.Drawing.Point(416, 391)
        Me.bRunTest.Name = "bRunTest"
        Me.bRunTest.Size = New System.Drawing.Size(75, 23)
        Me.bRunTest.TabIndex = 1
        Me.bRunTest.Text = "Start"
        Me.bRunTest.UseVisualStyleBackColor = True
        '
        'tpRun
        '
        Me.tpRun.Controls.Add(Me.TabControl1)
        Me.tpRun.Location = New System.Drawing.Point(4, 22)
        Me.tpRun.Name = "tpRun"
        Me.tpRun.Size = New System.Drawing.Size(497, 420)
        Me.tpRun.TabIndex = 2
        Me.tpRun.Text = "Ergebnis"
        Me.tpRun.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpFiles)
        Me.TabControl1.Controls.Add(Me.tpDBs)
        Me.TabControl1.Controls.Add(Me.tpURLS)
        Me.TabControl1.Controls.Add(Me.tpRDaten)
        Me.TabControl1.Controls.Add(Me.tpRDBs)
        Me.TabControl1.Controls.Add(Me.tpRURLs)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(497, 420)
        Me.TabControl1.TabIndex = 0
        '
        'tpFiles
        '
        Me.tpFiles.Controls.Add(Me.rFiles)
        Me.tpFiles.Location = New System.Drawing.Point(4, 22)
        Me.tpFiles.Name = "tpFiles"
        Me.tpFiles.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFiles.Size = New System.Drawing.Size(489, 394)
        Me.tpFiles.TabIndex = 0
        Me.tpFiles.Text = "Daten"
        Me.tpFiles.UseVisualStyleBackColor = True
        '
        'rFiles
        '
        Me.rFiles.DataSource = Nothing
        Me.rFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rFiles.Location = New System.Drawing.Point(3, 3)
        Me.rFiles.Name = "rFiles"
        Me.rFiles.Size = New System.Drawing.Size(483, 388)
        Me.rFiles.TabIndex = 0
        '
        'tpDBs
        '
        Me.tpDBs.Controls.Add(Me.mrDBs)
        Me.tpDBs.Location = New System.Drawing.Point(4, 22)
        Me.tpDBs.Name = "tpDBs"
        Me.tpDBs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDBs.Size = New System.Drawing.Size(184, 48)
        Me.tpDBs.TabIndex = 1
        Me.tpDBs.Text = "Datenbanken"
        Me.tpDBs.UseVisualStyleBackColor = True
        '
        'mrDBs
        '
        Me.mrDBs.Data = Nothing
        Me.mrDBs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mrDBs.Location = New System.Drawing.Point(3, 3)
        Me.mrDBs.Name = "mrDBs"
        Me.mrDBs.Size = New System.Drawing.Size(178, 42)
        Me.mrDBs.TabIndex = 0
        '
        'tpURLS
        '
        Me.tpURLS.Controls.Add(Me.rURLs)
        Me.tpURLS.Location = New System.Drawing.Point(4, 22)
        Me.tpURLS.Name = "tpURLS"
        Me.tpURLS.Padding = New System.Windows.Forms.Padding(3)
        Me.tpURLS.Size = New System.Drawing.Size(184, 48)
        Me.tpURLS.TabIndex = 2
        Me.tpURLS.Text = "Urls"
        Me.tpURLS.UseVisualStyleBackColor = True
        '
        'rURLs
        '
        Me.rURLs.DataSource = Nothing
        Me.rURLs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rURLs.Location = New System.Drawing.Point(3, 3)
        Me.rURLs.Name = "rURLs"
        Me.rURLs.Size = New System.Drawing.Size(178, 42)
        Me.rURLs.TabIndex = 0
        '
        'tpRDaten
        '
        Me.tpRDaten.Controls.Add(Me.rvDaten)
        Me.tpRDaten.Location = New System.Drawing.Point(4, 22)
        Me.tpRDaten.Name = "tpRDaten"
        Me.tpRDaten.Size = New System.Drawing.Size(184, 48)
        Me.tpRDaten.TabIndex = 4
        Me.tpRDaten.Text = "Daten Report"
        Me.tpRDaten.UseVisualStyleBackColor = True
        '
        'rvDaten
        '
        Me.rvDaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvDaten.LocalReport.ReportEmbeddedResource = "AnalyseToolDLL.Analyse_Files.rdlc"
        Me.rvDaten.Location = New System.Drawing.Point(0, 0)
        Me.rvDaten.Name = "rvDaten"
        Me.rvDaten.Size = New System.Drawing.Size(184, 48)
        Me.rvDaten.TabIndex = 0
        '
        'tpRDBs
        '
        Me.tpRDBs.Controls.Add(Me.rvDBs)
        Me.tpRDBs.Location = New System.Drawing.Point(4, 22)
        Me.tpRDBs.Name = "tpRDBs"
        Me.tpRDBs.Size = New System.Drawing.Size(184, 48)
        Me.tpRDBs.TabIndex = 5
        Me.tpRDBs.Text = "DB Report"
        Me.tpRDBs.UseVisualStyleBackColor = True
        '
        'rvDBs
        '
        Me.rvDBs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvDBs.LocalReport.ReportEmbeddedResource = "AnalyseToolDLL.Analyse_DBs.rdlc"
        Me.rvDBs.Location = New System.Drawing.Point(0, 0)
        Me.rvDBs.Name = "rvDBs"
        Me.rvDBs.Size = New System.Drawing.Size(184, 48)
        Me.rvDBs.TabIndex = 0
        '
        'tpRURLs
        '
        Me.tpRURLs.Controls.Add(Me.rvUrls)
        Me.tpRURLs.Location = New System.Drawing.Point(4, 22)
        Me.tpRURLs.Name = "tpRURLs"
        Me.tpRURLs.Size = New System.Drawing.Size(184, 48)
        Me.tpRURLs.TabIndex = 3
        Me.tpRURLs.Text = "URLs Report"
        Me.tpRURLs.UseVisualStyleBackColor = True
        '
        'rvUrls
        '
        Me.rvUrls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvUrls.LocalReport.ReportEmbeddedResource = "AnalyseToolDLL.Analyse_URLs.rdlc"
        Me.rvUrls.Location = New System.Drawing.Point(0, 0)
        Me.rvUrls.Name = "rvUrls"
        Me.rvUrls.ServerReport.ReportServerUrl = New System.Uri("", System.UriKind.Relative)
        Me.rvUrls.Size = New System.Drawing.Size(184, 48)
        Me.rvUrls.TabIndex = 2
        '
        'tpRandomQuery
        '
        Me.tpRandomQuery.Controls.Add(Me.UcManualSQL1)
        Me.tpRandomQuery.Location = New System.Drawing.Point(4, 22)
        Me.tpRandomQuery.Name = "tpRandomQuery"
        Me.tpRandomQuery.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRandomQuery.Size = New System.Drawing.Size(497, 420)
        Me.tpRandomQuery.TabIndex = 1
        Me.tpRandomQuery.Text = "Abfrage"
        Me.tpRandomQuery.UseVisualStyleBackColor = True
        '
        'UcManualSQL1
        '
        Me.UcManualSQL1.BackColor = System.Drawing.Color.White
        Me.UcManualSQL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcManualSQL1.Location = New System.Drawing.Point(3, 3)
        Me.UcManualSQL1.Name = "UcManualSQL1"
        Me.UcManualSQL1.Size = New System.Drawing.Size(491, 414)
        Me.UcManualSQL1.TabIndex = 0
        '
        'tpTaskManager
        '
        Me.tpTaskManager.Controls.Add(Me.cpuUsage)
        Me.tpTaskManager.Location = New System.Drawing.Point(4, 22)
        Me.tpTaskManager.Name = "tpTaskManager"
        Me.tpTaskManager.Size = New System.Drawing.Size(497, 420)
        Me.tpTaskManager.TabIndex = 3
        Me.tpTaskManager.Text = "Task-Manger"
        Me.tpTaskManager.UseVisualStyleBackColor = True
        '
        'cpuUsage
        '
        Me.cpuUsage.AutoScroll = True
        Me.cpuUsage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cpuUsage.Location = New System.Drawing.Point(0, 0)
        Me.cpuUsage.Name = "cpuUsage"
        Me.cpuUsage.Size = New System.Drawing.Size(497, 420)
        Me.cpuUsage.TabIndex = 0
        '
        'ucMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ucMain"
        Me.Size = New System.Drawing.Size(505, 471)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tpMain.ResumeLayout(False)
        Me.gbDBs.ResumeLayout(False)
        Me.gbDBs.PerformLayout()
        Me.gbURLs.ResumeLayout(False)
        Me.gbURLs.PerformLayout()
        Me.gbFiles.ResumeLayout(False)
        Me.gbFiles.PerformLayout()
        Me.tpRun.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpFiles.ResumeLayout(False)
        Me.tpDBs.ResumeLayout(False)
        Me.tpURLS.ResumeLayout(False)
        Me.tpRDaten.ResumeLayout(False)
        Me.tpRDBs.ResumeLayout(False)
        Me.tpRURLs.ResumeLayout(False)
        Me.tpRandomQuery.ResumeLayout(False)
        Me.tpTaskManager.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tpMain As System.Windows.Forms.TabPage
    Friend WithEvents tpRandomQuery As System.Windows.Forms.TabPage
    Friend WithEvents bRunTest As System.Windows.Forms.Button
    Friend WithEvents tpRun As System.Windows.Forms.TabPage
    Friend WithEvents tspbStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents UcManualSQL1 As ucManualSQL
    Friend WithEvents tsbFernwartung As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbFiles As System.Windows.Forms.GroupBox
    Friend WithEvents tbFiles As System.Windows.Forms.TextBox
    Friend WithEvents gbDBs As System.Windows.Forms.GroupBox
    Friend WithEvents tbDBs As System.Windows.Forms.TextBox
    Friend WithEvents gbURLs As System.Windows.Forms.GroupBox
    Friend WithEvents tbURLs As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpFiles As System.Windows.Forms.TabPage
    Friend WithEvents tpDBs As System.Windows.Forms.TabPage
    Friend WithEvents tpURLS As System.Windows.Forms.TabPage
    Friend WithEvents rFiles As Result
    Friend WithEvents rURLs As Result
    Friend WithEvents tpRURLs As System.Windows.Forms.TabPage
    Friend WithEvents rvUrls As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents tpRDaten As System.Windows.Forms.TabPage
    Friend WithEvents tpRDBs As System.Windows.Forms.TabPage
    Friend WithEvents rvDaten As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents rvDBs As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents tsbSendReports As System.Windows.Forms.ToolStripButton
    Friend WithEvents mrDBs As MultiResult
    Friend WithEvents tpTaskManager As System.Windows.Forms.TabPage
    Friend WithEvents cpuUsage As CPUUsageMonitor.ucCPUUsage

End Class
