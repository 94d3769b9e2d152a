<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Result
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvResult = New System.Windows.Forms.DataGridView
        Me.colFill = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgfbFilter = New ISH.DataGridFilterBox
        Me.lInfo = New System.Windows.Forms.Label
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvResult
        '
        Me.dgvResult.AllowUserToAddRows = False
        Me.dgvResult.AllowUserToDeleteRows = False
        Me.dgvResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResult.BackgroundColor = System.Drawing.Color.White
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFill})
        Me.dgvResult.Location = New System.Drawing.Point(3, 31)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.ReadOnly = True
        Me.dgvResult.Size = New System.Drawing.Size(763, 434)
        Me.dgvResult.TabIndex = 0
        '
        'colFill
        '
        Me.colFill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFill.HeaderText = ""
        Me.colFill.Name = "colFill"
        Me.colFill.ReadOnly = True
        Me.colFill.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'dgfbFilter
        '
        Me.dgfbFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgfbFilter.Datagrid = Me.dgvResult
        Me.dgfbFilter.ExcludeColumns = New String(-1) {}
        Me.dgfbFilter.FilterDelay = 500
        Me.dgfbFilter.FilterLabel = Nothing
        Me.dgfbFilter.FilterPrefix = Nothing
        Me.dgfbFilter.FilterPrefixOr = False
        Me.dgfbFilter.Location = New System.Drawing.Point(569, 3)
        Me.dgfbFilter.ManualFilter = Nothing
        Me.dgfbFilter.ManualFilterOr = False
        Me.dgfbFilter.MinimumSize = New System.Drawing.Size(0, 22)
        Me.dgfbFilter.Name = "dgfbFilter"
        Me.dgfbFilter.SetFiltertext = "Suchtext hier eingeben..."
        Me.dgfbFilter.Size = New System.Drawing.Size(197, 22)
        Me.dgfbFilter.TabIndex = 1
        '
        'lInfo
        '
        Me.lInfo.AutoSize = True
        Me.lInfo.Location = New System.Drawing.Point(3, 12)
        Me.lInfo.Name = "lInfo"
        Me.lInfo.Size = New System.Drawing.Size(0, 13)
        Me.lInfo.TabIndex = 2
        '
        'Result
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lInfo)
        Me.Controls.Add(Me.dgfbFilter)
        Me.Controls.Add(Me.dgvResult)
        Me.Name = "Result"
        Me.Size = New System.Drawing.Size(769, 468)
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents dgfbFilter As ISH.DataGridFilterBox
    Friend WithEvents lInfo As System.Windows.Forms.Label
    Friend WithEvents colFill As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
