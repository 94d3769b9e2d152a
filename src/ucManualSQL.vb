' A user control for editing and running SQL text. The statement is taken from the editor on the
' UI thread and executed on a BackgroundWorker. One radio button makes it a query whose DataTable
' fills the grid; the other makes it a script split at GO lines and run batch by batch. The worker
' touches controls only through ReportProgress codes: 10 sets the grid, 20 and 30 replace the
' message text in black or red, and 40 appends. Input stays disabled from LoadDGDaten until
' RunWorkerCompleted, which also shows the time measured in m_StartTime and m_EndTime.
Imports CPUUsageMonitor
Imports FastColoredTextBoxNS

Public Class ucManualSQL
    
    ''' <summary>
    ''' Written by LoadDGDaten before the worker starts and read by bgwSQL_DoWork, so the worker
    ''' never reads the editor itself.
    ''' </summary>
    Private m_SelectStatement As String = ""
    ''' <summary>
    ''' Set by tbSqlUeberpruefung from the radio buttons; it picks the query or script branch in
    ''' bgwSQL_DoWork.
    ''' </summary>
    Private m_sqlArt As enum_SQLArt

    Private RunF5 As Boolean = True

    ''' <summary>
    ''' Nullable so SQLTime can tell a measured run from one that never reached its end time.
    ''' </summary>
    Private m_StartTime As Date?
    Private m_EndTime As Date?

    ''' <summary>
    ''' Elapsed seconds rounded to three places, e.g. 1.23456 s becomes 1.235, or -1 when either
    ''' time is missing.
    ''' </summary>
    Private ReadOnly Property SQLTime As Double
        Get
            If m_StartTime.HasValue And m_EndTime.HasValue Then
                Return Math.Round(m_EndTime.Value.Subtract(m_StartTime.Value).TotalSeconds, 3)
            End If
            Return -1
        End Get
    End Property

   
    ''' <summary>
    ''' Rebuilds the whole editor text and prefixes "--" to every line from the selection's start
    ''' line to its end line, inclusive.
    ''' </summary>
    Private Sub cmdKommentar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKommentar.Click
        Try
            Dim selStart = tbSQL.SelectionStart
            Dim selStartY = tbSQL.Selection.Start.iLine
            Dim selEndY = tbSQL.Selection.End.iLine
            Dim i = 0
            Dim returnValue = ""

            ' i counts lines from zero, so it matches the iLine values of the selection.
            For Each curStatement In tbSQL.Lines
                If selStartY < selEndY Then
                    If i >= selStartY AndAlso i <= selEndY Then
                        returnValue += "--" & curStatement & vbCrLf
                    Else
                        returnValue += curStatement & vbCrLf
                    End If
                Else
                    If i >= selEndY AndAlso i <= selStartY Then
                        returnValue += "--" & curStatement & vbCrLf
                    Else
                        returnValue += curStatement & vbCrLf
                    End If
                End If
                i += 1
            Next
            tbSQL.Text = returnValue.TrimEnd(vbLf)
            ' The caret is restored by character offset, not by line.
            tbSQL.SelectionStart = selStart
        Catch ex As Exception
            MsgBox("Fehler beim Kommentar setzen " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdKommentar_Click. Only lines that begin with "--" at their very first character
    ''' are changed, so an indented comment stays as it is.
    ''' </summary>
    Private Sub cmdKommentarEntfernen_Click(sender As System.Object, e As System.EventArgs) Handles cmdKommentarEntfernen.Click
        Try
            Dim selStart = tbSQL.SelectionStart
            Dim selStartY = tbSQL.Selection.Start.iLine
            Dim selEndY = tbSQL.Selection.End.iLine
            Dim i = 0
            Dim returnValue = ""

            For Each curStatement In tbSQL.Lines
                If selStartY < selEndY Then
                    ' StartsWith is safe on lines shorter than two characters, such as "-".
                    ' TrimStart removes every leading dash, so "---x" becomes "x".
                    If curStatement <> String.Empty AndAlso i >= selStartY AndAlso i <= selEndY AndAlso curStatement.StartsWith("--") Then
                        returnValue += curStatement.TrimStart("-") & vbCrLf
                    Else
                        returnValue += curStatement & vbCrLf
                    End If
                Else
                    If curStatement <> String.Empty AndAlso i >= selEndY AndAlso i <= selStartY AndAlso curStatement.StartsWith("--") Then
                        returnValue += curStatement.TrimStart("-") & vbCrLf
                    Else
                        returnValue += curStatement & vbCrLf
                    End If
                End If
                i += 1
            Next
            tbSQL.Text = returnValue.TrimEnd(vbLf)
            tbSQL.SelectionStart = selStart
        Catch ex As Exception
            MsgBox("Fehler beim Entfernen des Kommentar " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same entry point as pressing F5 in the editor.
    ''' </summary>
    Private Sub cmdAusfuehren_Click(sender As System.Object, e As System.EventArgs) Handles cmdAusfuehren.Click
        LoadDGDaten()
    End Sub

    Private Sub LoadDGDaten()
        ' Locks the input controls before the worker starts; bgwSQL_RunWorkerCompleted unlocks
        ' them.
        SQLRunning(True)
        ' The editor is read here on the UI thread; selected text takes precedence over the whole
        ' editor content.
        Dim sqlstatement As String = tbSQL.Text
        If tbSQL.SelectedText <> String.Empty Then
            sqlstatement = tbSQL.SelectedText
        End If
        m_SelectStatement = sqlstatement
        bgwSQL.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Called with True before a run and with False when it completes; the progress bar is shown
    ''' exactly while the rest is disabled.
    ''' </summary>
    Private Sub SQLRunning(running As Boolean)
        pbProgress.Visible = running
        SplitContainer1.Enabled = Not running
        FlowLayoutPanel1.Enabled = Not running
        radExecutes.Enabled = Not running
        radSelect.Enabled = Not running
        pbProgress.Enabled = running
    End Sub

    ''' <summary>
    ''' Called on the worker thread. An empty statement reports a red message and clears the grid,
    ''' then returns False so nothing runs. Whitespace-only text passes the check.
    ''' </summary>
    Private Function tbSqlUeberpruefung(SqlStatement As String) As Boolean
        Try
            If SqlStatement <> String.Empty Then
                If radSelect.Checked = True Then
                    m_sqlArt = enum_SQLArt.Select
                ElseIf radExecutes.Checked = True Then
                    m_sqlArt = enum_SQLArt.Executes
                End If
            Else
                bgwSQL.ReportProgress(30, "Kein gültiges SQL-Statement")
                bgwSQL.ReportProgress(10, Nothing)
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("Fehler bei der SQL-Überprüfung." & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives the status label one line of a message. "Beginne Ausführung..." &amp; vbCrLf yields
    ''' "Beginne Ausführung...". A Nothing argument throws inside the Try and returns "".
    ''' </summary>
    Private Function GetFirstLine(text As String) As String
        Dim lines() As String
        Try
            lines = text.Split(vbCr)
            If lines.Length > 0 Then
                Return lines(0)
            End If
        Catch ex As Exception
            ' nur ignorieren
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Replaces the message box, and the label shows the first line in the given colour.
    ''' </summary>
    Private Sub MeldungAusgabeText(Meldungstext As String, Farbe As Color)
        tbMeldungen.Text = Meldungstext
        lbErgebnis.ForeColor = Farbe
        lbErgebnis.Text = GetFirstLine(Meldungstext)
    End Sub

    ''' <summary>
    ''' Appends with a line break, while the label shows only the newest message.
    ''' </summary>
    Private Sub MeldungAusgabeAppendText(Meldungstext As String, Farbe As Color)
        tbMeldungen.Text += Meldungstext & vbCrLf
        lbErgebnis.ForeColor = Farbe
        lbErgebnis.Text = GetFirstLine(Meldungstext)
    End Sub

    Private Sub tbSQL_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbSQL.KeyDown
        If e.KeyValue = Keys.F5 Then
            LoadDGDaten()
            RunF5 = False
        End If
    End Sub

    Private Sub tbSQL_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbSQL.KeyUp
        If e.KeyValue = Keys.F5 Then
            RunF5 = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the statement that LoadDGDaten took from the editor; the controls are only written
    ''' through ReportProgress.
    ''' </summary>
    Private Sub bgwSQL_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwSQL.DoWork
        Try
            Dim sqlstatement As String = m_SelectStatement
            ' A run that fails or runs nothing shows -1 s, not the end time of an earlier run.
            m_EndTime = Nothing

            If tbSqlUeberpruefung(sqlstatement) = True Then
                If m_sqlArt = enum_SQLArt.Select Then
                    Dim dt As System.Data.DataTable
                    ' Only the query call is timed, not the grid binding.
                    m_StartTime = Now
                    dt = DBLayer.DataSource.RunQueryTimeOut(sqlstatement, CInt(My.Settings.SQLTimeOut))
                    m_EndTime = Now
                    bgwSQL.ReportProgress(10, dt)
                    ' The grid is set before the count, e.g. 5 rows give "5 Ergebnisse" in black.
                    bgwSQL.ReportProgress(20, dt.Rows.Count & " Ergebnisse")
                Else
                    ' Clears any earlier query result, because a script has no grid output.
                    bgwSQL.ReportProgress(10, Nothing)
                    ' Splitting on CR leaves each following line starting with LF. Trim removes
                    ' it, so GO is still recognised, in any letter case. "UPDATE a" vbCrLf "GO"
                    ' vbCrLf "UPDATE b" runs "UPDATE a" at the GO line and "UPDATE b" after the
                    ' loop.
                    Dim lines As String() = sqlstatement.Split(vbCr)
                    Dim curStatement As String = ""

                    bgwSQL.ReportProgress(20, "Beginne Ausführung..." & vbCrLf)
                    Using cmd = DBLayer.DataSource.Connection.CreateCommand
                        ' The timeout is never below 600 seconds: a setting of 30 gives 600, and
                        ' 900 stays 900.
                        cmd.CommandTimeout = CInt(If(My.Settings.SQLTimeOut > 600, My.Settings.SQLTimeOut, 600))
                        m_StartTime = Now
                        For Each l In lines
                            If l.Trim.ToUpper = "GO" Then
                                cmd.CommandText = curStatement
                                ' Each batch appends its affected-row count as its own message
                                ' line.
                                bgwSQL.ReportProgress(40, cmd.ExecuteNonQuery & " Zeile(n) betroffen")
                                curStatement = ""
                            Else
                                curStatement += l & vbCrLf
                            End If
                        Next
                        ' Text after the last GO runs as the final batch; after a closing GO it is
                        ' empty and is skipped.
                        If curStatement.Trim <> String.Empty Then
                            cmd.CommandText = curStatement
                            bgwSQL.ReportProgress(40, cmd.ExecuteNonQuery & " Zeile(n) betroffen")
                        End If
                        m_EndTime = Now

                    End Using
                End If
            End If
        Catch ex As Exception
            ' The grid is cleared first, then the error replaces the message text in red.
            bgwSQL.ReportProgress(10, Nothing)
            bgwSQL.ReportProgress(30, "Fehler " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Code 10 passes UserState straight to the grid, so Nothing empties it;
    ''' codes not listed do nothing.
    ''' </summary>
    Private Sub bgwSQL_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwSQL.ProgressChanged
        Select Case e.ProgressPercentage
            Case 10
                dgStamm.DataSource = e.UserState

            Case 20
                MeldungAusgabeText(CStr(e.UserState), Color.Black)

            Case 30
                MeldungAusgabeText(CStr(e.UserState), Color.Red)

            Case 40
                MeldungAusgabeAppendText(CStr(e.UserState), Color.Black)

            Case 50
                MeldungAusgabeAppendText(CStr(e.UserState), Color.Red)

        End Select
    End Sub

    Private Sub bgwSQL_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwSQL.RunWorkerCompleted
        SQLRunning(False)
        ' Shows e.g. "1.235 s", or "-1 s" when the run failed or ran nothing.
        lSQLTime.Text = SQLTime & " s"
    End Sub

    ''' <summary>
    ''' Public so the hosting form can put the cursor into the editor.
    ''' </summary>
    Public Sub FocusSQL()
        tbSQL.Focus()
    End Sub
End Class
