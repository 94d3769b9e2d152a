' Stand-in for ISH.DataGridFilterBox, the maker's search box above a DataGridView, which no registry
' serves. It filters the grid's bound DataTable by the typed text.

Namespace ISH

    ''' <summary>
    ''' Suchfeld: FilterDelay ms nach der letzten Eingabe bleiben nur die Zeilen stehen, die den Text enthalten.
    ''' </summary>
    Public Class DataGridFilterBox
        Inherits TextBox

        Private WithEvents m_Timer As New Timer
        Private m_ShowsHint As Boolean = False
        Private m_Filtertext As String = ""

        Public Property Datagrid As DataGridView
        Public Property ExcludeColumns As String() = New String() {}
        Public Property FilterLabel As Label
        Public Property FilterPrefix As String
        Public Property FilterPrefixOr As Boolean
        Public Property ManualFilter As String
        Public Property ManualFilterOr As Boolean

        Public Property FilterDelay As Integer
            Get
                Return m_Timer.Interval
            End Get
            Set(value As Integer)
                m_Timer.Interval = Math.Max(1, value)
            End Set
        End Property

        ''' <summary>
        ''' Der Hinweis, der im leeren Feld steht.
        ''' </summary>
        Public Property SetFiltertext As String
            Get
                Return m_Filtertext
            End Get
            Set(value As String)
                m_Filtertext = If(value, "")
                ShowHint()
            End Set
        End Property

        Private Sub ShowHint()
            If (Me.Text = "" OrElse m_ShowsHint) AndAlso Not Me.Focused Then
                m_ShowsHint = True
                Me.ForeColor = SystemColors.GrayText
                Me.Text = m_Filtertext
            End If
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            If m_ShowsHint Then
                m_ShowsHint = False
                Me.Text = ""
                Me.ForeColor = SystemColors.WindowText
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            ShowHint()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If m_ShowsHint AndAlso Me.Text <> m_Filtertext Then
                m_ShowsHint = False
                Me.ForeColor = SystemColors.WindowText
            End If
            MyBase.OnTextChanged(e)
            m_Timer.Stop()
            If Not m_ShowsHint Then m_Timer.Start()
        End Sub

        Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Timer.Stop()
            ApplyFilter()
        End Sub

        ''' <summary>
        ''' Setzt den Zeilenfilter der gebundenen Tabelle; ein leerer Text zeigt wieder alle Zeilen.
        ''' </summary>
        Private Sub ApplyFilter()
            If Datagrid Is Nothing Then Return
            Dim view As DataView = Nothing
            If TypeOf Datagrid.DataSource Is DataTable Then
                view = CType(Datagrid.DataSource, DataTable).DefaultView
            ElseIf TypeOf Datagrid.DataSource Is DataView Then
                view = CType(Datagrid.DataSource, DataView)
            End If
            If view Is Nothing Then Return

            Dim text As String = If(m_ShowsHint, "", Me.Text)
            If text = "" Then
                view.RowFilter = ""
                Return
            End If
            ' Zeichen, die LIKE als Muster liest, werden in Klammern gesetzt.
            Dim pattern As New Text.StringBuilder
            For Each c As Char In text
                If "[]*%".IndexOf(c) >= 0 Then
                    pattern.Append("[").Append(c).Append("]")
                ElseIf c = "'"c Then
                    pattern.Append("''")
                Else
                    pattern.Append(c)
                End If
            Next
            Dim parts As New List(Of String)
            For Each col As DataColumn In view.Table.Columns
                If Not ExcludeColumns.Contains(col.ColumnName) Then
                    parts.Add("Convert([" & col.ColumnName.Replace("]", "\]") & "], 'System.String') LIKE '*" & pattern.ToString & "*'")
                End If
            Next
            view.RowFilter = If(parts.Count = 0, "", String.Join(" OR ", parts))
        End Sub
    End Class

End Namespace
