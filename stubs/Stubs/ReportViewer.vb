' Stand-in for Microsoft.Reporting.WinForms (ReportViewer, LocalReport, ReportDataSource), a report
' renderer that no registry serves here. It is not rebuilt: RefreshReport reads the embedded report
' definition, takes the data source that its dataset names and shows the definition's fields of that
' data in a grid; Render returns the same table as tab-separated text.
Imports System.Xml

Namespace Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, dataSourceValue As DataTable)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub
    End Class

    Public Class Warning
        Public Property Message As String
    End Class

    Public Class ServerReport
        Public Property ReportServerUrl As Uri
    End Class

    ''' <summary>
    ''' Ein Bericht aus einer eingebetteten Berichtsdefinition (.rdlc).
    ''' </summary>
    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)

        ''' <summary>
        ''' Die Tabelle des Berichts: die Felder der Definition aus der Datenquelle ihres Datasets.
        ''' Eine fehlende Definition oder Datenquelle wirft eine Ausnahme.
        ''' </summary>
        Friend Function Process() As DataTable
            Dim definition As New XmlDocument
            Using stream = OpenDefinition()
                definition.Load(stream)
            End Using
            Dim ns As New XmlNamespaceManager(definition.NameTable)
            ns.AddNamespace("r", definition.DocumentElement.NamespaceURI)
            Dim dataSet As XmlElement = CType(definition.SelectSingleNode("//r:DataSets/r:DataSet", ns), XmlElement)
            If dataSet Is Nothing Then Throw New InvalidOperationException("Die Berichtsdefinition hat kein Dataset.")
            Dim name As String = dataSet.GetAttribute("Name")
            Dim source As ReportDataSource = DataSources.FirstOrDefault(Function(s) s.Name = name)
            If source Is Nothing OrElse source.Value Is Nothing Then
                Throw New InvalidOperationException("Für das Dataset '" & name & "' wurde keine Datenquelle angegeben.")
            End If
            Dim data As DataTable = CType(source.Value, DataTable)

            Dim result As New DataTable(name)
            Dim fields As New List(Of String)
            For Each field As XmlElement In dataSet.SelectNodes("r:Fields/r:Field", ns)
                result.Columns.Add(field.GetAttribute("Name"))
                fields.Add(field.SelectSingleNode("r:DataField", ns).InnerText)
            Next
            For Each row As DataRow In data.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim values(fields.Count - 1) As Object
                For i As Integer = 0 To fields.Count - 1
                    If data.Columns.Contains(fields(i)) Then values(i) = Convert.ToString(row(fields(i)))
                Next
                result.Rows.Add(values)
            Next
            Return result
        End Function

        Private Function OpenDefinition() As IO.Stream
            For Each asm As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies
                If asm.IsDynamic Then Continue For
                If asm.GetManifestResourceNames.Contains(ReportEmbeddedResource) Then
                    Return asm.GetManifestResourceStream(ReportEmbeddedResource)
                End If
            Next
            Throw New InvalidOperationException("Die Berichtsdefinition '" & ReportEmbeddedResource & "' wurde nicht gefunden.")
        End Function

        ''' <summary>
        ''' Gibt die Tabelle des Berichts als tabulatorgetrennten Text zurück.
        ''' </summary>
        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String, ByRef fileNameExtension As String, ByRef streams() As String, ByRef warnings() As Warning) As Byte()
            Dim table As DataTable = Process()
            Dim text As New System.Text.StringBuilder
            text.AppendLine(String.Join(vbTab, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each row As DataRow In table.Rows
                text.AppendLine(String.Join(vbTab, row.ItemArray.Select(Function(v) Convert.ToString(v).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))))
            Next
            mimeType = "text/tab-separated-values"
            encoding = "utf-8"
            fileNameExtension = If(format = "Excel", "xls", "txt")
            streams = New String() {}
            warnings = New Warning() {}
            Return System.Text.Encoding.UTF8.GetBytes(text.ToString)
        End Function
    End Class

    ''' <summary>
    ''' Zeigt einen lokalen Bericht als Tabelle.
    ''' </summary>
    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly m_Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .BackgroundColor = Color.White}

        Public ReadOnly Property LocalReport As New LocalReport
        Public ReadOnly Property ServerReport As New ServerReport

        Public Sub New()
            Me.Controls.Add(m_Grid)
        End Sub

        Public Sub RefreshReport()
            m_Grid.DataSource = LocalReport.Process()
        End Sub
    End Class

End Namespace
