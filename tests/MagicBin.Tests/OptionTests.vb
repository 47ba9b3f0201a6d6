''' <summary>
''' The ? menu: the language kept for the next start, and the update check against the stand-in server.
''' </summary>
Public Class OptionTests
    Inherits Ui

    <Fact>
    Sub EnglishIsStoredAndShownAtTheNextStartAndItalianSwitchesBack()
        ' The stored language is read first and written back in Finally, since this test changes
        ' it for later starts.
        Dim before = GetSetting(App, "options", "language", "it-IT")
        Try
            Start()
            Answer(Sub() F.EnglishToolStripMenuItem.PerformClick(), "OK")
            Assert.Equal({"Restart the program to apply the language."}, Shown)
            Assert.Equal("en-GB", GetSetting(App, "options", "language"))
            F.Close()
            ' The thread culture is Italian, yet English texts are expected, so the stored
            ' language wins over the culture.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("it-IT")
            ' Ui.Show would store it-IT as the language, so the window is created directly and
            ' then found among the open forms.
            Call New FrmMain().Show()
            F = Application.OpenForms.OfType(Of FrmMain).Single(Function(w) Not w.IsDisposed)
            Assert.Equal({"Add ROM", "Make ROM", "Start"}, {F.AggiungiToolStripMenuItem.Text, F.Tsbt_Make.Text, F.Column4.HeaderText})
            Answer(Sub() F.ItalianToolStripMenuItem.PerformClick(), "OK")
            Assert.Equal({"Riavviare il programma per applicare la lingua."}, Shown)
            Assert.Equal("it-IT", GetSetting(App, "options", "language"))
        Finally
            SaveSetting(App, "options", "language", before)
        End Try
    End Sub

    <Fact>
    Sub UpdateCheckFindsTheSameVersionOffersAnotherAndReportsNoServer()
        ' The updates address is restored in Finally, as Serve overwrites it.
        Dim before = GetSetting(App, "options", "updates", "https://updates.example")
        Start()
        ' Served as the root, Dir holds download/magicbin/version.txt with the version 2.0.0.0.
        Dim other = Directory.CreateDirectory(Path.Combine(Dir, "download", "magicbin")).FullName
        File.WriteAllText(Path.Combine(other, "version.txt"), "2.0.0.0")
        Try
            Dim root = Environment.CurrentDirectory
            ' Walks up from the working directory to the first folder that contains stubs.
            Do Until Directory.Exists(Path.Combine(root, "stubs"))
                root = Path.GetDirectoryName(root)
            Loop
            ' The stub folder answers with the running version, so no update is reported.
            Serve(Path.Combine(root, "stubs", "updates"), Sub() Answer(Sub() F.ControllaAggiornamentiToolStripMenuItem.PerformClick(), "OK"))
            Assert.Equal({msg_noupdate}, Shown)
            Serve(Dir, Sub() Answer(Sub() F.ControllaAggiornamentiToolStripMenuItem.PerformClick(), "No"))
            Assert.Equal({Replace(que_updatefound, "%", "2.0.0.0")}, Shown)
            ' The setting still points at the last port, whose server Serve has killed, so the
            ' check ends with the update error.
            Answer(Sub() F.ControllaAggiornamentiToolStripMenuItem.PerformClick(), "OK")
            Assert.Equal({err_update}, Shown)
        Finally
            SaveSetting(App, "options", "updates", before)
        End Try
    End Sub

    ''' <summary>Points the setting at a python3 http.server on a free loopback port, serving folder while act runs.</summary>
    Private Sub Serve(folder As String, act As Action)
        ' Binding port 0 lets the system pick a free port, which is released at once so python3
        ' can bind it.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        SaveSetting(App, "options", "updates", "http://127.0.0.1:" & port)
        Using server = Diagnostics.Process.Start("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory """ & folder & """")
            Try
                ' Polls up to 100 times, 100 ms apart, until a connection succeeds; act runs even
                ' if none does.
                For i = 1 To 100
                    Try
                        Call New Net.Sockets.TcpClient("127.0.0.1", port).Close()
                        Exit For
                    Catch ex As Net.Sockets.SocketException
                        Thread.Sleep(100)
                    End Try
                Next
                act()
            Finally
                ' Killing and waiting leaves nothing listening on the port once Serve returns.
                server.Kill()
                server.WaitForExit()
            End Try
        End Using
    End Sub
End Class
