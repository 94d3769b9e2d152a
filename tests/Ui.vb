Imports System.Threading

''' <summary>
''' One thread with a message loop for every form of the tests, as the program has one UI thread.
''' </summary>
Friend Module Ui
    Private m_Control As Control
    Private ReadOnly m_Lock As New Object

    ''' <summary>
    ''' Creates the UI thread on the first call and then returns the same control; holding m_Lock
    ''' keeps concurrent callers from starting a second thread.
    ''' </summary>
    Private Function UiControl() As Control
        SyncLock m_Lock
            If m_Control Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim thread As New Thread(Sub()
                                             m_Control = New Control
                                             m_Control.CreateControl()
                                             ' Reading Handle makes sure the window handle exists,
                                             ' so Invoke and BeginInvoke on m_Control run on this
                                             ' thread.
                                             Dim h = m_Control.Handle
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
                ' A background thread does not keep the process alive once the tests end, even
                ' though Application.Run never returns.
                thread.IsBackground = True
                thread.SetApartmentState(ApartmentState.STA)
                thread.Start()
                ' Blocks until m_Control is assigned and has its handle, so the value returned
                ' below is ready for Invoke.
                ready.WaitOne()
            End If
            Return m_Control
        End SyncLock
    End Function

    Public Function Invoke(Of T)(func As Func(Of T)) As T
        Return CType(UiControl.Invoke(func), T)
    End Function

    Public Sub Invoke(action As Action)
        UiControl.Invoke(action)
    End Sub

    Public Sub BeginInvoke(action As Action)
        UiControl.BeginInvoke(action)
    End Sub

    ''' <summary>
    ''' Waits until the condition, asked on the UI thread, holds.
    ''' </summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 60) As Boolean
        Dim until As DateTime = Now.AddSeconds(seconds)
        ' Polls every 100 ms, so the default of 60 seconds gives about 600 checks; the condition
        ' runs on the UI thread.
        While Now < until
            If Invoke(condition) Then Return True
            Thread.Sleep(100)
        End While
        Return False
    End Function

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        ' Searches nested children too; First throws if no control has the name, and CType throws
        ' if it is not a T.
        Return CType(parent.Controls.Find(name, True).First, T)
    End Function

    ''' <summary>
    ''' Closes the open message boxes and gives their texts.
    ''' </summary>
    Public Function CloseMessageBoxes() As List(Of String)
        Return Invoke(Function()
                          Dim texts As New List(Of String)
                          ' ToList takes a copy, so closing forms inside the loop does not change
                          ' the collection being enumerated.
                          For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
                              If form.GetType.Name = "MessageBoxForm" Then
                                  Dim field = form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                  ' Each entry has the form "caption: message".
                                  texts.Add(form.Text & ": " & CStr(field.GetValue(form)))
                                  form.Close()
                              End If
                          Next
                          Return texts
                      End Function)
    End Function

    Public Function MessageBoxShown() As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm")
    End Function

    ''' <summary>
    ''' Waits for the first message box and closes it.
    ''' </summary>
    Public Function WaitForMessageBox(Optional seconds As Integer = 30) As String
        Dim texts As List(Of String) = Nothing
        ' The result is ignored, so after a timeout no box matches and an empty string is
        ' returned.
        WaitFor(AddressOf MessageBoxShown, seconds)
        texts = CloseMessageBoxes()
        Return String.Join(vbLf, texts)
    End Function
End Module
