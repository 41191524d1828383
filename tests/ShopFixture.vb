' Brings up what the program talks to, once for all the tests: the SQL Server stand-in with the
' shop's schema, and the mail server. The tests run in a work folder of their own, where the
' program's settings (src/app.config) put labels, reports, the log and the received mail.

<CollectionDefinition("Shop")>
Public Class ShopCollection
    Implements ICollectionFixture(Of ShopFixture)
End Class

Public Class ShopFixture
    Implements IDisposable

    Public ReadOnly strWork As String
    Private ReadOnly procSql As Process
    Private ReadOnly procMail As Process

    Public Sub New()
        Dim strRoot As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(strRoot, "src", "Database", "ShopDb.sql"))
            strRoot = Path.GetDirectoryName(strRoot.TrimEnd("/"c))
        Loop
        strWork = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "work")
        If Directory.Exists(strWork) Then Directory.Delete(strWork, True)
        Directory.CreateDirectory(Path.Combine(strWork, "labels"))
        Environment.CurrentDirectory = strWork
        procSql = Process.Start("mono", String.Join(" ", Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe"), "11433", "ShopDb.sqlite", Path.Combine(strRoot, "src", "Database", "ShopDb.sql")))
        procMail = Process.Start("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox mail")
        For Each intPort As Integer In {11433, 2525}
            Dim dtmGiveUp As Date = Now.AddSeconds(60)
            Do
                Try
                    Using tcp As New Net.Sockets.TcpClient("127.0.0.1", intPort)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException
                    If Now > dtmGiveUp Then Throw
                    Threading.Thread.Sleep(200)
                End Try
            Loop
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        procSql.Kill()
        procMail.Kill()
    End Sub
End Class
