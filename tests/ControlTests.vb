Imports System.Threading

''' <summary>
''' The result grids' filter, the CPU tab and the system information.
''' </summary>
Public Class ControlTests

    ''' <summary>
    ''' Job 11: typing into the search box keeps only the rows that hold the text.
    ''' </summary>
    <Fact>
    Public Sub FilterKeepsMatchingRows()
        Dim table As New DataTable("URLs")
        table.Columns.Add("URL")
        table.Columns.Add("Valid", GetType(Boolean))
        table.Rows.Add("http://eins.example/", True)
        table.Rows.Add("http://zwei.example/", False)
        table.Rows.Add("http://zweiundzwanzig.example/", True)
        Dim form = Ui.Invoke(Function()
                                 Dim f As New Form
                                 f.Controls.Add(New AnalyseTool.Result(table) With {.Dock = DockStyle.Fill})
                                 f.Show()
                                 Ui.Find(Of TextBox)(f, "dgfbFilter").Text = "zwei"
                                 Return f
                             End Function)
        Try
            Dim grid = Ui.Invoke(Function() Ui.Find(Of DataGridView)(form, "dgvResult"))
            Assert.True(Ui.WaitFor(Function() grid.Rows.Count = 2, 10))
            Assert.Equal({"http://zwei.example/", "http://zweiundzwanzig.example/"}, Ui.Invoke(Function() grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("URL").Value)).ToArray))
        Finally
            Ui.Invoke(Sub() form.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Job 12: the tab Task-Manger shows the CPU usage, measured anew every second.
    ''' </summary>
    <Fact>
    Public Sub CpuTabShowsUsage()
        Dim form = Ui.Invoke(Function()
                                 Dim f As New AnalyseTool.FMain
                                 f.Show()
                                 Return f
                             End Function)
        Try
            Dim monitor = Ui.Invoke(Function() Ui.Find(Of Control)(form, "cpuUsage"))
            Assert.True(Ui.WaitFor(Function() monitor.Controls.OfType(Of Label).First.Text Like "CPU-Auslastung: * %*", 10))
        Finally
            Ui.Invoke(Sub() form.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Job 13: SystemInfo reads machine, user, network, OS, memory, drives and processes.
    ''' </summary>
    <Fact>
    Public Sub SystemInfoReadsTheMachine()
        ' The program runs with Windows authentication, which gives the thread the logged-on user.
        Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent)
        Dim info As New AnalyseTool.SystemInfo
        Assert.Equal(Environment.MachineName, info.Name)
        Assert.False(String.IsNullOrEmpty(info.UserName))
        Assert.Contains(info.NetworkInfo.Values, Function(addresses) addresses.Contains("127.0.0.1"))
        Assert.False(String.IsNullOrEmpty(info.Win_FullName))
        Assert.EndsWith(If(IntPtr.Size = 8, " / x64", " / x86"), info.Win_Platform)
        Assert.True(info.RamTotal > 0 AndAlso info.RamAvailable > 0)
        Assert.NotEmpty(info.HDD)
        Assert.Contains(info.Processes, Function(p) p.Id = Process.GetCurrentProcess.Id)
    End Sub
End Class
