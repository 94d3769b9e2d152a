Imports System.Windows
Imports System.Windows.Controls

Partial Public Class ucTests

    Public Sub AddTaskItem(item As SQLTestListBoxItem)
        Dim task As TaskViewModel = New TaskViewModel
        task.Test = item.SQLTest
        task.Text = item.ToString
        task.State = State.ToDo
        task.InfoText = item.SQLTest.Info
        AddTaskItem(task)
    End Sub

    ''' <summary>
    ''' Both overloads end here, so lbTests holds the tasks Button_Click exports.
    ''' </summary>
    Public Sub AddTaskItem(task As TaskViewModel)
        lbTests.Items.Add(task)
    End Sub

    Private Sub Button_Click(sender As Object, e As RoutedEventArgs)
        Try
            Dim saveDiag As New System.Windows.Forms.SaveFileDialog
            saveDiag.Filter = "Export | *.xml"
            saveDiag.DefaultExt = "xml"
            ' A cancelled dialog skips the export and shows no message.
            If saveDiag.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim lst As New Generic.List(Of TaskViewModel)
                For Each Item As Object In lbTests.Items
                    ' Only TaskViewModel entries are exported; other list items are skipped.
                    If TypeOf (Item) Is TaskViewModel Then lst.Add(CType(Item, TaskViewModel))
                Next
                ' The tasks go to Export in list order, and the success message appears only if
                ' Export does not throw.
                DBLayer.Export(lst, saveDiag.FileName)
                MsgBox("Export erfolgreich!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any failure in the dialog or the export shows this one message, without the
            ' exception details.
            MsgBox("Fehler beim Exportieren!", MsgBoxStyle.Exclamation, "Export...")
        End Try
    End Sub
End Class
