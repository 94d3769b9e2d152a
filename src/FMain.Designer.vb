<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMain))
        Me.UcAnalyse = New ucMain()
        Me.SuspendLayout()
        '
        'UcAnalyse
        '
        Me.UcAnalyse.BackColor = System.Drawing.Color.White
        Me.UcAnalyse.DBs = Nothing
        Me.UcAnalyse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcAnalyse.Files = CType(resources.GetObject("UcAnalyse.Files"), System.Collections.Generic.List(Of String))
        Me.UcAnalyse.Location = New System.Drawing.Point(0, 0)
        Me.UcAnalyse.Name = "UcAnalyse"
        Me.UcAnalyse.Size = New System.Drawing.Size(698, 502)
        Me.UcAnalyse.TabIndex = 0
        Me.UcAnalyse.URLs = CType(resources.GetObject("UcAnalyse.URLs"), System.Collections.Generic.List(Of String))
        '
        'FMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 502)
        Me.Controls.Add(Me.UcAnalyse)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FMain"
        Me.Text = "Analyse"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcAnalyse As ucMain

End Class
