' Reads every row of a database table named chat and appends each row not yet shown to
' RichTextBox1 as "column1 : column2". The first-column values already shown are kept as a
' semicolon-separated list in MaskedTextBox1. Button2 does a first load and then starts Timer1,
' whose ticks repeat that load through getmsg. Button1 inserts a login/message row and reloads.
Imports System.Data.OleDb

Public Class Form1

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
    Sub getmsg()
        Dim oledbConnection As New OleDbConnection(My.Settings.chatConnectionString)
        oledbConnection.Open()
        Dim commande As New OleDbCommand("select * from chat", oledbConnection)
        Dim lecteur As OleDbDataReader
        lecteur = commande.ExecuteReader
        While lecteur.Read
            ' The list in MaskedTextBox1 is the only record of what was shown. With "1;2", a row
            ' whose id is 3 is appended and the list becomes "1;2;3". Entries are compared whole,
            ' so "12" does not match "1".
            If Not MaskedTextBox1.Text.Split(";"c).Contains(CStr(lecteur(0))) Then

                RichTextBox1.AppendText(lecteur(1) & " : " & lecteur(2) & vbCrLf)
                ' The first id is added without a leading semicolon, so splitting never produces
                ' an empty first entry.
                If MaskedTextBox1.Text = "" Then
                    MaskedTextBox1.AppendText(CStr(lecteur(0)))
                Else : MaskedTextBox1.AppendText(";" & lecteur(0))
                End If

            End If
        End While
        oledbConnection.Close()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim oledbConnection As New OleDbConnection(My.Settings.chatConnectionString)
        oledbConnection.Open()
        Dim commande As New OleDbCommand("select * from chat", oledbConnection)
        Dim lecteur As OleDbDataReader
        lecteur = commande.ExecuteReader
        While lecteur.Read
            If Not MaskedTextBox1.Text.Split(";"c).Contains(CStr(lecteur(0))) Then
                RichTextBox1.AppendText(lecteur(1) & " : " & lecteur(2) & vbCrLf)
                If MaskedTextBox1.Text = "" Then
                    MaskedTextBox1.AppendText(CStr(lecteur(0)))
                Else : MaskedTextBox1.AppendText(";" & lecteur(0))
                End If
            End If

        End While
        oledbConnection.Close()
        ' Polling starts only after this full load, so later ticks show only the rows added since.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        getmsg()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim oledbConnection As New OleDbConnection(My.Settings.chatConnectionString)
        oledbConnection.Open()
        Dim lecteur As OleDbDataReader

        ' OleDb binds ? placeholders by position, so the parameters below are matched in the order
        ' they are added, not by their names.
        Dim commande As New OleDbCommand("insert into chat (login,message) values(?,?)", oledbConnection)
        commande.Parameters.AddWithValue("@login", TextBox2.Text)
        commande.Parameters.AddWithValue("@message", TextBox1.Text)
        lecteur = commande.ExecuteReader
        oledbConnection.Close()
        ' Reloads at once so the sender sees their own message without waiting for a timer tick.
        getmsg()
    End Sub
End Class
