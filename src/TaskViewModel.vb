' Wraps one test as a task that a WPF view can bind to: it holds the test, runs it, and turns the
' result into display properties. RunTest sets State to Progress, then stores the result through
' PerformanceResult, whose setter fills InfoText and Duration, and then copies the result's state
' and info. Each setter raises PropertyChanged for its own name, and State and PerformanceResult
' also raise it for a derived name. State, info text and duration are left out of binary
' serialization, and these three plus Text are skipped by XML serialization.
Imports System.ComponentModel
Imports System.Windows.Media.Imaging
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Media
Imports System.Xml.Serialization

<Serializable()> _
Public Class TaskViewModel
    Implements INotifyPropertyChanged

    Private m_Test As BaseTest
    Private m_PerformanceResult As SQLPerformanceResult
    Private m_Text As String
    ''' <summary>
    ''' Each task gets its own Guid when it is constructed.
    ''' </summary>
    Private m_Key As Guid = Guid.NewGuid
    <NonSerialized()> _
    Private m_InfoText As String
    <NonSerialized()> _
    Private m_State As State
    <NonSerialized()> _
    Private m_Duration As String

    Public Property Test As BaseTest
        Get
            Return m_Test
        End Get
        Set(value As BaseTest)
            m_Test = value
        End Set
    End Property

    Public Property PerformanceResult As SQLPerformanceResult
        Get
            Return m_PerformanceResult
        End Get
        Set(value As SQLPerformanceResult)
            m_PerformanceResult = value
            ' Raising "QueryResult" as well tells bindings on that name to re-read it whenever the
            ' result changes.
            OnPropertyChanged("PerformanceResult")
            OnPropertyChanged("QueryResult")
            ' With a Nothing result, InfoText and Duration keep their previous values.
            If Not m_PerformanceResult Is Nothing Then
                If Not m_PerformanceResult.Exception Is Nothing Then
                    InfoText = m_PerformanceResult.Exception.ToString
                End If
                ' For example, a TimeDiffSec of 2 gives "2 s".
                Duration = m_PerformanceResult.TimeDiffSec & " s"
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property State As State
        Get
            Return m_State
        End Get
        Set(value As State)
            m_State = value
            OnPropertyChanged("State")
            ' StateImage is computed from State, so it has to be announced here or its bound image
            ' would never refresh.
            OnPropertyChanged("StateImage")
        End Set
    End Property

    Public ReadOnly Property StateImage() As BitmapImage
        Get
            Dim img As System.Drawing.Bitmap
            Select Case State
                Case State.Info
                    img = My.Resources.Info
                Case State.Progress
                    img = My.Resources.Progress
                Case State.OK
                    img = My.Resources.OK
                Case State.Problem
                    img = My.Resources._Error
                Case Else
                    ' Any other state gets a blank 32x32 bitmap, so the getter never returns
                    ' Nothing.
                    img = New Bitmap(32, 32)
            End Select
            Dim Stream As New MemoryStream()
            img.Save(Stream, ImageFormat.Png)
            ' Every read gets a new bitmap from the resources, so it is released once saved.
            img.Dispose()
            Stream.Position = 0
            Dim im As BitmapImage = New BitmapImage()
            im.BeginInit()
            im.StreamSource = Stream
            ' OnLoad decodes the whole PNG during EndInit, which is why the stream can be disposed
            ' right after and the image still works.
            im.CacheOption = BitmapCacheOption.OnLoad
            im.EndInit()
            Stream.Dispose()
            Return im
        End Get
    End Property

    Public ReadOnly Property Key As Guid
        Get
            Return m_Key
        End Get
    End Property

    <XmlIgnore()> _
    Public Property Text As String
        Get
            Return m_Text
        End Get
        Set(value As String)
            m_Text = value
            OnPropertyChanged("Text")
        End Set
    End Property

    <XmlIgnore()> _
    Public Property InfoText As String
        Get
            Return m_InfoText
        End Get
        Set(value As String)
            m_InfoText = value
            OnPropertyChanged("InfoText")
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Duration As String
        Get
            Return m_Duration
        End Get
        Set(value As String)
            m_Duration = value
            OnPropertyChanged("Duration")
        End Set
    End Property

    Public Function RunTest() As SQLPerformanceResult
        If Not Test Is Nothing Then
            ' Progress is set before the call so that bindings show the running image while the
            ' test executes.
            State = State.Progress
            PerformanceResult = Test.RunTest(Nothing)
            State = PerformanceResult.State
            ' This replaces any exception text that the PerformanceResult setter wrote into
            ' InfoText.
            InfoText = PerformanceResult.Info
            Return PerformanceResult
        Else
            ' Without a test, no state changes and the caller gets Nothing.
            Return Nothing
        End If
    End Function

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        ' PropertyChangedEvent is the event's backing field, which is Nothing until a handler
        ' subscribes.
        If Not PropertyChangedEvent Is Nothing Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
