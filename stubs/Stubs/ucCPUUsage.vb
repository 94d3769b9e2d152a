' Stand-in for CPUUsageMonitor.ucCPUUsage, the maker's CPU monitor control, which no registry serves.
' It shows the machine's CPU usage, summed over the processes' TotalProcessorTime, once a second.

Namespace CPUUsageMonitor

    ''' <summary>
    ''' Zeigt die CPU-Auslastung des Rechners, jede Sekunde neu.
    ''' </summary>
    Public Class ucCPUUsage
        Inherits UserControl

        Private WithEvents m_Timer As New Timer With {.Interval = 1000}
        Private ReadOnly m_Label As New Label With {.Dock = DockStyle.Top, .Height = 24}
        Private ReadOnly m_Bar As New ProgressBar With {.Dock = DockStyle.Top, .Maximum = 100}
        Private m_LastTotal As TimeSpan
        Private m_LastTime As DateTime

        Public Sub New()
            Me.Controls.Add(m_Bar)
            Me.Controls.Add(m_Label)
            m_Label.Text = "CPU-Auslastung wird gemessen..."
            m_LastTotal = TotalProcessorTime()
            m_LastTime = Now
            m_Timer.Start()
        End Sub

        Private Shared Function TotalProcessorTime() As TimeSpan
            Dim total As TimeSpan = TimeSpan.Zero
            For Each p As Process In Process.GetProcesses
                Try
                    total += p.TotalProcessorTime
                Catch ex As Exception
                    ' Beendete oder gesperrte Prozesse zählen nicht.
                End Try
                p.Dispose()
            Next
            Return total
        End Function

        Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            Dim total As TimeSpan = TotalProcessorTime()
            Dim time As DateTime = Now
            Dim elapsed As Double = (time - m_LastTime).TotalMilliseconds * Environment.ProcessorCount
            If elapsed > 0 Then
                Dim usage As Double = Math.Max(0, Math.Min(100, Math.Round((total - m_LastTotal).TotalMilliseconds * 100 / elapsed, 1)))
                m_Bar.Value = CInt(usage)
                m_Label.Text = "CPU-Auslastung: " & usage & " % (" & Environment.ProcessorCount & " Kerne)"
            End If
            m_LastTotal = total
            m_LastTime = time
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
