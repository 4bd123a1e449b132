Imports Microsoft.VisualBasic
Imports System.Text.Encoding

Module ModNormal
    ''' <summary>
    ''' Declared for the ANSI entry point, so the address and other strings are passed as ANSI text.
    ''' The window handle is passed as a 32-bit Integer.
    ''' </summary>
    Public Declare Function shellexecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpoperation As String, ByVal lpfile As String, ByVal lpparameters As String, ByVal lpdirectory As String, ByVal nshowcmd As Integer) As Integer
    ''' <summary>
    ''' This is the standard Win32 show-window command for showing a window normally. It is passed
    ''' as nshowcmd by the form's link handlers.
    ''' </summary>
    Public Const SW_SHOW As Short = 5

    Public AppExeName As String = My.Application.Info.AssemblyName '程序可执行文件名
    ''' <summary>
    ''' setINIdata builds its temporary file path from this folder.
    ''' </summary>
    Public AppPath As String = My.Application.Info.DirectoryPath '程序目录

    ''' <summary>
    ''' Returns 1 if either of two public hosts answers a ping within 1000 ms. The second host is
    ''' tried only when the first fails. Any exception thrown by Ping also lands at ConnectErr1, so
    ''' the result is 0 rather than an error.
    ''' </summary>
    Public Function CheckInternetConnect() As Integer
        On Error GoTo ConnectErr1
        If My.Computer.Network.Ping("www.baidu.com", 1000) = False Then
            If My.Computer.Network.Ping("www.qq.com", 1000) = False Then
                GoTo ConnectErr1
            End If
        End If
        Return 1

ConnectErr1:
        ' This prints 0 when both pings simply failed, because the GoTo jump raises no error.
        Debug.Print(Err.Number)
        Return 0
    End Function

    '获取操作系统的主版本号
    Public Function GetOSMajorVer() As Integer
        Dim OSVersion As String, MajorVer As String, DotPos As Integer
        '获取版本字符串中.号所在的位置
        OSVersion = My.Computer.Info.OSVersion
        DotPos = InStr(OSVersion, ".")
        ' The major version is the text before the first dot, e.g. "6.1.7601" gives DotPos 2 and
        ' returns 6.
        MajorVer = Mid(OSVersion, 1, DotPos - 1)
        Return Val(MajorVer)
    End Function

    '读取INI文件指定项的值
    Public Function getINIdata(ByRef FileName As String, ByRef iniItem As String) As String
        Dim compareLen As String
        Dim getIndex As Short
        Dim lineLen As Integer
        Dim iData As String
        getINIdata = ""
        ' When the file is missing, the function returns "" without opening anything. An absent
        ' key also returns "".
        If Dir(FileName) = "" Then
            Exit Function
        End If
        compareLen = iniItem + "="
        lineLen = Len(compareLen)
        FileOpen(1, FileName, OpenMode.Input)
        ' The first matching line wins. A match needs "key=" with only whitespace before it, so
        ' "key = x" is not found. Trace for "  Port=80 ": getIndex 3, lineLen 5, Mid from 8 for
        ' 10-2-5=3 chars gives "80 ", which is trimmed to "80".
        While Not EOF(1)
            iData = LineInput(1)
            getIndex = InStr(1, iData, compareLen)
            If getIndex Then
                If Trim(Microsoft.VisualBasic.Left(iData, getIndex - 1)) = "" Then
                    getINIdata = Trim(Mid(iData, getIndex + lineLen, Len(iData) - (getIndex - 1) - lineLen))
                    Exit While
                End If
            End If
        End While
        FileClose(1)
    End Function

    '设置INI文件指定项的值 
    Public Sub setINIdata(ByRef FileName As String, ByRef iniItem As String, ByRef iniData As String)
        Dim getIndex As Short
        Dim getLine As String, isOpened As Short
        If Dir(FileName) = "" Then
            ' When the file is missing, it is created holding only the one "key=value" line.
            FileOpen(1, FileName, OpenMode.Output)
            PrintLine(1, (iniItem + "=") & iniData)
            FileClose(1)
            Exit Sub
        End If
        FileOpen(1, FileName, OpenMode.Input)
        ' Each line is copied to temp.ini in AppPath, and every matching line is rewritten as
        ' "key=value" with its leading whitespace dropped. If no line matched, the pair is
        ' appended at the end. Uses file numbers 1 and 2, so WriteLog, which also uses 2, must not
        ' run while this is open.
        FileOpen(2, AppPath & "\temp.ini", OpenMode.Append)
        While Not EOF(1)
            getLine = LineInput(1)
            getIndex = InStr(1, getLine, iniItem + "=")
            If getIndex Then
                If Trim(Microsoft.VisualBasic.Left(getLine, getIndex - 1)) = "" Then
                    PrintLine(2, (iniItem + "=") & iniData)
                    isOpened = 1
                Else
                    PrintLine(2, getLine)
                End If
            Else
                PrintLine(2, getLine)
            End If
        End While
        If isOpened = 0 Then
            PrintLine(2, (iniItem + "=") & iniData)
        End If
        FileClose(2)
        FileClose(1)
        ' If the original is read-only, the temp copy is deleted and the file stays unchanged.
        ' Otherwise the temp file replaces it.
        If (GetAttr(FileName) And FileAttribute.ReadOnly) Then
            Kill(AppPath & "\temp.ini")
        Else
            Kill(FileName)
            Rename((AppPath & "\temp.ini"), FileName)
        End If
    End Sub

    '写入LOG
    Public Sub WriteLog(ByVal LogString As String)
        ' The local AppPath hides the module field but holds the same folder.
        Dim AppPath As String
        AppPath = My.Application.Info.DirectoryPath
        ' Each call opens, appends one line and closes, so nothing stays open between calls.
        FileOpen(2, AppPath + "\Pelnotra KD Print.LOG", OpenMode.Append)
        PrintLine(2, LogString)
        FileClose(2)
    End Sub

    ''' <summary>
    ''' The string is compared to numbers in each Case, so "0" through "9" give the matching
    ''' uppercase Chinese numeral. Anything else gives "".
    ''' </summary>
    Public Function NumToT(ByRef c As String) As String
        Select Case c
            Case 0
                NumToT = "零"
            Case 1
                NumToT = "壹"
            Case 2
                NumToT = "贰"
            Case 3
                NumToT = "叁"
            Case 4
                NumToT = "肆"
            Case 5
                NumToT = "伍"
            Case 6
                NumToT = "陆"
            Case 7
                NumToT = "柒"
            Case 8
                NumToT = "捌"
            Case 9
                NumToT = "玖"
            Case Else
                NumToT = ""
        End Select
    End Function

    ''' <summary>
    ''' The result is always ""; the output goes to Form7's KeepPrice labels, chosen by a digit's
    ''' place from the right (0 = units ... 4). Higher places also fall to KeepPrice0. Labels of
    ''' zero digits keep their old text. Trace for 105: "1" goes to KeepPrice2, then "0" followed by
    ''' "5" sets KeepPrice0 to zero, then "5" overwrites KeepPrice0.
    ''' </summary>
    Public Function StoTT(ByRef value1 As Integer) As String
        Dim icount As Short, ileft As Short, CurrentDigit As String, NumString As String
        ' Str adds a leading space for non-negative values, which Trim removes.
        NumString = Trim(Str(value1))
        StoTT = ""
        icount = Len(NumString)
        For ileft = 1 To icount
            CurrentDigit = Mid(NumString, ileft, 1)
            Dim NextDigit As String
            NextDigit = Mid(NumString, ileft + 1, 1)
            If Val(CurrentDigit) = 0 Then
                If Val(NextDigit) <> 0 Then Form7.KeepPrice0.Text = "零"
            Else
                If (icount - ileft) = 1 Then
                    Form7.KeepPrice1.Text = NumToT(CurrentDigit)
                Else
                    If (icount - ileft) = 2 Then
                        Form7.KeepPrice2.Text = NumToT(CurrentDigit)
                    Else
                        If (icount - ileft) = 3 Then
                            Form7.KeepPrice3.Text = NumToT(CurrentDigit)
                        Else
                            If (icount - ileft) = 4 Then
                                Form7.KeepPrice4.Text = NumToT(CurrentDigit)
                            Else
                                Form7.KeepPrice0.Text = NumToT(CurrentDigit)
                            End If
                        End If
                    End If
                End If
            End If
        Next ileft
    End Function

    '将字符串从1开始，转换到0开始的字节数组
    Public Sub StrToArray(ByVal String1 As String, ByRef Array1() As Byte)
        Dim Count As Integer, LoopTimes As Integer
        Count = Len(String1)
        ReDim Array1(Count - 1)
        For LoopTimes = 0 To Count - 1
            ' Asc reads only the first character of the substring, so each element is the code of
            ' the character at that position.
            Array1(LoopTimes) = Asc(String1.Substring(LoopTimes))
        Next
    End Sub

    Public Function GetNormalCheckSum(ByVal SoruceString As String) As String
        Dim Sum As Long, LoopTimes As Integer, Result As String
        '计算校验和
        'KeyString为校验密钥，用来对SourceString编码而已。
        Dim KeyString As String = "MAC" + Trim(SoruceString) + "FORPELNOTRADIGITALKDPRINT"
        For LoopTimes = 1 To Len(KeyString)
            Sum = Sum + Asc(Mid(KeyString, LoopTimes, 1))
        Next
        '将Sum转换成十六进制进行输出
        Result = Trim(Hex(Sum))
        ' The hex text is made exactly 4 chars: "1A2B3" keeps its right 4, "A2B3", while "2B3" is
        ' left-padded with F to give "F2B3".
        If Len(Result) > 4 Then
            Result = Microsoft.VisualBasic.Right(Result, 4)
        Else
            Result = New String("F"c, 4 - Len(Result)) + Result
        End If
        Return Result
    End Function

    '简单的计算中文个数
    Public Function LenB(ByVal txt As String) As Integer
        ' This counts bytes in the system default encoding, so under a double-byte code page each
        ' Chinese character counts 2.
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.Default
        Dim myByte As Byte() = myEncoding.GetBytes(txt)
        Return myByte.Length
    End Function

    '删除回车符
    Public Function MyTrim(ByVal str As String) As String
        ' Only CR+LF pairs are removed; a lone CR or LF stays.
        Return str.Replace(vbCrLf, "")
    End Function

End Module
