' Records the outcome of one timed SQL run: a success flag, an optional exception, start and end
' times, a free info text and the returned table. The class is marked for both binary and XML
' serialization. The exception and the table are excluded from both, while read/write text
' properties carry the exception text and the elapsed seconds into XML. State derives OK or Error
' from Success and Exception, and it overwrites Info every time it is read.
Imports System.Xml.Serialization

<Serializable()> _
Public Class SQLPerformanceResult

    <NonSerialized()> _
    Private m_Exception As Exception = Nothing

    Private m_Success As Boolean = False
    Public Property Success() As Boolean
        Get
            Return Me.m_Success
        End Get
        Set(ByVal value As Boolean)
            Me.m_Success = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Exception() As Exception
        Get
            Return Me.m_Exception
        End Get
        Set(ByVal value As Exception)
            Me.m_Exception = value
        End Set
    End Property
    ''' <summary>
    ''' The setter discards its value, but having one lets XmlSerializer write this derived text.
    ''' After deserialization it yields an empty string, since Exception is not restored.
    ''' </summary>
    Public Property ExceptionToString() As String
        Get
            If Me.m_Exception IsNot Nothing Then
                Return Me.m_Exception.ToString
            End If
            Return ""
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property ExceptionToMessage() As String
        Get
            If Me.m_Exception IsNot Nothing Then
                Return Me.m_Exception.Message
            End If
            Return ""
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Private m_StartTime As DateTime?
    Public Property StartTime() As DateTime?
        Get
            Return Me.m_StartTime
        End Get
        Set(ByVal value As DateTime?)
            Me.m_StartTime = value
        End Set
    End Property

    Private m_EndTime As DateTime?
    Public Property EndTime() As DateTime?
        Get
            Return Me.m_EndTime
        End Get
        Set(ByVal value As DateTime?)
            Me.m_EndTime = value
        End Set
    End Property

    Public Property TimeDiffSec() As Double
        Get
            ' For example, a start of 10:00:00.000 and an end of 10:00:01.2346 give 1.235 seconds.
            ' If either time is missing, -1 is returned instead.
            If Me.StartTime.HasValue And Me.EndTime.HasValue Then
                Return Math.Round(Me.EndTime.Value.Subtract(Me.StartTime.Value).TotalSeconds, 3)
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Double)
        End Set
    End Property

    Private m_Info As String
    Public Property Info() As String
        Get
            Return Me.m_Info
        End Get
        Set(ByVal value As String)
            Me.m_Info = value
        End Set
    End Property

    ''' <summary>
    ''' Excluded from binary serialization, while XmlIgnore on the property keeps it out of XML. A
    ''' deserialized result therefore has no table, and QueryViewResult returns Nothing.
    ''' </summary>
    <NonSerialized()> _
    Private m_QueryResult As DataTable

    <XmlIgnore()> _
    Public Property QueryResult() As DataTable
        Get
            Return Me.m_QueryResult
        End Get
        Set(ByVal value As DataTable)
            Me.m_QueryResult = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property QueryViewResult() As DataView
        Get
            If QueryResult IsNot Nothing Then
                Return QueryResult.DefaultView
            End If
            Return Nothing
        End Get
    End Property

    Public Property State() As State
        Get
            ' An exception takes precedence over Success: it forces Error even when Success is
            ' True, and Info becomes the full exception text.
            If Me.Exception Is Nothing Then
                If Me.Success Then
                    Me.Info = "Erfolgreich"
                    Return AnalyseTool.State.OK
                Else
                    Me.Info = "Fehlgeschlagen"
                    Return AnalyseTool.State.Error
                End If
            Else
                Me.Info = Me.Exception.ToString
                Return AnalyseTool.State.Error
            End If
        End Get
        Set(ByVal value As State)

        End Set
    End Property

    Public Sub New()
    End Sub
    Public Sub New(ByVal startTime As DateTime?)
        Me.StartTime = startTime
    End Sub
    Public Sub New(ByVal result As Boolean)
        Me.Success = result
    End Sub
    Public Sub New(ByVal result As Boolean, ByVal startTime As DateTime?)
        Me.Success = result
        Me.StartTime = startTime
    End Sub
    Public Sub New(ByVal result As Boolean, ByVal exception As Exception)
        Me.Success = result
        Me.Exception = exception
    End Sub

End Class
