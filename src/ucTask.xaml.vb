' Resizes the control with its expander: 30 collapsed, 200 expanded.
Imports System.Windows

Public Class ucTask

    Private Sub Expander_Collapsed(sender As Object, e As RoutedEventArgs)
        Me.Height = 30
    End Sub

    Private Sub Expander_Expanded(sender As Object, e As RoutedEventArgs)
        Me.Height = 200
    End Sub
End Class
