''' <summary>
''' Displays one DataTable in the dgvResult grid with a caption label. Binding a table sets the
''' caption to the table's name, and the three-argument constructor overwrites that caption
''' afterwards.
''' </summary>
Public Class Result

    Public Property DataSource() As DataTable
        Get
            Return CType(dgvResult.DataSource, DataTable)
        End Get
        Set(ByVal value As DataTable)
            dgvResult.DataSource = value
            If value IsNot Nothing Then
                lInfo.Text = value.TableName
            End If
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
    End Sub
    Public Sub New(ByVal dataSource As DataTable)
        Me.New()
        Me.DataSource = dataSource
    End Sub
    Public Sub New(ByVal dataSource As DataTable, ByVal infoText As String)
        Me.New(dataSource)
        Me.lInfo.Text = infoText
    End Sub

    Private Sub dgvResult_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvResult.DataSourceChanged
        Try
            ' Moves colFill to the last display position after each rebinding. Any failure, such
            ' as the column being absent, is ignored.
            Me.dgvResult.Columns(Me.colFill.Name).DisplayIndex = Me.dgvResult.Columns.Count - 1
        Catch ex As Exception

        End Try
    End Sub
End Class
