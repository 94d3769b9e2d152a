''' <summary>
''' Edits the connection settings of the query tab. OK saves them and reports True; Abbrechen
''' reports False and changes nothing.
''' </summary>
Public Class ucOptions

    Public Event OptionsClosed(ByVal result As Boolean)

    Private Sub ucOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbServer.Text = My.Settings.Server
        tbInstanz.Text = My.Settings.SQLInstanz
        tbDatenbank.Text = My.Settings.Db
        tbBenutzer.Text = My.Settings.user
        tbPasswort.Text = My.Settings.pw
        tbTimeout.Text = My.Settings.SQLTimeOut
    End Sub

    ''' <summary>
    ''' Tests the entered values on a separate data source; the saved settings stay as they are.
    ''' </summary>
    Private Sub bTesten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTesten.Click
        Try
            Dim result As TestSQLResult = DBLayer.TestConnection(DBLayer.GetServerInstance(tbServer.Text, tbInstanz.Text), tbDatenbank.Text, tbBenutzer.Text, tbPasswort.Text)
            If result.Success Then
                MsgBox("Die Verbindung wurde erfolgreich hergestellt.", MsgBoxStyle.Information, "Verbindung testen")
            ElseIf result.Exception IsNot Nothing Then
                MsgBox("Die Verbindung konnte nicht hergestellt werden!" & vbNewLine & result.Exception.Message, MsgBoxStyle.Exclamation, "Verbindung testen")
            Else
                MsgBox("Die Verbindung konnte nicht hergestellt werden!", MsgBoxStyle.Exclamation, "Verbindung testen")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the fields and points the query tab at the new connection.
    ''' </summary>
    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        My.Settings.Server = tbServer.Text
        My.Settings.SQLInstanz = tbInstanz.Text
        My.Settings.Db = tbDatenbank.Text
        My.Settings.user = tbBenutzer.Text
        My.Settings.pw = tbPasswort.Text
        My.Settings.SQLTimeOut = tbTimeout.Text
        My.Settings.Save()
        DBLayer.SetDataSource()
        RaiseEvent OptionsClosed(True)
    End Sub

    Private Sub bAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAbbrechen.Click
        RaiseEvent OptionsClosed(False)
    End Sub
End Class
