' Stand-in for FastColoredTextBoxNS.FastColoredTextBox, the SQL editor control, which no registry
' serves here: a plain multiline text box with the editor's line selection. No highlighting.

Namespace FastColoredTextBoxNS

    Public Enum Language
        SQL
    End Enum

    ''' <summary>
    ''' Eine Stelle im Text: die Zeile ab 0.
    ''' </summary>
    Public Structure Place
        Public iLine As Integer
    End Structure

    ''' <summary>
    ''' Die Auswahl als Start- und Endstelle.
    ''' </summary>
    Public Class Range
        Public Property Start As Place
        Public Property [End] As Place
    End Class

    ''' <summary>
    ''' Mehrzeiliger Texteditor.
    ''' </summary>
    Public Class FastColoredTextBox
        Inherits TextBox

        Public Sub New()
            Me.Multiline = True
            Me.AcceptsTab = True
            Me.AcceptsReturn = True
            Me.WordWrap = False
            Me.ScrollBars = ScrollBars.Both
            Me.Font = New Font(FontFamily.GenericMonospace, 9.75!)
        End Sub

        Public Property AutoScrollMinSize As Size
        Public Property BackBrush As Brush
        Public Property CommentPrefix As String
        Public Property DisabledColor As Color
        Public Property Language As Language
        Public Property Paddings As Padding
        Public Property RightBracket As Char
        Public Property SelectionColor As Color

        ''' <summary>
        ''' Start ist der Anfang, End das Ende der Auswahl (ohne Auswahl beide die Schreibmarke).
        ''' </summary>
        Public ReadOnly Property Selection As Range
            Get
                Dim result As New Range
                result.Start = PlaceOf(Me.SelectionStart)
                result.End = PlaceOf(Me.SelectionStart + Me.SelectionLength)
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Die Eingabetaste setzt CR LF wie der Editor unter Windows; die Textbox unter Mono setzt nur LF.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter Then
                Me.SelectedText = vbCrLf
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Function PlaceOf(position As Integer) As Place
            Dim before As String = Me.Text.Substring(0, Math.Min(position, Me.Text.Length))
            Dim result As New Place
            result.iLine = before.Count(Function(c) c = vbLf)
            Return result
        End Function
    End Class

End Namespace
