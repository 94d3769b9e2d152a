' Collects a snapshot of the local machine: the network domain, the addresses of each adapter,
' computer, user and OS names, process bitness, WMI data for video controllers, processors and
' monitors, and memory, drives and running processes. The constructor runs GetAllInfo once.
' Refresh rereads only memory, drives and processes, while RefreshAll repeats everything. The WMI
' readers share the ObjectSearcher field, so each one must read that searcher straight after its
' own Authentication call replaces it.
Imports System.IO
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports AnalyseTool.ROOT
Imports System.Runtime.CompilerServices

Public Class SystemInfo
  Public Property Name As String
  Public Property UserName As String
  Public Property Domain As String
  ''' <summary>
  ''' Keyed by adapter name; each list holds that adapter's unicast addresses as text.
  ''' </summary>
  Public Property NetworkInfo As Dictionary(Of String, List(Of String))
  Public Property Win_FullName As String
  Public Property Win_Platform As String
  Public Property Win_Version As String
  Public Property Framework As String
  Public Property Processes As List(Of Process)
  Public Property RamTotal As Double
  Public Property RamAvailable As Double
  Public Property CPUCol As CIMV2.Processor.ProcessorCollection
  Public Property DesktopCol As ManagementObjectCollection
  Public Property GPUCol As ManagementObjectCollection
  Public Property GPU As String
  Public Property HDD As List(Of IO.DriveInfo)
  'private Variable
  Private ObjectSearcher As ManagementObjectSearcher

  Public Sub New()
    GetAllInfo()
  End Sub

  ''' <summary>
  ''' Rereads only the values that change while the program runs; both RAM figures are byte counts.
  ''' </summary>
  Private Sub GetVariableInfo()
    RamTotal = My.Computer.Info.TotalPhysicalMemory
    RamAvailable = My.Computer.Info.AvailablePhysicalMemory
    HDD = My.Computer.FileSystem.Drives.ToList
    Processes = Process.GetProcesses.ToList
  End Sub

  ''' <summary>
  ''' Get all DeviceInfo
  ''' </summary>
  ''' <remarks>
  ''' Geraetenamen, CPU, GPU, ByteAmount, OS 
  ''' </remarks>
  Private Sub GetAllInfo()
    ' One Try covers every step, so an exception stops the later steps and leaves their properties
    ' as they were (Nothing or zero on the first run).
    Try
      Me.Domain = IPGlobalProperties.GetIPGlobalProperties().DomainName
      Dim Adapters() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
      NetworkInfo = New Dictionary(Of String, List(Of String))
      For Each Adapt As NetworkInterface In Adapters
        ' The key is added before the addresses are read, so an adapter whose addresses cannot be
        ' read still appears with an empty list. A repeated name reuses the existing list.
        If Not NetworkInfo.ContainsKey(Adapt.Name) Then
          NetworkInfo.Add(Adapt.Name, New List(Of String))
        End If
        ' The inner Try stops one adapter's failure from ending the loop. Once IPv4 properties
        ' exist, all unicast addresses are listed, IPv6 ones included.
        Try
          If Not (Adapt.GetIPProperties().GetIPv4Properties() Is Nothing) Then
            For Each ex As IPAddressInformation In Adapt.GetIPProperties().UnicastAddresses
              NetworkInfo(Adapt.Name).Add(ex.Address.ToString)
            Next
          End If
        Catch ex As Exception
        End Try
      Next

      Me.Name = My.Computer.Name
      Me.UserName = My.User.Name
      Me.Win_FullName = My.Computer.Info.OSFullName

      Me.Win_Platform = My.Computer.Info.OSPlatform
      ' IntPtr.Size gives the bitness of the running process, not of Windows, so a 32-bit process
      ' on 64-bit Windows yields for example "Win32NT / x86".
      If IntPtr.Size = 8 Then 'a process with 8 byte pointers
        Me.Win_Platform += " / x64"
      ElseIf IntPtr.Size = 4 Then 'a process with 4 byte pointers
        Me.Win_Platform += " / x86"
      End If

      Me.Win_Version = My.Computer.Info.OSVersion

      ' Each hardware query has its own Try, so a WMI failure does not skip GetVariableInfo.
      GetGPU()
      GetCPU()
      GetDesktop()
      GetVariableInfo()
    Catch ex As Exception
    End Try
  End Sub

  Public Sub Refresh()
    GetVariableInfo()
  End Sub

  Public Sub RefreshAll()
    GetAllInfo()
  End Sub

  ''' <summary>
  ''' Returns True only when a searcher was built and its scope connected. The argument is appended
  ''' to "Select * From ", so it must be a bare WMI class name.
  ''' </summary>
  Public Function Authentication(SQL As String) As Boolean
    Dim benutzerOK As Boolean = False
    Try
      ' The searcher of the previous call is released before it is replaced.
      If ObjectSearcher IsNot Nothing Then ObjectSearcher.Dispose()
      ObjectSearcher = New ManagementObjectSearcher("Select * From " & SQL)
      ObjectSearcher.Scope.Connect()
      benutzerOK = True
    Catch ex As Exception
    End Try
    Return benutzerOK
  End Function
  Public Sub GetCPU()
    Dim z As Integer
    Try
      ' Cleared first so that a failed query leaves Nothing rather than the previous run's
      ' collection.
      CPUCol = Nothing
      If Authentication("Win32_Processor") Then
        CPUCol = New CIMV2.Processor.ProcessorCollection(ObjectSearcher.Get())
      End If
      If Not CPUCol Is Nothing Then
        'All informations about the processor are stored in the collection and you can loop over the collection to get all the information you need provided by collection
        For Each mgmtObj As CIMV2.Processor In CPUCol
          z = 1
        Next
      End If
    Catch ex As Exception
    End Try
  End Sub

  Public Sub GetDesktop()
    Try
      DesktopCol = Nothing
      If Authentication("Win32_DesktopMonitor") Then
        DesktopCol = ObjectSearcher.Get()
      End If
      If Not DesktopCol Is Nothing Then
        For Each mgmtObj As ManagementObject In DesktopCol
          Dim z As Integer = 1
        Next
      End If
    Catch ex As Exception
    End Try
  End Sub

  Public Sub GetGPU()
    Try
      Dim GPUName As String
      Dim GPUVersion As String
      GPUCol = Nothing
      If Authentication("Win32_VideoController") Then
        GPUCol = ObjectSearcher.Get()
      End If
      If Not GPUCol Is Nothing Then
        For Each mgmtObj As ManagementObject In GPUCol
          GPUName = mgmtObj.GetPropertyValue("Name").ToString
          GPUVersion = mgmtObj.GetPropertyValue("DriverVersion").ToString
        Next
      End If
    Catch ex As Exception
    End Try
  End Sub

End Class
