''' <summary>
''' Exposes the docked ucMain control to code outside this form.
''' </summary>
Public Class FMain
    ''' <summary>
    ''' Gets the AnalyseTool
    ''' </summary>
    ''' <value>The UcAnalyse of type <see cref="ucMain">ucMain</see></value>
    Public ReadOnly Property AnalyseTool() As ucMain
        Get
            Return UcAnalyse
        End Get
    End Property
End Class
