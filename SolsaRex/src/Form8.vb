''' <summary>
''' Lets the user paste a recipient record copied as text, splits it into name, phones, address and
''' postcode, and writes those into Form7's boxes before closing itself. Timer1 watches the
''' clipboard and shows CmdPaste only when its text looks like a record, and CmdPaste moves that
''' text into Text1. Button1_Click swaps the comma kinds, writes the text to temp.txt in AppPath and
''' reads it back with Input, so file input does the field splitting. pathAddr decides whether the
''' first field is an address and later breaks the address into Form7's address boxes. Every read in
''' the click goes through the same temp.txt, which is deleted when the form closes.
''' </summary>
Public Class Form8
    Dim pathAddr As New ClsAddrHandle
    ''' <summary>
    ''' Set to 1 when the pasted text has too many fields while Form7.fgFastKDPrint is 1; it is
    ''' public and is not read in this form.
    ''' </summary>
    Public fgAutoImportError As Integer
    Private Sub Form8_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Places the form under Form7's ToName box, 4 pixels right of its left edge and 20 below
        ' its bottom, with both offsets added to Form7's own position.
        Me.Left = (Form7.Left + Form7.ToName.Left) + 4
        Me.Top = Form7.Top + Form7.ToName.Top + Form7.ToName.Height + 20
        Label1.Text = ""
        ' Starts the clipboard polling in Timer1_Tick, which decides when CmdPaste appears.
        Timer1.Enabled = True
    End Sub
    Private Sub Form8_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' temp.txt exists only after Button1_Click has written it, so it is deleted only when Dir
        ' finds it.
        If Dir(AppPath & "\temp.txt") <> "" Then Kill(AppPath & "\temp.txt")
        pathAddr = Nothing
    End Sub
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L1
        Dim TBADDR As String
        Dim TBCODE As String
        Dim fgMode As Short
        Dim DD1, D1, spt2 As Short
        Dim D2 As Integer
        Dim D_TB As String, T_TB As String
        Dim TBCALL2 As String, TB_o_call2 As String
        Dim TB_n_name As String, TB_n_phone As String

        If Trim(Text1.Text) <> "" Then

            ' ASCII commas inside a field are parked as full-width semicolons, and full-width
            ' commas become ASCII commas, so only the original full-width commas split fields for
            ' Input. For example, "A,B，C" becomes "A；B,C", which is two fields.
            T_TB = Trim(Text1.Text)
            T_TB = T_TB.Replace(",", "；")
            T_TB = T_TB.Replace("，", ",")
            ' spt2 counts separators, so a record of n fields gives n-1, and four fields give 3.
            For D1 = 1 To Len(T_TB)
                If Mid(T_TB, D1, 1) = "," Then
                    spt2 = spt2 + 1
                End If
            Next

            ' This first round trip reads only the first field into T_TB, to test whether the
            ' record starts with an address.
            FileOpen(1, AppPath & "\temp.txt", OpenMode.Output)
            PrintLine(1, T_TB)
            FileClose(1)
            T_TB = ""
            FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
            Input(1, T_TB)
            FileClose(1)

            TB_n_name = ""
            TBADDR = ""
            TB_n_phone = ""
            TBCALL2 = ""
            TBCODE = ""
            TB_o_call2 = ""

            ' A first field longer than four characters that pathAddr.IsAddress accepts selects
            ' the address-first layouts, and fgMode 1 later turns on the phone splitting.
            If Len(T_TB) > 4 AndAlso pathAddr.IsAddress(T_TB) = 1 Then
                fgMode = 1
                Select Case spt2
                    Case 0
                        ' With no separators the record has the form name,phone,address(code), the
                        ' same form Timer1_Tick accepts. The whole line is read, its parked commas
                        ' are restored and it is written back, so ASCII commas now split the three
                        ' fields.
                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, T_TB)
                        FileClose(1)

                        T_TB = T_TB.Replace("；", ",")

                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Output)
                        PrintLine(1, T_TB)
                        FileClose(1)

                        fgMode = 0

                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, TB_n_name)
                        Input(1, TB_n_phone)
                        Input(1, TBADDR)
                        FileClose(1)

                        ' The postcode is the text inside the parentheses and the address is cut
                        ' before "(". For example, "Road 1(100000)" gives TBADDR "Road 1" and
                        ' TBCODE "100000". Without both parentheses, both values stay as read.
                        DD1 = InStr(TBADDR, "(")
                        D2 = InStr(TBADDR, ")")
                        If DD1 > 0 And D2 > 0 Then
                            TBCODE = Mid(TBADDR, DD1 + 1, D2 - DD1 - 1)
                            TBADDR = Strings.Left(TBADDR, DD1 - 1)
                        End If

                    Case 3
                        ' Four fields are read in the order address, postcode, name, phone.
                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, TBADDR)
                        Input(1, TBCODE)
                        Input(1, TB_n_name)
                        Input(1, TB_n_phone)
                        FileClose(1)

                    Case 4
                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, TBADDR)
                        Input(1, TBCODE)
                        Input(1, TB_o_call2)
                        Input(1, TB_n_name)
                        Input(1, TB_n_phone)
                        FileClose(1)

                        ' The extra field means the address held a separator. If the field after
                        ' the address is not numeric but the next one is, it is joined back to the
                        ' address and the numeric one becomes the postcode, so "Road，No 5，100000"
                        ' gives "RoadNo 5" and "100000". If both are numeric, the first one is
                        ' kept as the postcode.
                        If Trim(TBCODE) = "" And IsNumeric(TB_o_call2) Then
                            TBCODE = TB_o_call2
                        ElseIf IsNumeric(TBCODE) And IsNumeric(TB_o_call2) Then
                            TB_o_call2 = ""
                        ElseIf Not IsNumeric(TBCODE) And IsNumeric(TB_o_call2) Then
                            TBADDR = TBADDR & TBCODE
                            TBCODE = TB_o_call2
                        End If

                    ' Fewer than three separators cannot fill the fields, so the text is cleared
                    ' and Form7 is left untouched.
                    Case Is < 3
                        MsgBox("请完整地复制 收货地址：后面的信息！", , "ERR:0100")
                        Text1.Text = ""
                        Exit Sub

                    Case Else
                        MsgBox("收货地址 或 收件人姓名 中包含过多的，号！", , "ERR:0101")
                        Label1.Visible = True
                        Label1.Text = "提示：正确格式是==> 地址，邮编，姓名，电话"
                        ' In fast print mode the failure is also recorded in fgAutoImportError.
                        If Form7.fgFastKDPrint = 1 Then
                            fgAutoImportError = 1
                        End If
                        Exit Sub
                End Select
            Else
                ' Name-first layouts: 3 separators give name, phone, address, postcode; 4 insert a
                ' second phone before the address; 5 also add a trailing field, reconciled as in
                ' the address-first case.
                fgMode = 0
                Select Case spt2
                    Case 3
                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, TB_n_name)
                        Input(1, TB_n_phone)
                        Input(1, TBADDR)
                        Input(1, TBCODE)
                        FileClose(1)

                    Case 4
                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, TB_n_name)
                        Input(1, TB_n_phone)
                        Input(1, TBCALL2)
                        Input(1, TBADDR)
                        Input(1, TBCODE)
                        FileClose(1)

                    Case 5
                        FileOpen(1, AppPath & "\temp.txt", OpenMode.Input)
                        Input(1, TB_n_name)
                        Input(1, TB_n_phone)
                        Input(1, TBCALL2)
                        Input(1, TBADDR)
                        Input(1, TBCODE)
                        Input(1, TB_o_call2)
                        FileClose(1)

                        If Trim(TBCODE) = "" And IsNumeric(TB_o_call2) Then
                            TBCODE = TB_o_call2
                        ElseIf IsNumeric(TBCODE) And IsNumeric(TB_o_call2) Then
                            TB_o_call2 = ""
                        ElseIf Not IsNumeric(TBCODE) And IsNumeric(TB_o_call2) Then
                            TBADDR = TBADDR & TBCODE
                            TBCODE = TB_o_call2
                        End If

                    Case Is < 3
                        MsgBox("请完整地复制 收货地址：后面的信息！", , "ERR:0200")
                        Text1.Text = ""
                        Exit Sub

                    Case Else
                        MsgBox("收货地址 或 收件人姓名 中包含过多的，号！", , "ERR:0201")
                        Label1.Visible = True
                        Label1.Text = "提示：正确格式是==> 姓名，电话1，电话2，地址，邮编"
                        If Form7.fgFastKDPrint = 1 Then
                            fgAutoImportError = 1
                        End If
                        Exit Sub
                End Select
            End If

            ' The parked ASCII commas are turned back in the name and the address.
            TB_n_name = TB_n_name.Replace("；", ",")
            TBADDR = TBADDR.Replace("；", ",")

            With Form7

                .fgAutoComplete = 0

                .ToName.Text = TB_n_name

                .ToCompany.Text = ""

                ' pathAddr must receive the full address before SetAddrMode and the Get calls,
                ' which read its split parts.
                pathAddr.SetFullAddr(TBADDR)

                ' When Form7 shows ToAddr2 and ToAddr3, mode 1 splits the address over four boxes;
                ' otherwise mode 0 fills two.
                If .ToAddr2.Visible And .ToAddr3.Visible Then
                    pathAddr.SetAddrMode(1)

                    .ToAddr0.Text = pathAddr.GetAddr0()
                    .ToAddr2.Text = pathAddr.GetAddr2()
                    .ToAddr3.Text = pathAddr.GetAddr3()
                    .ToAddr1.Text = pathAddr.GetAddr1()
                Else
                    pathAddr.SetAddrMode(0)

                    .ToAddr0.Text = pathAddr.GetAddr0()
                    .ToAddr1.Text = pathAddr.GetAddr1()
                End If

                .ToCity.Text = pathAddr.GetToCity()

                If fgMode = 0 Then
                    .ToCall0.Text = TB_n_phone
                    .ToCall1.Text = TBCALL2
                Else

                    ' For address-first records, a phone over 13 characters holds two numbers. The
                    ' last 11 characters become the main phone, and if a hyphen comes after
                    ' position 3, the first 13 characters become the second phone. For example,
                    ' "0571-12345678 13800000000" gives "0571-12345678" and "13800000000".
                    If Len(Trim(TB_n_phone)) > 13 Then
                        If InStr(1, TB_n_phone, "-") > 3 Then
                            TBCALL2 = Strings.Left(Trim(TB_n_phone), 13)
                        End If
                        TB_n_phone = Strings.Right(Trim(TB_n_phone), 11)
                    End If

                    .ToCall0.Text = TB_n_phone
                    .ToCall1.Text = TBCALL2
                End If

                If .ToPostCode0.Visible Then
                    ' Each box takes one character. Mid past the end returns an empty string, so a
                    ' short code leaves the later boxes blank and anything after the sixth
                    ' character is dropped.
                    .ToPostCode0.Text = Mid(TBCODE, 1, 1)
                    .ToPostCode1.Text = Mid(TBCODE, 2, 1)
                    .ToPostCode2.Text = Mid(TBCODE, 3, 1)
                    .ToPostCode3.Text = Mid(TBCODE, 4, 1)
                    .ToPostCode4.Text = Mid(TBCODE, 5, 1)
                    .ToPostCode5.Text = Mid(TBCODE, 6, 1)
                End If

                ' When both phones are filled and ToCall0 contains a hyphen, the two are swapped
                ' so that number moves to ToCall1. If only ToCall1 is filled, it moves up to
                ' ToCall0.
                If Trim(.ToCall0.Text) <> "" And Trim(.ToCall1.Text) <> "" Then
                    If InStr(1, .ToCall0.Text, "-") > 0 Then
                        D_TB = .ToCall0.Text
                        .ToCall0.Text = .ToCall1.Text
                        .ToCall1.Text = D_TB
                    End If
                Else
                    If Trim(.ToCall0.Text) = "" And Trim(.ToCall1.Text) <> "" Then
                        .ToCall0.Text = .ToCall1.Text
                        .ToCall1.Text = ""
                    End If
                End If

                .ProductNameInKD.Text = ""
                .ProductNumber.Text = ""

            End With


            ' Closing runs Form8_FormClosed, which deletes temp.txt.
            Me.Close()

        Else
            MsgBox("请将收货地址复制到文本框中！", , "提示")
        End If

        Exit Sub

' Reached on any runtime error, including Input reading past the end of temp.txt when fields are
' missing; temp.txt is closed so the next import can open it again.
L1:
        FileClose(1)
        MsgBox("地址格式错误！如有疑问，请参考使用说明~~~", , "提示")

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim T_TB As String
        Dim spt2 As Short
        Dim D1 As Integer
        ' While CmdPaste is hidden, each tick checks the clipboard. Three or more full-width
        ' commas, or none but an ASCII comma and a "(", match layouts Button1_Click accepts and
        ' show the button.
        If Not CmdPaste.Visible Then
            T_TB = Clipboard.GetText(TextDataFormat.UnicodeText)
            If T_TB <> "" Then
                For D1 = 1 To Len(T_TB)
                    If Mid(T_TB, D1, 1) = "，" Then
                        spt2 = spt2 + 1
                    End If
                Next
                If spt2 >= 3 OrElse (spt2 = 0 AndAlso InStr(T_TB, ",") > 0 AndAlso InStr(T_TB, "(") > 0) Then
                    CmdPaste.Visible = True
                End If

            End If
        Else
            ' Once text is in Text1, the clipboard is cleared so the same text cannot show
            ' CmdPaste again on the next tick.
            If Trim(Text1.Text) <> "" Then
                Clipboard.Clear()
                CmdPaste.Visible = False
            End If
        End If
    End Sub
    '用命令按钮代替 Hotkey，以避免某些错误。
    Private Sub CmdPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPaste.Click
        ' Paste 文字。
        Text1.Text = Clipboard.GetText(TextDataFormat.UnicodeText)
        ' 清除剪贴板。
        Clipboard.Clear()
        ' Hiding the button sends Timer1_Tick back to watching the clipboard.
        CmdPaste.Visible = False
    End Sub

End Class
