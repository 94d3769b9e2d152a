' Stand-in for BS64.BS64, the maker's launcher of its remote-maintenance program, a host program
' that is not rebuilt here. It starts the named program from the given folder and decodes nothing.

Namespace BS64

    Public Class BS64

        ''' <summary>
        ''' Startet das Fernwartungsprogramm; ein leerer Ordner ist der aktuelle Ordner.
        ''' </summary>
        Public Shared Sub StartFernwartung(folder As String, program As String)
            If String.IsNullOrEmpty(folder) Then folder = IO.Directory.GetCurrentDirectory
            Dim path As String = IO.Path.Combine(folder, program)
            If Not IO.File.Exists(path) Then
                Throw New IO.FileNotFoundException("Das Fernwartungsprogramm wurde nicht gefunden: " & path, path)
            End If
            Process.Start(path)
        End Sub
    End Class

End Namespace
