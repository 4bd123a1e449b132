''' <summary>
''' Decides at start-up whether this copy is registered and whether a newer StartUp.exe must be
''' fetched, then shows Form7 when registered or Form1 otherwise. Form0_Load checks the stored
''' machine code against the registry key parts, then each network adapter's address, then a
''' downloaded user list, and writes the key parts back when the list matches. When an update is
''' due, Load only sets fgDelayStartUp and starts an asynchronous download on the shared WebClient.
''' The completion handler then shows the chosen form, while the progress handler drives the bar and
''' labels.
''' </summary>
Public Class Form0
    Dim HttpPath As String, HttpTimeOut As Integer
    Dim fgDelayStartUp As Integer
    WithEvents internet As New Net.WebClient
    ''' <summary>
    ''' Only a stored Probation value of 1 is changed; any other value is left as it is. Every
    ''' successful registration path calls this.
    ''' </summary>
    Private Sub ResetProbationTimes()
        If Val(GetSetting(AppExeName, "Setting", "Probation", "0")) = 1 Then
            SaveSetting(AppExeName, "Setting", "Probation", "0")
        End If
        '置零试用密码，使试用密码失效.
    End Sub
    Private Sub Form0_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fgSUcheck As Integer, fgInternetStatus As Integer
        ' MacBytes holds 12 bytes, which StrToArray fills from a machine-code string before
        ' CalculateBlock reads them.
        Dim MacBytes As Byte() = New Byte(11) {}, CRC As New clsGetCRC32, StrMAC As String, NIcount As Integer, loopMAC As Integer, fgtmpShowForm As Integer
        ' Any "/Addr:" in the command line sets fgtmpShowForm, which also makes the connection
        ' status 0 below.
        If InStr(Command, "/Addr:") > 0 Then fgtmpShowForm = 1
        '标注子功能窗口需要提前启动还是完全重新启动.需要feedback时fgtmpShowForm=1.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            ' The check above only passes when at least two processes share this name, so another
            ' instance is already running.
            If fgtmpShowForm = 0 Then
                '程序已启动，完全重新启动时，禁止再次运行.不完全启动时，允许重复启动.
                End
            End If
        End If
        ' Logging is skipped only when the whole command line is exactly "-Normal".
        If Command() <> "-Normal" Then
            WriteLog("")
            If fgtmpShowForm = 0 Then
                If InStr(Command(), "-noSUcheck") > 0 Then
                    WriteLog("=============== Quick Start ==============")
                Else
                    WriteLog("===== Quick Start with StartUp check =====")
                End If
            Else
                WriteLog("----------- Fast KD Print Mode -----------")
            End If
            WriteLog(DateString() & " " & TimeString() & "(" & Format(DateAndTime.Timer, "0.000") & ")" & " - Loading...")
        End If
        ' With -Normal and UsePreInternetStatus set to 1, the saved status is reused instead of
        ' probing, and /Addr: mode counts as offline. An offline status skips both the update
        ' check and the user list.
        If Command() = "-Normal" AndAlso Val(GetSetting(AppExeName, "Setting", "UsePreInternetStatus", "0")) = 1 Then
            fgInternetStatus = Val(GetSetting(AppExeName, "Setting", "PreInternetStatus", "0"))
        ElseIf fgtmpShowForm = 0 Then
            fgInternetStatus = CheckInternetConnect()
        Else
            fgInternetStatus = 0
        End If
        '-----------------------------------------------------
        '检测是否处于联机状态,如果处于联机状态,则无论注册码正确与否,都检测更新
        If fgInternetStatus = 1 AndAlso InStr(Command(), "-noSUcheck") = 0 AndAlso Dir(AppPath & "\update.ini") <> "" Then
            ' A file containing "ERROR 404" counts as a failed fetch.
            Dim fgErrorDownload As Integer, StrVersion As String
            StrVersion = My.Computer.FileSystem.ReadAllText(AppPath & "\update.ini")
            If StrVersion <> "" AndAlso InStr(1, StrVersion, "ERROR 404") = 0 Then
                Dim StartUpVer As Integer, FileVersion As System.Diagnostics.FileVersionInfo
                StrVersion = getINIdata(AppPath & "\update.ini", "StartUpVersion")
                StartUpVer = Val(Strings.Right(StrVersion, Len(StrVersion) - InStrRev(StrVersion, ".")))
                '没有发现StartUp.exe文件时,开始更新.
                If Dir(AppPath & "\StartUp.exe") <> "" Then
                    FileVersion = FileVersionInfo.GetVersionInfo(AppPath & "\StartUp.exe")
                    If StartUpVer > FileVersion.FilePrivatePart Then fgSUcheck = 1
                Else
                    fgSUcheck = 1
                End If
            Else
                Debug.Print("Get update.ini failed.")
            End If
        End If
        '开始进行注册码检测,查找到合法注册码情况下会更新注册表记录.
        StrMAC = GetSetting(AppExeName, "Setting", "MachineCode", "000000000000")
        StrToArray(StrMAC, MacBytes)
        ' A copy is registered when Part1 equals the hex CalculateBlock result of the machine-code
        ' bytes and Part2 equals GetNormalCheckSum of the same string, with both stored parts
        ' trimmed.
        If Hex(CRC.CalculateBlock(MacBytes)) = Trim(GetSetting(AppExeName, "RegKey", "Part1", "")) AndAlso GetNormalCheckSum(StrMAC) = Trim(GetSetting(AppExeName, "RegKey", "Part2", "")) Then
            Form7.fgRegisterOK = 1
        Else
            ' NIcount is set only on this branch, which is also the only way to reach the user
            ' list below with fgRegisterOK still 0.
            NIcount = GetAdaptNum()
            For loopMAC = 1 To NIcount
                StrMAC = GetMac(loopMAC)
                StrToArray(StrMAC, MacBytes)
                If Hex(CRC.CalculateBlock(MacBytes)) = Trim(GetSetting(AppExeName, "RegKey", "Part1", "")) AndAlso GetNormalCheckSum(StrMAC) = Trim(GetSetting(AppExeName, "RegKey", "Part2", "")) Then
                    ' A machine code that is already stored is never overwritten here; only an
                    ' empty one is filled.
                    If GetSetting(AppExeName, "Setting", "MachineCode", "") = "" Then
                        SaveSetting(AppExeName, "Setting", "MachineCode", StrMAC)
                    End If
                    Form7.fgRegisterOK = 1
                    Exit For
                End If
            Next loopMAC
        End If
        If Form7.fgRegisterOK = 1 Then
            ResetProbationTimes()
            ' With an update pending, no form is shown now; fgDelayStartUp lets the
            ' download-completed handler show it later.
            If fgSUcheck = 1 Then
                fgDelayStartUp = 1
            Else
                Me.Hide()
                CRC = Nothing
                Form7.ShowDialog()
            End If
        End If
        If Form7.fgRegisterOK = 0 And fgInternetStatus = 1 Then
            '下载联网的最新用户列表.
            Try
                internet.DownloadFile("http://www.vendor.example/soft/kdprint/userlist.txt", AppPath & "\userlist.txt")
            Catch
                ' A failed list download jumps straight to RegCodeInvild, so the copy is treated
                ' as unregistered.
                GoTo RegCodeInvild
            End Try
            Do While internet.IsBusy
                Application.DoEvents()
            Loop
            Dim strList As String
            strList = My.Computer.FileSystem.ReadAllText(AppPath & "\userlist.txt")
            If strList <> "" AndAlso InStr(1, strList, "ERROR 404") = 0 Then
                ' The list is deleted after it is read. Matching is a plain substring search for
                ' each adapter address in its text.
                Kill(AppPath & "\userlist.txt")
                StrMAC = ""
                For loopMAC = 1 To NIcount
                    StrMAC = GetMac(loopMAC)
                    If InStr(1, strList, StrMAC) > 0 Then
                        Form7.fgRegisterOK = 1
                        Exit For
                    End If
                Next loopMAC
                ' Saving Part1, Part2 and MachineCode from the matched address lets the local
                ' check above succeed on later starts without the list.
                If Form7.fgRegisterOK = 1 Then
                    StrToArray(StrMAC, MacBytes)
                    SaveSetting(AppExeName, "RegKey", "Part1", Hex(CRC.CalculateBlock(MacBytes)))
                    SaveSetting(AppExeName, "RegKey", "Part2", GetNormalCheckSum(StrMAC))
                    SaveSetting(AppExeName, "Setting", "MachineCode", StrMAC)
                    ResetProbationTimes()
                    If fgSUcheck = 1 Then
                        fgDelayStartUp = 1
                    Else
                        Me.Hide()
                        CRC = Nothing
                        Form7.ShowDialog()
                    End If
                End If
            Else
                Debug.Print("Get userlist.txt failed.")
            End If
        End If
RegCodeInvild:
        If Form7.fgRegisterOK = 0 Then
            ' An unregistered copy gets GetMac(0) in Form1.TextBox1, and Form1 is shown either now
            ' or after the update download.
            Form1.TextBox1.Text = GetMac(0)
            If fgSUcheck = 1 Then
                fgDelayStartUp = 1
            Else
                Me.Hide()
                CRC = Nothing
                Form1.ShowDialog()
            End If
        End If
        If fgSUcheck = 1 Then
            ' The old StartUp.exe is removed first, and the new one comes from HttpPath joined
            ' directly to "StartUp.exe.bin". HttpTimeOut falls back to 10 when it is missing or 0.
            If Dir(AppPath & "\StartUp.exe") <> "" Then Kill(AppPath & "\StartUp.exe")
            HttpPath = getINIdata(AppPath & "\update.ini", "HttpPath")
            HttpTimeOut = Val(getINIdata(AppPath & "\update.ini", "HttpTimeOut"))
            If HttpTimeOut = 0 Then HttpTimeOut = 10
            internet.DownloadFileAsync(New Uri(HttpPath & "StartUp.exe.bin"), AppPath & "\StartUp.exe")
        End If
    End Sub
    Private Sub internet_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles internet.DownloadFileCompleted
        ' Show is non-modal here because Load has already returned. When fgDelayStartUp is 0, Load
        ' has already shown a form modally and this handler does nothing.
        If fgDelayStartUp = 1 Then
            Me.Hide()
            If Form7.fgRegisterOK = 1 Then
                Form7.Show()
            Else
                Form1.Show()
            End If
        End If
    End Sub
    Private Sub internet_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles internet.DownloadProgressChanged
        Dim Percent As Integer
        ' A server that does not send the length gives -1 as the total; the percent then stays 0.
        If e.TotalBytesToReceive > 0 Then Percent = (e.BytesReceived / e.TotalBytesToReceive) * 100
        ProgressBar1.Value = Percent
        LblPercent.Text = Percent & "%"
        ' For example, 512 of 2048 bytes gives 25 and keeps the updating text; only a full 100
        ' shows the done text.
        If Percent < 100 Then
            LblStatus.Text = "正在更新StartUp.exe..."
        Else
            LblStatus.Text = "完成!"
        End If
    End Sub
End Class
