Imports System.Collections.ObjectModel
Imports System.Reflection

''' <summary>
''' The connection string of the MariaDB test database, which the other test classes also use.
''' </summary>
Public Class StartTests

    Public Const ConnectionString As String = "Data Source=127.0.0.1;Initial Catalog=analyse;User ID=analyse;Password=analyse"

    ''' <summary>
    ''' Job 1: the start creates FMain and hands each command-line argument on as a database.
    ''' </summary>
    <Fact>
    Public Sub StartOpensAnalyseWithTabsAndDatabases()
        Dim texts = Ui.Invoke(Function()
                                  ' The True argument lets Activator call the application class's
                                  ' non-public constructor.
                                  Dim app = Activator.CreateInstance(GetType(AnalyseTool.FMain).Assembly.GetType("AnalyseTool.My.MyApplication"), True)
                                  Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                                  ' Sets the command line the application framework reads, with
                                  ' the connection string as its only argument.
                                  GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", flags).SetValue(app, New ReadOnlyCollection(Of String)({ConnectionString}))
                                  ' OnCreateMainForm creates FMain without starting the
                                  ' application's message loop, so the form can then be shown on
                                  ' the test's UI thread.
                                  app.GetType.GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
                                  Dim form As Form = app.GetType.GetProperty("MainForm", flags Or BindingFlags.Public).GetValue(app)
                                  form.Show()
                                  Dim tabs = Ui.Find(Of TabControl)(form, "tcMain").TabPages.Cast(Of TabPage).Select(Function(p) p.Text)
                                  Dim result As New List(Of String)({form.Text})
                                  result.AddRange(tabs)
                                  result.Add(Ui.Find(Of TextBox)(form, "tbDBs").Text.Trim)
                                  result.Add(Ui.Find(Of TextBox)(form, "tbURLs").Lines(0))
                                  form.Close()
                                  Return result
                              End Function)
        ' Expected in order: the form's title, the four tab texts, the argument as it shows in
        ' tbDBs, and the first default URL.
        Assert.Equal(New String() {"Analyse", "Auswahl", "Ergebnis", "Abfrage", "Task-Manger", ConnectionString, "http://www.alsavex.at"}, texts)
    End Sub
End Class
