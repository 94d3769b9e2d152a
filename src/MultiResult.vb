''' <summary>
''' Shows every table of a DataSet as a stacked list of Result controls in the flpResult flow panel.
''' Assigning Data rebuilds the list at once, so the constructor that takes a DataSet renders
''' immediately. Resizing the panel then fits each child's width to it.
''' </summary>
Public Class MultiResult

    Private m_Data As DataSet
    Public Property Data() As DataSet
        Get
            Return Me.m_Data
        End Get
        Set(ByVal value As DataSet)
            Me.m_Data = value
            ' Runs on every assignment, including Nothing, which only empties the panel.
            Me.ShowResult()
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
    End Sub
    Public Sub New(ByVal data As DataSet)
        Me.New()
        Me.Data = data
    End Sub

    Private Sub ShowResult()
        Try
            ' Disposing a Result also removes it from the panel, so its handles are released.
            Do While Me.flpResult.Controls.Count > 0
                Me.flpResult.Controls(0).Dispose()
            Loop
            Me.flpResult.FlowDirection = FlowDirection.TopDown
            If Me.m_Data IsNot Nothing Then
                For Each dt As DataTable In Me.m_Data.Tables
                    Dim result As New Result(dt)
                    Me.flpResult.Controls.Add(result)
                Next
            End If
        Catch ex As Exception
            MsgBox("Fehler bei der Anzeige der Ergebnisse!" & vbNewLine & ex.ToString, MsgBoxStyle.Exclamation, "Anzeige")
        End Try
    End Sub

    Private Sub flpResult_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles flpResult.SizeChanged
        Try
            For Each ctrl As Control In Me.flpResult.Controls
                If ctrl IsNot Nothing Then
                    ' Leaves a 20-pixel margin: a 500-wide panel gives 480-wide results, while
                    ' panels 20 or narrower give their full width.
                    If Me.flpResult.Width > 20 Then
                        ctrl.Width = Me.flpResult.Width - 20
                    Else
                        ctrl.Width = Me.flpResult.Width
                    End If
                End If
            Next
        Catch ex As Exception
            'Fehler dabei ignorieren
        End Try
    End Sub
End Class
