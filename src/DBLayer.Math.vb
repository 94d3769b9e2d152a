Partial Class DBLayer

    ''' <summary>
    ''' Nested in DBLayer, so only DBLayer's calls find it; Math.Round elsewhere stays System.Math.
    ''' </summary>
    Friend Class Math

        ''' <summary>
        ''' Erzeugt eine Nutzlast mit size zufälligen Bytes.
        ''' </summary>
        Public Shared Function CreateBytes(ByVal size As Integer) As Byte()
            Dim bytes(size - 1) As Byte
            Dim rnd As New Random
            rnd.NextBytes(bytes)
            Return bytes
        End Function
    End Class
End Class
