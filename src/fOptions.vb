''' <summary>
''' Closes the dialog whenever UcOptions raises OptionsClosed; True yields DialogResult OK, False
''' yields None.
''' </summary>
Public Class fOptions

    Private Sub UcOptions_OptionsClosed(ByVal result As Boolean) Handles UcOptions.OptionsClosed
        Me.DialogResult = If(result, System.Windows.Forms.DialogResult.OK, System.Windows.Forms.DialogResult.None)
        Me.Close()
    End Sub

End Class
