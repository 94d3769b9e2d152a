<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucManualSQL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucManualSQL))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdAusfuehren = New System.Windows.Forms.Button()
        Me.cmdKommentarEntfernen = New System.Windows.Forms.Button()
        Me.cmdKommentar = New System.Windows.Forms.Button()
        Me.radExecutes = New System.Windows.Forms.RadioButton()
        Me.radSelect = New System.Windows.Forms.RadioButton()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tabErgebnis = New System.Windows.Forms.TabPage()
        Me.dgFilter = New ISH.DataGridFilterBox()
        Me.dgStamm = New System.Windows.Forms.DataGridView()
        Me.tabMeldung = New System.Windows.Forms.TabPage()
        Me.tbMeldungen = New System.Windows.Forms.TextBox()
        Me.TabSQL = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.tbSQL = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lSQLTime = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbErgebnis = New System.Windows.Forms.Label()
        Me.bgwSQL = New System.ComponentModel.BackgroundWorker()
        Me.pbProgress = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tabErgebnis.SuspendLayout()
        CType(Me.dgStamm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMeldung.SuspendLayout()
        Me.TabSQL.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.pbProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAusfuehren)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdKommentarEntfernen)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdKommentar)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(365, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(125, 30)
        Me.FlowLayoutPanel1.TabIndex = 54
        '
        'cmdAusfuehren
        '
        Me.cmdAusfuehren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAusfuehren.Image = Global.AnalyseTool.My.Resources.Resources._event
        Me.cmdAusfuehren.Location = New System.Drawing.Point(87, 3)
        Me.cmdAusfuehren.Name = "cmdAusfuehren"
        Me.cmdAusfuehren.Size = New System.Drawing.Size(35, 23)
        Me.cmdAusfuehren.TabIndex = 11
        Me.cmdAusfuehren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAusfuehren.UseVisualStyleBackColor = True
        '
        'cmdKommentarEntfernen
        '
        Me.cmdKommentarEntfernen.Image = CType(resources.GetObject("cmdKommentarEntfernen.Image"), System.Drawing.Image)
        Me.cmdKommentarEntfernen.Location = New System.Drawing.Point(51, 3)
        Me.cmdKommentarEntfernen.Name = "cmdKommentarEntfernen"
        Me.cmdKommentarEntfernen.Size = New System.Drawing.Size(30, 23)
        Me.cmdKommentarEntfernen.TabIndex = 42
        Me.cmdKommentarEntfernen.UseVisualStyleBackColor = True
        '
        'cmdKommentar
        '
        Me.cmdKommentar.Image = CType(resources.GetObject("cmdKommentar.Image"), System.Drawing.Image)
        Me.cmdKommentar.Location = New System.Drawing.Point(15, 3)
        Me.cmdKommentar.Name = "cmdKommentar"
        Me.cmdKommentar.Size = New System.Drawing.Size(30, 23)
        Me.cmdKommentar.TabIndex = 41
        Me.cmdKommentar.UseVisualStyleBackColor = True
        '
        'radExecutes
        '
        Me.radExecutes.AutoSize = True
        Me.radExecutes.Location = New System.Drawing.Point(126, 10)
        Me.radExecutes.Name = "radExecutes"
        Me.radExecutes.Size = New System.Drawing.Size(233, 17)
        Me.radExecutes.TabIndex = 53
        Me.radExecutes.TabStop = True
        Me.radExecutes.Text = "Ausführbare SQLs (Insert, Update, Delete,..)"
        Me.radExecutes.UseVisualStyleBackColor = True
        '
        'radSelect
        '
        Me.radSelect.AutoSize = True
        Me.radSelect.Checked = True
        Me.radSelect.Location = New System.Drawing.Point(9, 10)
        Me.radSelect.Name = "radSelect"
        Me.radSelect.Size = New System.Drawing.Size(111, 17)
        Me.radSelect.TabIndex = 52
        Me.radSelect.TabStop = True
        Me.radSelect.Text = "Select Statements"
        Me.radSelect.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.tabErgebnis)
        Me.TabControl2.Controls.Add(Me.tabMeldung)
        Me.TabControl2.Location = New System.Drawing.Point(0, 25)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1336, 272)
        Me.TabControl2.TabIndex = 56
        '
        'tabErgebnis
        '
        Me.tabErgebnis.Controls.Add(Me.dgFilter)
        Me.tabErgebnis.Controls.Add(Me.dgStamm)
        Me.tabErgebnis.Location = New System.Drawing.Point(4, 22)
        Me.tabErgebnis.Name = "tabErgebnis"
        Me.tabErgebnis.Padding = New System.Windows.Forms.Padding(3)
        Me.tabErgebnis.Size = New System.Drawing.Size(1328, 246)
        Me.tabErgebnis.TabIndex = 0
        Me.tabErgebnis.Text = "Ergebnisse"
        Me.tabErgebnis.UseVisualStyleBackColor = True
        '
        'dgFilter
        '
        Me.dgFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgFilter.Datagrid = Me.dgStamm
        Me.dgFilter.ExcludeColumns = New String(-1) {}
        Me.dgFilter.FilterDelay = 500
        Me.dgFilter.FilterLabel = Nothing
        Me.dgFilter.FilterPrefix = Nothing
        Me.dgFilter.FilterPrefixOr = False
        Me.dgFilter.Location = New System.Drawing.Point(1131, 0)
        Me.dgFilter.ManualFilter = Nothing
        Me.dgFilter.ManualFilterOr = False
        Me.dgFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.dgFilter.MinimumSize = New System.Drawing.Size(0, 22)
        Me.dgFilter.Name = "dgFilter"
        Me.dgFilter.SetFiltertext = "Suchtext hier eingeben..."
        Me.dgFilter.Size = New System.Drawing.Size(197, 22)
        Me.dgFilter.TabIndex = 7
        '
        'dgStamm
        '
        Me.dgStamm.AllowUserToAddRows = False
        Me.dgStamm.AllowUserToDeleteRows = False
        Me.dgStamm.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Cornsilk
        Me.dgStamm.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgStamm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgStamm.BackgroundColor = System.Drawing.Color.White
        Me.dgStamm.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgStamm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgStamm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgStamm.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgStamm.EnableHeadersVisualStyles = False
        Me.dgStamm.Location = New System.Drawing.Point(3, 25)
        Me.dgStamm.Margin = New System.Windows.Forms.Padding(0)
        Me.dgStamm.MultiSelect = False
        Me.dgStamm.Name = "dgStamm"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgStamm.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgStamm.RowHeadersWidth = 25
        Me.dgStamm.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgStamm.ShowEditingIcon = False
        Me.dgStamm.Size = New System.Drawing.Size(1322, 209)
        Me.dgStamm.TabIndex = 6
        '
        'tabMeldung
        '
        Me.tabMeldung.Controls.Add(Me.tbMeldungen)
        Me.tabMeldung.Location = New System.Drawing.Point(4, 22)
        Me.tabMeldung.Name = "tabMeldung"
        Me.tabMeldung.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMeldung.Size = New System.Drawing.Size(1328, 246)
        Me.tabMeldung.TabIndex = 1
        Me.tabMeldung.Text = "Meldungen"
        Me.tabMeldung.UseVisualStyleBackColor = True
        '
        'tbMeldungen
        '
        Me.tbMeldungen.BackColor = System.Drawing.Color.White
        Me.tbMeldungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbMeldungen.Location = New System.Drawing.Point(3, 3)
        Me.tbMeldungen.Multiline = True
        Me.tbMeldungen.Name = "tbMeldungen"
        Me.tbMeldungen.ReadOnly = True
        Me.tbMeldungen.Size = New System.Drawing.Size(1322, 240)
        Me.tbMeldungen.TabIndex = 40
        '
        'TabSQL
        '
        Me.TabSQL.Controls.Add(Me.TabPage3)
        Me.TabSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSQL.Location = New System.Drawing.Point(0, 0)
        Me.TabSQL.Name = "TabSQL"
        Me.TabSQL.SelectedIndex = 0
        Me.TabSQL.Size = New System.Drawing.Size(1336, 298)
        Me.TabSQL.TabIndex = 57
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.tbSQL)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1328, 272)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "SQL"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'tbSQL
        '
        Me.tbSQL.AllowDrop = True
        Me.tbSQL.AutoScrollMinSize = New System.Drawing.Size(27, 14)
        Me.tbSQL.BackBrush = Nothing
        Me.tbSQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSQL.CommentPrefix = "--"
        Me.tbSQL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbSQL.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.tbSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSQL.Language = FastColoredTextBoxNS.Language.SQL
        Me.tbSQL.Location = New System.Drawing.Point(3, 3)
        Me.tbSQL.Name = "tbSQL"
        Me.tbSQL.Paddings = New System.Windows.Forms.Padding(0)
        Me.tbSQL.RightBracket = Global.Microsoft.VisualBasic.ChrW(41)
        Me.tbSQL.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbSQL.Size = New System.Drawing.Size(1322, 266)
        Me.tbSQL.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(9, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabSQL)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lSQLTime)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbErgebnis)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1336, 599)
        Me.SplitContainer1.SplitterDistance = 298
        Me.SplitContainer1.TabIndex = 58
        '
        'lSQLTime
        '
        Me.lSQLTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lSQLTime.Location = New System.Drawing.Point(954, 0)
        Me.lSQLTime.Name = "lSQLTime"
        Me.lSQLTime.Size = New System.Drawing.Size(379, 13)
        Me.lSQLTime.TabIndex = 59
        Me.lSQLTime.Text = "0 s"
        Me.lSQLTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Tomato
        Me.Panel2.Location = New System.Drawing.Point(6, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1325, 3)
        Me.Panel2.TabIndex = 57
        '
        'lbErgebnis
        '
        Me.lbErgebnis.AutoSize = True
        Me.lbErgebnis.Location = New System.Drawing.Point(3, 0)
        Me.lbErgebnis.Name = "lbErgebnis"
        Me.lbErgebnis.Size = New System.Drawing.Size(0, 13)
        Me.lbErgebnis.TabIndex = 58
        '
        'bgwSQL
        '
        Me.bgwSQL.WorkerReportsProgress = True
        Me.bgwSQL.WorkerSupportsCancellation = True
        '
        'pbProgress
        '
        Me.pbProgress.Image = Global.AnalyseTool.My.Resources.Resources.ProgressGIF
        Me.pbProgress.Location = New System.Drawing.Point(496, 6)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(24, 24)
        Me.pbProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbProgress.TabIndex = 50
        Me.pbProgress.TabStop = False
        Me.pbProgress.Visible = False
        '
        'ucManualSQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.radExecutes)
        Me.Controls.Add(Me.radSelect)
        Me.Name = "ucManualSQL"
        Me.Size = New System.Drawing.Size(1348, 641)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tabErgebnis.ResumeLayout(False)
        CType(Me.dgStamm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMeldung.ResumeLayout(False)
        Me.tabMeldung.PerformLayout()
        Me.TabSQL.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.pbProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdAusfuehren As System.Windows.Forms.Button
    Friend WithEvents cmdKommentarEntfernen As System.Windows.Forms.Button
    Friend WithEvents cmdKommentar As System.Windows.Forms.Button
    Friend WithEvents radExecutes As System.Windows.Forms.RadioButton
    Friend WithEvents radSelect As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tabErgebnis As System.Windows.Forms.TabPage
    Friend WithEvents dgStamm As System.Windows.Forms.DataGridView
    Friend WithEvents tabMeldung As System.Windows.Forms.TabPage
    Friend WithEvents tbMeldungen As System.Windows.Forms.TextBox
    Friend WithEvents TabSQL As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents tbSQL As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbErgebnis As System.Windows.Forms.Label
    Friend WithEvents dgFilter As ISH.DataGridFilterBox
    Friend WithEvents bgwSQL As System.ComponentModel.BackgroundWorker
    Friend WithEvents pbProgress As System.Windows.Forms.PictureBox
    Friend WithEvents lSQLTime As System.Windows.Forms.Label

End Class
