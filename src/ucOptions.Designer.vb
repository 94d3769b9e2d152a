<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOptions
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
        Me.lServer = New System.Windows.Forms.Label()
        Me.tbServer = New System.Windows.Forms.TextBox()
        Me.lInstanz = New System.Windows.Forms.Label()
        Me.tbInstanz = New System.Windows.Forms.TextBox()
        Me.lDatenbank = New System.Windows.Forms.Label()
        Me.tbDatenbank = New System.Windows.Forms.TextBox()
        Me.lBenutzer = New System.Windows.Forms.Label()
        Me.tbBenutzer = New System.Windows.Forms.TextBox()
        Me.lPasswort = New System.Windows.Forms.Label()
        Me.tbPasswort = New System.Windows.Forms.TextBox()
        Me.lTimeout = New System.Windows.Forms.Label()
        Me.tbTimeout = New System.Windows.Forms.TextBox()
        Me.bTesten = New System.Windows.Forms.Button()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lServer
        '
        Me.lServer.AutoSize = True
        Me.lServer.Location = New System.Drawing.Point(12, 18)
        Me.lServer.Name = "lServer"
        Me.lServer.Size = New System.Drawing.Size(80, 13)
        Me.lServer.TabIndex = 0
        Me.lServer.Text = "Server:"
        '
        'tbServer
        '
        Me.tbServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbServer.Location = New System.Drawing.Point(110, 15)
        Me.tbServer.Name = "tbServer"
        Me.tbServer.Size = New System.Drawing.Size(340, 20)
        Me.tbServer.TabIndex = 1
        '
        'lInstanz
        '
        Me.lInstanz.AutoSize = True
        Me.lInstanz.Location = New System.Drawing.Point(12, 48)
        Me.lInstanz.Name = "lInstanz"
        Me.lInstanz.Size = New System.Drawing.Size(80, 13)
        Me.lInstanz.TabIndex = 2
        Me.lInstanz.Text = "Instanz:"
        '
        'tbInstanz
        '
        Me.tbInstanz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbInstanz.Location = New System.Drawing.Point(110, 45)
        Me.tbInstanz.Name = "tbInstanz"
        Me.tbInstanz.Size = New System.Drawing.Size(340, 20)
        Me.tbInstanz.TabIndex = 3
        '
        'lDatenbank
        '
        Me.lDatenbank.AutoSize = True
        Me.lDatenbank.Location = New System.Drawing.Point(12, 78)
        Me.lDatenbank.Name = "lDatenbank"
        Me.lDatenbank.Size = New System.Drawing.Size(80, 13)
        Me.lDatenbank.TabIndex = 4
        Me.lDatenbank.Text = "Datenbank:"
        '
        'tbDatenbank
        '
        Me.tbDatenbank.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbDatenbank.Location = New System.Drawing.Point(110, 75)
        Me.tbDatenbank.Name = "tbDatenbank"
        Me.tbDatenbank.Size = New System.Drawing.Size(340, 20)
        Me.tbDatenbank.TabIndex = 5
        '
        'lBenutzer
        '
        Me.lBenutzer.AutoSize = True
        Me.lBenutzer.Location = New System.Drawing.Point(12, 108)
        Me.lBenutzer.Name = "lBenutzer"
        Me.lBenutzer.Size = New System.Drawing.Size(80, 13)
        Me.lBenutzer.TabIndex = 6
        Me.lBenutzer.Text = "Benutzer:"
        '
        'tbBenutzer
        '
        Me.tbBenutzer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBenutzer.Location = New System.Drawing.Point(110, 105)
        Me.tbBenutzer.Name = "tbBenutzer"
        Me.tbBenutzer.Size = New System.Drawing.Size(340, 20)
        Me.tbBenutzer.TabIndex = 7
        '
        'lPasswort
        '
        Me.lPasswort.AutoSize = True
        Me.lPasswort.Location = New System.Drawing.Point(12, 138)
        Me.lPasswort.Name = "lPasswort"
        Me.lPasswort.Size = New System.Drawing.Size(80, 13)
        Me.lPasswort.TabIndex = 8
        Me.lPasswort.Text = "Passwort:"
        '
        'tbPasswort
        '
        Me.tbPasswort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbPasswort.Location = New System.Drawing.Point(110, 135)
        Me.tbPasswort.Name = "tbPasswort"
        Me.tbPasswort.UseSystemPasswordChar = True
        Me.tbPasswort.Size = New System.Drawing.Size(340, 20)
        Me.tbPasswort.TabIndex = 9
        '
        'lTimeout
        '
        Me.lTimeout.AutoSize = True
        Me.lTimeout.Location = New System.Drawing.Point(12, 168)
        Me.lTimeout.Name = "lTimeout"
        Me.lTimeout.Size = New System.Drawing.Size(80, 13)
        Me.lTimeout.TabIndex = 10
        Me.lTimeout.Text = "Timeout:"
        '
        'tbTimeout
        '
        Me.tbTimeout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTimeout.Location = New System.Drawing.Point(110, 165)
        Me.tbTimeout.Name = "tbTimeout"
        Me.tbTimeout.Size = New System.Drawing.Size(340, 20)
        Me.tbTimeout.TabIndex = 11
        '
        'bTesten
        '
        Me.bTesten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bTesten.Location = New System.Drawing.Point(210, 268)
        Me.bTesten.Name = "bTesten"
        Me.bTesten.Size = New System.Drawing.Size(75, 23)
        Me.bTesten.TabIndex = 12
        Me.bTesten.Text = "Testen"
        Me.bTesten.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOK.Location = New System.Drawing.Point(291, 268)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 13
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bAbbrechen
        '
        Me.bAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAbbrechen.Location = New System.Drawing.Point(372, 268)
        Me.bAbbrechen.Name = "bAbbrechen"
        Me.bAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.bAbbrechen.TabIndex = 14
        Me.bAbbrechen.Text = "Abbrechen"
        Me.bAbbrechen.UseVisualStyleBackColor = True
        '
        'ucOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lServer)
        Me.Controls.Add(Me.tbServer)
        Me.Controls.Add(Me.lInstanz)
        Me.Controls.Add(Me.tbInstanz)
        Me.Controls.Add(Me.lDatenbank)
        Me.Controls.Add(Me.tbDatenbank)
        Me.Controls.Add(Me.lBenutzer)
        Me.Controls.Add(Me.tbBenutzer)
        Me.Controls.Add(Me.lPasswort)
        Me.Controls.Add(Me.tbPasswort)
        Me.Controls.Add(Me.lTimeout)
        Me.Controls.Add(Me.tbTimeout)
        Me.Controls.Add(Me.bTesten)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bAbbrechen)
        Me.Name = "ucOptions"
        Me.Size = New System.Drawing.Size(467, 303)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lServer As System.Windows.Forms.Label
    Friend WithEvents tbServer As System.Windows.Forms.TextBox
    Friend WithEvents lInstanz As System.Windows.Forms.Label
    Friend WithEvents tbInstanz As System.Windows.Forms.TextBox
    Friend WithEvents lDatenbank As System.Windows.Forms.Label
    Friend WithEvents tbDatenbank As System.Windows.Forms.TextBox
    Friend WithEvents lBenutzer As System.Windows.Forms.Label
    Friend WithEvents tbBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents lPasswort As System.Windows.Forms.Label
    Friend WithEvents tbPasswort As System.Windows.Forms.TextBox
    Friend WithEvents lTimeout As System.Windows.Forms.Label
    Friend WithEvents tbTimeout As System.Windows.Forms.TextBox
    Friend WithEvents bTesten As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bAbbrechen As System.Windows.Forms.Button

End Class
