<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiResult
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
        Me.flpResult = New System.Windows.Forms.FlowLayoutPanel
        Me.SuspendLayout()
        '
        'flpResult
        '
        Me.flpResult.AutoScroll = True
        Me.flpResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpResult.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpResult.Location = New System.Drawing.Point(0, 0)
        Me.flpResult.Name = "flpResult"
        Me.flpResult.Size = New System.Drawing.Size(769, 468)
        Me.flpResult.TabIndex = 0
        Me.flpResult.WrapContents = False
        '
        'MultiResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flpResult)
        Me.Name = "MultiResult"
        Me.Size = New System.Drawing.Size(769, 468)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpResult As System.Windows.Forms.FlowLayoutPanel

End Class
