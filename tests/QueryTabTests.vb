''' <summary>
''' The tab Abfrage of the main form: hand-typed SQL and the comment buttons.
''' </summary>
Public Class QueryTabTests

    Private Function OpenQueryTab() As AnalyseTool.FMain
        TestSettings.Apply()
        Return Ui.Invoke(Function()
                             Dim form As New AnalyseTool.FMain
                             form.Show()
                             Dim tabs = Ui.Find(Of TabControl)(form, "tcMain")
                             tabs.SelectedTab = tabs.TabPages("tpRandomQuery")
                             Return form
                         End Function)
    End Function

    ''' <summary>
    ''' Runs the text in the chosen mode as the button does and waits until the tab is free again.
    ''' </summary>
    Private Sub Run(form As Form, sql As String, Optional execute As Boolean = False)
        Ui.Invoke(Sub()
                      Ui.Find(Of RadioButton)(form, If(execute, "radExecutes", "radSelect")).Checked = True
                      Ui.Find(Of Control)(form, "tbSQL").Text = sql
                      Ui.Find(Of Button)(form, "cmdAusfuehren").PerformClick()
                  End Sub)
        Assert.True(Ui.WaitFor(Function() Ui.Find(Of SplitContainer)(form, "SplitContainer1").Enabled))
    End Sub

    Private Function Message(form As Form) As Label
        Return Ui.Invoke(Function() Ui.Find(Of Label)(form, "lbErgebnis"))
    End Function

    ''' <summary>
    ''' Job 9: Select mode fills the grid; execute mode runs the batches between GO lines.
    ''' </summary>
    <Fact>
    Public Sub SelectAndExecuteBatches()
        Dim form = OpenQueryTab()
        Try
            Run(form, "select 1 as a union select 2 union select 3")
            Assert.Equal(3, Ui.Invoke(Function() CType(Ui.Find(Of DataGridView)(form, "dgStamm").DataSource, DataTable).Rows.Count))
            Assert.Equal("3 Ergebnisse", Ui.Invoke(Function() Message(form).Text))
            Assert.Matches("^[0-9.,]+ s$", Ui.Invoke(Function() Ui.Find(Of Label)(form, "lSQLTime").Text))

            Dim table As String = "t" & Guid.NewGuid.ToString("N")
            Run(form, "create table " & table & " (id int)" & vbCrLf & "go" & vbCrLf & "insert into " & table & " values (1), (2)" & vbCrLf & "GO" & vbCrLf & "drop table " & table & vbCrLf & "GO", True)
            Dim lines = Ui.Invoke(Function() Ui.Find(Of TextBox)(form, "tbMeldungen").Lines)
            Assert.Equal({"Beginne Ausführung...", "0 Zeile(n) betroffen", "2 Zeile(n) betroffen", "0 Zeile(n) betroffen"}, lines.Where(Function(l) l <> ""))

            ' Without GO the whole text is the final batch, and its time counts.
            Run(form, "select sleep(1)", True)
            Assert.True(CDbl(Ui.Invoke(Function() Ui.Find(Of Label)(form, "lSQLTime").Text).Replace(" s", "")) >= 1)
        Finally
            Ui.Invoke(Sub() form.Close())
        End Try
    End Sub

    ''' <summary>
    ''' An empty text is refused, and a server error shows in red with no time; the worker leaves
    ''' the controls to the UI thread, as a debugger checks.
    ''' </summary>
    <Fact>
    Public Sub EmptyAndBadSqlAreReported()
        Dim form = OpenQueryTab()
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Run(form, "")
            Assert.Equal("Kein gültiges SQL-Statement", Ui.Invoke(Function() Message(form).Text))
            Assert.Equal(Color.Red, Ui.Invoke(Function() Message(form).ForeColor))

            Run(form, "select 1")
            Run(form, "select * from gibtesnicht")
            Assert.StartsWith("Fehler ", Ui.Invoke(Function() Message(form).Text))
            Assert.Equal(Color.Red, Ui.Invoke(Function() Message(form).ForeColor))
            Assert.Null(Ui.Invoke(Function() Ui.Find(Of DataGridView)(form, "dgStamm").DataSource))
            Assert.Equal("-1 s", Ui.Invoke(Function() Ui.Find(Of Label)(form, "lSQLTime").Text))
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
            Ui.CloseMessageBoxes()
            Ui.Invoke(Sub() form.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Job 10: the comment buttons put "--" before and take it from each selected line.
    ''' </summary>
    <Fact>
    Public Sub CommentAndUncommentSelectedLines()
        Dim form = OpenQueryTab()
        Try
            Dim lines = Ui.Invoke(Function()
                                      Dim editor = Ui.Find(Of TextBox)(form, "tbSQL")
                                      editor.Text = "select 1" & vbCrLf & "from a" & vbCrLf & "where b"
                                      editor.Select(editor.Text.IndexOf("from"), 12)
                                      Ui.Find(Of Button)(form, "cmdKommentar").PerformClick()
                                      Dim commented = editor.Lines.Take(3).ToList
                                      editor.Select(editor.Text.IndexOf("--from"), 12)
                                      Ui.Find(Of Button)(form, "cmdKommentarEntfernen").PerformClick()
                                      commented.AddRange(editor.Lines.Take(3))
                                      Return commented.Select(Function(l) l.TrimEnd(vbCr)).ToArray
                                  End Function)
            Assert.Equal({"select 1", "--from a", "--where b", "select 1", "from a", "where b"}, lines)
        Finally
            Ui.Invoke(Sub() form.Close())
        End Try
    End Sub
End Class
