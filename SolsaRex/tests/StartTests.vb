''' <summary>
''' Starting and ending the program, run as a child process from its start command under the
''' test display: the licence check stays in force, so these go through Form1 unregistered.
''' </summary>
<Collection("UI")>
Public Class StartTests
    Private Shared Sub ContinueUnregistered(ByVal copy As ProgramCopy)
        ' The try button is found by its text and clicked just inside its corner.
        Dim tryButton As String = copy.Window("试用")
        Assert.NotNull(tryButton)
        copy.Click(tryButton, 20, 10)
    End Sub

    <Fact>
    Public Sub StartUpLogsChecksTheLicenceAndShowsTheMachineCode()
        Ui.Run(Sub()
                   Using copy As New ProgramCopy
                       ' With -noSUcheck the window shows the machine code from GetMac(0). The log
                       ' must hold only the header and one Loading line, with date, time and a
                       ' bracketed number.
                       Dim first = copy.Start("-noSUcheck")
                       Assert.NotNull(copy.Window("软件未注册"))
                       Assert.NotNull(copy.Window(SolsaRex.modAdaptInfo.GetMac(0)))
                       Dim log As String = copy.Log()
                       Assert.Matches("^\r?\n=============== Quick Start ==============\r?\n\d\d-\d\d-\d{4} \d\d:\d\d:\d\d\([0-9.]+\) - Loading\.\.\.\r?\n$", log)

                       first.Kill()
                       first.WaitForExit()

                       Dim normal = copy.Start("-Normal")
                       Assert.NotNull(copy.Window("软件未注册"))
                       ' A -Normal start must leave the log exactly as it was.
                       Assert.Equal(log, copy.Log())
                       normal.Kill()
                       normal.WaitForExit()

                       ' With no argument the start goes through the StartUp check and logs its
                       ' own header.
                       copy.Start("")
                       Assert.NotNull(copy.Window("软件未注册"))
                       Assert.Contains("===== Quick Start with StartUp check =====", copy.Log())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlineStartDownloadsTheUpdaterThenShowsTheLicenceDialog()
        Ui.Run(Sub()
                   ' Binding to port 0 yields a free port, which is then released for
                   ' HttpListener; its prefix needs the trailing slash.
                   Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                   free.Start()
                   Dim address As String = "http://127.0.0.1:" & CType(free.LocalEndpoint, Net.IPEndPoint).Port & "/"
                   free.Stop()
                   Using copy As New ProgramCopy, server As New Net.HttpListener, finish As New Threading.ManualResetEventSlim
                       server.Prefixes.Add(address)
                       server.Start()
                       ' A response of unknown length, as a server that sends it in chunks gives; the
                       ' rest follows once the start window has shown the progress.
                       server.BeginGetContext(Sub(result)
                                                  Dim context = server.EndGetContext(result)
                                                  context.Response.SendChunked = True
                                                  ' Two bytes are sent and flushed, then the handler
                                                  ' waits until the test has seen the progress window
                                                  ' or 60 seconds pass. The last byte then completes a
                                                  ' three-byte body.
                                                  context.Response.OutputStream.Write({77, 90}, 0, 2)
                                                  context.Response.OutputStream.Flush()
                                                  finish.Wait(60000)
                                                  context.Response.OutputStream.Write({0}, 0, 1)
                                                  context.Response.Close()
                                              End Sub, Nothing)
                       ' update.ini gives a version and the local address; with the two seeded
                       ' settings, the -Normal start goes to the download.
                       File.WriteAllText(Path.Combine(copy.Folder, "update.ini"), "StartUpVersion=1.0.0.5" & vbCrLf & "HttpPath=" & address & vbCrLf)
                       copy.Seed("UsePreInternetStatus", "1", "PreInternetStatus", "1")
                       copy.Start("-Normal")
                       Try
                           Assert.NotNull(copy.Window("正在更新StartUp.exe..."))
                       Finally
                           ' Releasing the handler in Finally keeps it, and Dispose after it, from
                           ' waiting the full minute when the window never shows.
                           finish.Set()
                       End Try
                       Assert.NotNull(copy.Window("软件未注册"))
                       ' The saved file must match all three bytes, sent across both writes.
                       Assert.Equal(New Byte() {77, 90, 0}, File.ReadAllBytes(Path.Combine(copy.Folder, "StartUp.exe")))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub UnregisteredDialogContinuesIntoTheMainWindowOrExits()
        Ui.Run(Sub()
                   Using copy As New ProgramCopy
                       copy.Start("-noSUcheck")
                       ContinueUnregistered(copy)
                       ' Continuing opens the main window, found by its title text, and the log
                       ' ends with the Ready line.
                       Assert.NotNull(copy.Window("Ver1."))
                       Assert.EndsWith(" - Ready." & vbNewLine, copy.Log())

                       ' A second -Normal start shows the dialog again, and its exit button must
                       ' end that process.
                       Dim quit = copy.Start("-Normal")
                       Dim exitButton As String = copy.Window("退出")
                       Assert.NotNull(exitButton)
                       copy.Click(exitButton, 20, 10)
                       Assert.True(copy.WaitForExit(quit))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitButtonEndsTheProgramAndClearsTheInProcessSettings()
        Ui.Run(Sub()
                   Using copy As New ProgramCopy
                       copy.Seed("DefaultKDNumber", "555")
                       Dim program = copy.Start("-noSUcheck")
                       ContinueUnregistered(copy)
                       Dim main As String = copy.Window("Ver1.")
                       Assert.NotNull(main)
                       ' The value is waited for because Mono writes the settings file after a
                       ' delay. The flag is 1 while the main window is running.
                       Assert.Equal("1", copy.Setting("NormalKDmodeInProcess", "1"))
                       ' The point is where the exit button sits in the main window.
                       copy.Click(main, 788 + 44, 587 + 34)
                       Assert.True(copy.WaitForExit(program))
                       ' Exiting resets the in-process flag to 0 and empties the seeded
                       ' DefaultKDNumber.
                       Assert.Equal("0", copy.Setting("NormalKDmodeInProcess"))
                       Assert.Equal("", copy.Setting("DefaultKDNumber"))
                   End Using
               End Sub)
    End Sub

    <Theory>
    <InlineData("0", "1001")>
    <InlineData("1", "999")>
    Public Sub QuickPrintImportsTheAddressPrintsSavesTheNextNumberAndEnds(ByVal mode As String, ByVal nextNumber As String)
        Ui.Run(Sub()
                   Using copy As New ProgramCopy
                       ' The copy's database is opened with the SQLite provider and given one
                       ' sender, so that CurrSender 1 finds it.
                       Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(copy.Folder, "mdb", "KD print.mdb"))
                           connection.Open()
                           Using command As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO SendAddr VALUES ('1','王五','杭州','甲公司','浙江省杭州市西湖区文三路1号','0571-88888888','')", connection)
                               command.ExecuteNonQuery()
                           End Using
                       End Using
                       ' Auto numbering starts from 1000. Mode 0 stores 1000 + 1 = 1001 as the
                       ' next number and mode 1 stores 1000 − 1 = 999.
                       copy.Seed("CurrSender", "1", "AutoKDNumber", "1", "AutoKDNumberMode", mode, "DefaultKDNumber", "1000")
                       Clipboard.SetText("商品A 12.50-2")
                       ' /Addr: passes the address, postcode, name and phone separated by
                       ' full-width commas, and the program opens in quick print mode.
                       Dim program = copy.Start("/Addr:浙江省杭州市西湖区文三路100号，310012，张三，13800000000")
                       ContinueUnregistered(copy)
                       Dim main As String = copy.Window("快速打印模式")
                       Assert.True(main IsNot Nothing, "main")
                       Assert.Contains("----------- Fast KD Print Mode -----------", copy.Log())

                       ' Clicking the print button prints, saves the next number and ends the
                       ' program.
                       copy.Click(main, 471 + 44, 587 + 34)
                       Assert.True(copy.WaitForExit(program))
                       Assert.Equal(nextNumber, copy.Setting("DefaultKDNumber"))
                       Dim page As String() = IO.File.ReadAllLines(Directory.GetFiles(Path.Combine(copy.Folder, "printed"), "*.txt").Single())
                       Assert.Equal("Pelnotra KD Print - Send To 张三 By 申通快递", page(0))
                       ' The page must carry the receiver fields split from the argument and the
                       ' sender fields from the seeded row.
                       For Each field As String In {"张三", "文三路100号", "13800000000", "王五", "0571-88888888"}
                           Assert.Contains(page, Function(l) l.EndsWith(vbTab & field))
                       Next
                   End Using
               End Sub)
    End Sub
End Class
