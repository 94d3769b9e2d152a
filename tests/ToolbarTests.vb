Imports System.Threading

''' <summary>
''' Each test drives its form on the UI thread and starts clicks through BeginInvoke, so that a
''' message box or modal dialog does not block the test thread.
''' </summary>
Public Class ToolbarTests

    ''' <summary>
    ''' Job 8: without the remote-maintenance program a message box says why.
    ''' </summary>
    <Fact>
    Public Sub FernwartungWithoutProgramSaysWhy()
        Dim form = Ui.Invoke(Function()
                                 Dim f As New AnalyseTool.FMain
                                 f.Show()
                                 Return f
                             End Function)
        Ui.BeginInvoke(Sub() Ui.Find(Of ToolStrip)(form, "ToolStrip1").Items("tsbFernwartung").PerformClick())
        ' WaitForMessageBox returns the text of the box that the click shows.
        Assert.Contains("fvw_kV3.exe", Ui.WaitForMessageBox)
        Ui.Invoke(Sub() form.Close())
    End Sub

    ''' <summary>
    ''' Job 7: the options dialog shows the settings, tests the entered connection, saves on OK and
    ''' points the query tab at the new database, keeping the settings it does not show; Abbrechen saves nothing.
    ''' </summary>
    <Fact>
    Public Sub OptionsTestSaveAndCancel()
        TestSettings.Apply()
        ' The two settings this test changes; the Finally block restores them and calls
        ' SetDataSource again, so later tests use the database analyse.
        Dim saved = Ui.Invoke(Function() New String() {AnalyseTool.My.Settings.Db, AnalyseTool.My.Settings.pw})
        Try
            Dim dialog = Ui.Invoke(Function() New AnalyseTool.fOptions)
            ' Abort serves as a marker: the value returned by ShowDialog overwrites it when the
            ' dialog closes, which the waits on result <> Abort detect.
            Dim result As DialogResult = DialogResult.Abort
            ' ShowDialog blocks until the dialog closes, so it is started with BeginInvoke.
            Ui.BeginInvoke(Sub() result = dialog.ShowDialog())
            ' The dialog fills its boxes from the settings that TestSettings.Apply set.
            Assert.True(Ui.WaitFor(Function() dialog.Visible AndAlso Ui.Find(Of TextBox)(dialog, "tbDatenbank").Text = "analyse"))
            Assert.Equal("127.0.0.1", Ui.Invoke(Function() Ui.Find(Of TextBox)(dialog, "tbServer").Text))

            Ui.BeginInvoke(Sub() Ui.Find(Of Button)(dialog, "bTesten").PerformClick())
            Assert.Contains("erfolgreich", Ui.WaitForMessageBox)
            ' Only the password is wrong here, so the refusal comes from the server checking the
            ' login.
            Ui.Invoke(Sub() Ui.Find(Of TextBox)(dialog, "tbPasswort").Text = "falsch")
            Ui.BeginInvoke(Sub() Ui.Find(Of Button)(dialog, "bTesten").PerformClick())
            Assert.Contains("Access denied", Ui.WaitForMessageBox)

            Ui.Invoke(Sub()
                          Ui.Find(Of TextBox)(dialog, "tbPasswort").Text = "analyse"
                          Ui.Find(Of TextBox)(dialog, "tbDatenbank").Text = "analyse2"
                          Ui.Find(Of Button)(dialog, "bOK").PerformClick()
                      End Sub)
            Assert.True(Ui.WaitFor(Function() result <> DialogResult.Abort))
            Assert.Equal(DialogResult.OK, result)
            Assert.Equal("analyse2", Ui.Invoke(Function() AnalyseTool.My.Settings.Db))
            ' Runs on DBLayer's default data source, so the answer "analyse2" shows that OK
            ' pointed queries at the new database.
            Assert.Equal("analyse2", AnalyseTool.DBLayer.RunQuery("select database()").QueryResult.Rows(0)(0))
            ' Reload reads back the stored settings: Db is still "analyse2", so OK saved it, and
            ' ReportMail kept the value the dialog does not show.
            Ui.Invoke(Sub() AnalyseTool.My.Settings.Reload())
            Assert.Equal({"analyse2", "support@localhost"}, Ui.Invoke(Function() {AnalyseTool.My.Settings.Db, AnalyseTool.My.Settings.ReportMail}))

            dialog = Ui.Invoke(Function() New AnalyseTool.fOptions)
            result = DialogResult.Abort
            Ui.BeginInvoke(Sub() result = dialog.ShowDialog())
            Assert.True(Ui.WaitFor(Function() dialog.Visible))
            Ui.Invoke(Sub()
                          Ui.Find(Of TextBox)(dialog, "tbDatenbank").Text = "anderes"
                          Ui.Find(Of Button)(dialog, "bAbbrechen").PerformClick()
                      End Sub)
            Assert.True(Ui.WaitFor(Function() result <> DialogResult.Abort))
            Assert.NotEqual(DialogResult.OK, result)
            Assert.Equal("analyse2", Ui.Invoke(Function() AnalyseTool.My.Settings.Db))
        Finally
            ' Runs even when an assertion failed, so that the other tests see the original
            ' database.
            Ui.Invoke(Sub()
                          AnalyseTool.My.Settings.Db = saved(0)
                          AnalyseTool.My.Settings.pw = saved(1)
                          AnalyseTool.DBLayer.SetDataSource()
                      End Sub)
        End Try
    End Sub
End Class
