Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class MailTests

    ''' <summary>
    ''' A small SMTP receiver on 127.0.0.1:25, where the shipped QUEUE_MAIL_SMTP localhost points;
    ''' it keeps the text of each mail.
    ''' </summary>
    Private Shared Function Empfaenger(post As List(Of String)) As TcpListener
        ' Start throws a SocketException if port 25 is already taken, so this receiver needs the
        ' port free.
        Dim horcher As New TcpListener(IPAddress.Loopback, 25)
        horcher.Start()
        ' Accepting runs on its own thread so the test thread can drive the GUI at the same time.
        ' Connections are served one after another, never in parallel.
        Dim faden As New Thread(
            Sub()
                Try
                    Do
                        ' AutoFlush with a CRLF NewLine sends each reply at once as a complete
                        ' SMTP line.
                        Using verbindung As TcpClient = horcher.AcceptTcpClient(), leser As New StreamReader(verbindung.GetStream()), schreiber As New StreamWriter(verbindung.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                            schreiber.WriteLine("220 localhost")
                            Dim zeile As String = leser.ReadLine()
                            Do While zeile IsNot Nothing
                                ' Every command other than DATA and QUIT (greeting, sender,
                                ' recipient) gets the 250 reply further down. After DATA, that
                                ' same 250 acknowledges the stored message.
                                If zeile.ToUpper().StartsWith("DATA") Then
                                    schreiber.WriteLine("354 go on")
                                    Dim text As String = ""
                                    zeile = leser.ReadLine()
                                    ' Body lines are gathered up to the lone "." line and joined
                                    ' with LF. The text is stored as received.
                                    Do Until zeile = "."
                                        text &= zeile & vbLf
                                        zeile = leser.ReadLine()
                                    Loop
                                    ' The test thread reads post while this thread adds to it, so
                                    ' each addition is made under a lock on the list.
                                    SyncLock post
                                        post.Add(text)
                                    End SyncLock
                                ElseIf zeile.ToUpper().StartsWith("QUIT") Then
                                    schreiber.WriteLine("221 bye")
                                    ' This leaves only the inner loop. The Using block then closes
                                    ' the connection and the outer loop waits for the next client.
                                    Exit Do
                                End If
                                schreiber.WriteLine("250 OK")
                                zeile = leser.ReadLine()
                            Loop
                        End Using
                    Loop
                Catch ex As SocketException
                    ' The listener was stopped.
                End Try
            End Sub)
        ' As a background thread it cannot keep the test process alive while it is still blocked
        ' in AcceptTcpClient.
        faden.IsBackground = True
        faden.Start()
        Return horcher
    End Function

    <Fact>
    Public Sub Mail_an_jede_Adresse_nur_wenn_angehakt()
        Dim post As New List(Of String)
        Dim horcher As TcpListener = Empfaenger(post)
        Try
            ' Along with the operator@localhost address the test expects, this line adds
            ' second@localhost, so one finished job should produce two mails.
            Dim gui As Form_GUI = Starten("QUEUE_MAIL_ADRESS | Second | second@localhost")
            Dim verz As String = Modell(gui, "mail")
            Modell(gui, "still")
            Assert.True(gui.MenuItem_Mail.Enabled)
            ' Clicking the menu item before the job is queued marks that job for mail.
            gui.MenuItem_Mail.PerformClick()
            guijob_auslesen("1", "mail.pre", verz, gui, "", "DMP")
            gui.Button_Queuestart.PerformClick()
            Warten(Function() Log(gui).Contains("Simulation 'mail.pre' finished"))

            ' One mail per address, in a fixed order: operator@localhost first, second@localhost
            ' second.
            Assert.Equal(2, post.Count)
            Assert.Contains("operator@localhost", post(0))
            Assert.Contains("second@localhost", post(1))
            For Each text As String In post
                Assert.Contains("mail.pre", text)
                Assert.Contains("NORMAL TERMINATION", text)
            Next

            ' A second click turns mail off again, so still.pre finishing must leave the count at
            ' 2.
            gui.MenuItem_Mail.PerformClick()
            guijob_auslesen("1", "still.pre", verz, gui, "", "DMP")
            Warten(Function() Log(gui).Contains("Simulation 'still.pre' finished"))
            Assert.Equal(2, post.Count)

            ' Without a server the mail fails with a warning and the queue goes on.
            horcher.Stop()
            ' Mail is turned back on, so this run tries to send while nothing listens on port 25.
            gui.MenuItem_Mail.PerformClick()
            guijob_auslesen("1", "mail.pre", verz, gui, "", "DMP")
            ' Splitting on the finish message gives 3 parts once it appears twice in the log,
            ' meaning the second mail.pre run is done.
            Warten(Function() Split(Log(gui), "Simulation 'mail.pre' finished").Length = 3)
            Assert.Equal("Warning: Error sending mail", gui.StatusBar.Text)
            Assert.Contains(">>> Mail to 'second@localhost' could not be sent", Log(gui))
            ' qstatus still being True shows the failed mail did not stop the queue.
            Assert.True(gui.qstatus)
            Beenden(gui)
        Finally
            ' Stopping in Finally frees port 25 even when an assertion fails, so later tests can
            ' bind it again.
            horcher.Stop()
        End Try
    End Sub
End Class
