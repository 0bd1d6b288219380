Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The three jobs of Form1, each on a fresh database made from src/chat.sql in a temporary folder
' that becomes the working folder, where the default chatConnectionString points.
Public Class ChatJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test class instance gets its own random folder, so tests never share a database file.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly previousFolder As String = Environment.CurrentDirectory
    Private ReadOnly clients As New List(Of Form1)

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' This must come before Execute, because the relative path "Data Source=chat.mdb" resolves
        ' against the working folder.
        Environment.CurrentDirectory = folder
        ' The script is read from the test binaries' folder, since the working folder has just
        ' changed.
        Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "chat.sql")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are disposed first, and the old working folder is restored, before the temporary
        ' folder is deleted.
        For Each client In clients
            client.Dispose()
        Next
        Environment.CurrentDirectory = previousFolder
        Directory.Delete(folder, True)
    End Sub

    Private Sub Execute(sql As String, ParamArray values As Object())
        Dim connection As New OleDbConnection("Data Source=chat.mdb")
        connection.Open()
        Dim command As New OleDbCommand(sql, connection)
        For Each value In values
            ' The name is ignored, and values bind to the ? marks in the order given.
            command.Parameters.AddWithValue("", value)
        Next
        ' The returned reader is never read, so this runs statements that return no rows.
        command.ExecuteReader()
        connection.Close()
    End Sub

    ' A shown window with the name typed in, as a user starts a client.
    Private Function StartClient(login As String) As Form1
        Dim form As New Form1()
        clients.Add(form)
        form.Show()
        ' TextBox2 holds the login name under which Button1 stores messages.
        form.Controls("TextBox2").Text = login
        Return form
    End Function

    Private Shared Sub Click(form As Form1, button As String)
        CType(form.Controls(button), Button).PerformClick()
    End Sub

    Private Shared Function Shown(form As Form1) As String
        ' Carriage returns are stripped so that expected texts can use vbLf alone.
        Return form.Controls("RichTextBox1").Text.Replace(vbCr, "")
    End Function

    <Fact>
    Public Sub JoinShowsEveryEarlierRow()
        Execute("insert into chat (login,message) values(?,?)", "ann", "bonjour")
        Execute("insert into chat (login,message) values(?,?)", "carl", "salut")
        Dim bob = StartClient("bob")
        Click(bob, "Button2")
        Assert.Equal("ann : bonjour" & vbLf & "carl : salut" & vbLf, Shown(bob))
        ' Joining again shows no row twice.
        Click(bob, "Button2")
        Assert.Equal("ann : bonjour" & vbLf & "carl : salut" & vbLf, Shown(bob))
    End Sub

    <Fact>
    Public Sub SendStoresUnderTheNameAndShowsAtOnce()
        Dim bob = StartClient("bob")
        Click(bob, "Button2")
        bob.Controls("TextBox1").Text = "coucou"
        Click(bob, "Button1")
        Assert.Equal("bob : coucou" & vbLf, Shown(bob))
    End Sub

    <Fact>
    Public Sub PollShowsAnotherClientsRowOnceOnLaterTicks()
        Dim ann = StartClient("ann")
        Dim bob = StartClient("bob")
        Click(ann, "Button2")
        Click(bob, "Button2")
        bob.Controls("TextBox1").Text = "coucou"
        Click(bob, "Button1")
        ' Ann joined before Bob sent, and no tick has run yet.
        Assert.Equal("", Shown(ann))
        ' Pumping messages for two seconds lets the form timers tick on this thread.
        Dim until = Date.Now.AddSeconds(2)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Equal("bob : coucou" & vbLf, Shown(ann))
        ' Bob's polling does not repeat the row he already saw when he sent it.
        Assert.Equal("bob : coucou" & vbLf, Shown(bob))
    End Sub
End Class
