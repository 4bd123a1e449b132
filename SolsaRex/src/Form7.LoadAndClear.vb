' Sets up the main form when it loads, and handles the buttons and menu items that clear or toggle
' its input fields. Loading reads user settings through GetSetting and turns on fast-print mode
' when the command line contains "/Addr:". It then picks a layout by calling one of the meu… click
' handlers, fills the sender fields from the Access database, restores the saved printer and
' writes Internet Explorer context-menu keys. fgFastKDPrint is set once at load and also decides
' which sender index LoadDefaultSender uses and what closing the form saves. The clear handlers
' touch only direct child controls tagged "ui", and the paired check boxes keep their choices
' exclusive.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Conversion
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the layout handler runs before LoadDefaultSender, because
    ''' LoadDefaultSender decides how to split the address by checking whether FromAddr2 and
    ''' FromAddr3 are visible. The fast-print import through Form8 also runs before SetFastKDmode.
    ''' </summary>
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim i As Integer
        Dim strTemp As String
        Dim FontSize As Double

        ' InStr returns 0 when "/Addr:" is absent, so a normal launch gets a version suffix in the
        ' title. For example, version 3.5 becomes " Ver3.05" because the minor number is padded to
        ' two digits.
        If InStr(Command(), "/Addr:") = 0 Then
            Me.Text = Text & " Ver" & My.Application.Info.Version.Major & "." & Format(My.Application.Info.Version.Minor, "00")
        Else
            Me.Text = "快速打印模式"
            fgFastKDPrint = 1
        End If

        RefreshSendTime()

        ' Set to 1 here; LoadDefaultSender sets it back to 0 once it has found a sender row.
        fgAutoComplete = 1
        ' The stored values 0, 1 and 2 map to rates of 0.8, 1 and 1.2. Any other number leaves
        ' CurrFontSizeRate at its current value.
        FontSize = Val(GetSetting(AppExeName, "Setting", "FontSize", "1"))
        If FontSize = 0 Then
            CurrFontSizeRate = 0.8
        ElseIf FontSize = 1 Then
            CurrFontSizeRate = 1
        ElseIf FontSize = 2 Then
            CurrFontSizeRate = 1.2
        End If
        ' The returned string is converted to Boolean, so "0" is False and any other numeric
        ' string is True. A non-numeric value would fail the conversion.
        If GetSetting(AppExeName, "Setting", "FontBold", "0") Then
            CurrFontBold = FontStyle.Bold
        Else
            CurrFontBold = FontStyle.Regular
        End If
        If GetSetting(AppExeName, "Setting", "FontItalic", "0") Then
            CurrFontItalic = FontStyle.Italic
        Else
            CurrFontItalic = FontStyle.Regular
        End If
        ' FromHeightIncForWin7 changes only when the OS major version is above 5; otherwise it
        ' keeps its current value.
        If GetOSMajorVer() > 5 Then
            FromHeightIncForWin7 = 15
        End If
        ' The stored number chooses which layout handler runs, so it must stay in step with those
        ' handlers. For example, "7" calls meuSFKD_Click. Values outside 0–29, and a missing
        ' setting, fall back to meuSTO_Click, the same as 0.
        Select Case CInt(Val(GetSetting(AppExeName, "Setting", "KD", "0")))
            Case 0
                meuSTO_Click(sender, e)
            Case 1
                meuYTO_Click(sender, e)
            Case 2
                meuEMS_Click(sender, e)
            Case 3
                meuTTKD_Click(sender, e)
            Case 4
                meuZTO_Click(sender, e)
            Case 5
                meuHTKY_Click(sender, e)
            Case 6
                meuSURE_Click(sender, e)
            Case 7
                meuSFKD_Click(sender, e)
            Case 8
                meuYDKD_Click(sender, e)
            Case 9
                meuChinaPost_Click(sender, e)
            Case 10
                meuULink_Click(sender, e)
            Case 11
                meuSTO2_Click(sender, e)
            Case 12
                meuHTKY2_Click(sender, e)
            Case 13
                meuYTO2_Click(sender, e)
            Case 14
                meuSFKD2_Click(sender, e)
            Case 15
                meuZJS_Click(sender, e)
            Case 16
                meuSTO3_Click(sender, e)
            Case 17
                meuQFKD_Click(sender, e)
            Case 18
                meuYDKD2_Click(sender, e)
            Case 19
                meuCCES_Click(sender, e)
            Case 20
                meuSURE2_Click(sender, e)
            Case 21
                meuAirfex_Click(sender, e)
            Case 22
                meuTTKD2_Click(sender, e)
            Case 23
                meuUC56_Click(sender, e)
            Case 24
                meuYTO3_Click(sender, e)
            Case 25
                meuSTO4_Click(sender, e)
            Case 26
                meuUnitop_Click(sender, e)
            Case 27
                meuSTO5_Click(sender, e)
            Case 28
                meuYTO4_Click(sender, e)
            Case 29
                meuZTO2_Click(sender, e)
            Case Else
                meuSTO_Click(sender, e)
        End Select

        CreateArrayList()

        ' Dir returns "" when the file is missing, so the sender fields stay empty if there is no
        ' database.
        If Dir(AppPath & "\mdb\KD print.mdb") <> "" Then
            LoadDefaultSender()
        End If
        If fgFastKDPrint = 1 Then
            ' Drops the first six characters, the length of "/Addr:". For example, "/Addr:abc"
            ' becomes "abc", which is trimmed and imported through Form8's Button1_Click.
            strTemp = Strings.Right(Command(), Len(Command()) - 6)
            Form8.Text1.Text = MyTrim(strTemp)
            Form8.Button1_Click(sender, e)
            ' Removes temp.txt from the application folder after the import, if it is there.
            If Dir(AppPath & "\temp.txt") <> "" Then
                Kill(AppPath & "\temp.txt")
            End If
            ' Form8 is shown, owned by this form, only when its import set the error flag.
            If Form8.fgAutoImportError = 1 Then
                Form8.Show(Me)
            End If
            GetProductInfo()
        End If

        strTemp = GetSetting(AppExeName, "Setting", "CurrPrinter", "")
        If strTemp <> "" Then
            ' Try the saved index first and use it only if it still exists and the name there still
            ' matches; otherwise scan all printers by name. If no name matches, Printer is left as
            ' it was.
            i = Val(GetSetting(AppExeName, "Setting", "CurrPrinterIndex", "0"))
            If i < Printers.Count AndAlso strTemp = Printers.Item(i).DeviceName Then
                Printer = Printers.Item(i)
            Else
                i = 0
                For Each p In Printers
                    If p.DeviceName = strTemp Then
                        ' The index is written only when no CurrPrinterIndex setting exists at
                        ' all. A stale index that no longer matches is left in place, so the name
                        ' scan runs again on each load.
                        If GetSetting(AppExeName, "Setting", "CurrPrinterIndex", "") = "" Then
                            SaveSetting(AppExeName, "Setting", "CurrPrinterIndex", i)
                        End If
                        Printer = p
                        Exit For
                    End If
                    i = i + 1
                Next
            End If
        End If
        LblToCity.Text = ""
        LblFromName.Text = ""

        SetToolTipText()

        ' The DLL is registered silently through regsvr32 only when IsRegister reports it as not
        ' yet registered and the file is present.
        If IsRegister("IEext.IEExtension") = 0 AndAlso Dir(AppPath & "\IEext.dll") <> "" Then
            Shell("regsvr32.exe /s """ & AppPath & "\IEext.dll""", vbNormalNoFocus)
        End If
        ' On OS major versions above 5, this existing menu key only has its default value
        ' overwritten with vbNullChar. On older systems the key is created if needed and pointed
        ' at CopyAddrToClipboard.htm.
        If GetOSMajorVer() > 5 Then
            If sdaTestKeyExist("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件") Then
                sdaSetRegString("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件", "", vbNullChar)
            End If
        Else
            If Not sdaTestKeyExist("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件") Then
                sdaCreateKey("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件")
            End If
            If sdaGetRegEntry("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件", "") <> AppPath & "\CopyAddrToClipboard.htm" Then
                sdaSetRegString("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件", "", AppPath & "\CopyAddrToClipboard.htm")
            End If
            ' The stored value is compared and rewritten only when it differs, so repeat loads
            ' leave the registry unchanged.
            If sdaGetRegEntry("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件", "contexts") <> "&H33" Then
                sdaSetRegValue("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\复制地址到-->星河快递单打印软件", "contexts", &H33)
            End If
        End If

        ' Unlike the key above, this menu entry is created on every OS version. Each value is
        ' rewritten only when it differs from what the code expects.
        If Not sdaTestKeyExist("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印") Then
            sdaCreateKey("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印")
        End If
        If sdaGetRegEntry("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印", "") <> AppPath & "\FastKDPrint.htm" Then
            sdaSetRegString("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印", "", AppPath & "\FastKDPrint.htm")
        End If
        If sdaGetRegEntry("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印", "contexts") <> "&H23" Then
            sdaSetRegValue("HKEY_CURRENT_USER", "Software\Microsoft\Internet Explorer\MenuExt\星河快递单快速打印", "contexts", &H23)
        End If

        Image1.SizeMode = PictureBoxSizeMode.StretchImage

        ' In fast mode the waybill number comes from DefaultKDNumber, which closing the form
        ' clears only in normal mode. In normal mode, NormalKDmodeInProcess stays "1" until
        ' Form7_FormClosed resets it.
        If fgFastKDPrint = 1 Then
            SetFastKDmode()
            KDNumber.Text = GetSetting(AppExeName, "Setting", "DefaultKDNumber", "")
        Else
            SaveSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "1")
        End If

        ListBox1.Items.Add("最后一次正确的打印..")

        ' Records the full path of the running executable, and then logs the time of day with
        ' milliseconds from Timer.
        SaveSetting(AppExeName, "Setting", "AppPathName", AppPath & "\" & AppExeName & ".exe")
        ModNormal.WriteLog(DateString & " " & TimeString & "(" & Format(DateAndTime.Timer, "0.000") & ") - Ready.")
    End Sub

    ''' <summary>
    ''' Fills the sender fields from the SendAddr row whose 编号 equals the chosen index. In normal
    ''' mode the index is DefaultSender, default "0". In fast mode CurrSender is tried first, and
    ''' DefaultSender is used only when CurrSender is empty.
    ''' </summary>
    Private Sub LoadDefaultSender()
        Dim DefaultSenderIndex As String
        Dim strConnectiongString2 As String
        Dim objConnect2 As OleDbConnection
        Dim objCommand2 As OleDbCommand
        Dim objReader2 As OleDbDataReader
        Dim sqlString2 As String

        If fgFastKDPrint = 0 Then
            DefaultSenderIndex = GetSetting(AppExeName, "Setting", "DefaultSender", "0")
        Else
            '检查此单号所用的寄件人是否属于默认寄件人，是则用默认寄件人
            DefaultSenderIndex = GetSetting(AppExeName, "Setting", "CurrSender", "")
            If DefaultSenderIndex = "" Then
                DefaultSenderIndex = GetSetting(AppExeName, "Setting", "DefaultSender", "0")
            End If
        End If

        ' Opens the database through the Jet 4.0 OLE DB provider. Form7_Load calls this only after
        ' checking that the file exists.
        strConnectiongString2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppPath & "/mdb/KD print.mdb"
        objConnect2 = New OleDbConnection(strConnectiongString2)
        objConnect2.Open()
        sqlString2 = "Select * FROM SendAddr WHERE 编号=?"
        objCommand2 = New OleDbCommand(sqlString2, objConnect2)
        ' The index is passed as a positional parameter instead of being joined into the SQL text,
        ' so quotes in the setting cannot change the query.
        objCommand2.Parameters.AddWithValue("?", DefaultSenderIndex)
        objReader2 = objCommand2.ExecuteReader()
        If objReader2.HasRows Then
            ' If several rows share the index, each one overwrites the fields, so the last row
            ' read wins. With no rows, the fields are left as they are.
            While objReader2.Read()
                fgAutoComplete = 0
                ' Columns are read by position 1–6, so SendAddr must keep its column order; an empty
                ' (null) column gives "".
                FromName.Text = objReader2(1).ToString
                FromCity.Text = objReader2(2).ToString
                FromCompany.Text = objReader2(3).ToString
                pathAddr.SetFullAddr(objReader2(4).ToString)
                ' When both extra address boxes are visible, the stored address is split four ways
                ' (mode 1). Otherwise it is split into FromAddr0 and FromAddr1 only (mode 0).
                If FromAddr2.Visible = True And FromAddr3.Visible = True Then
                    pathAddr.SetAddrMode(1)
                    FromAddr0.Text = pathAddr.GetAddr0
                    FromAddr2.Text = pathAddr.GetAddr2
                    FromAddr3.Text = pathAddr.GetAddr3
                    FromAddr1.Text = pathAddr.GetAddr1
                Else
                    pathAddr.SetAddrMode(0)
                    FromAddr0.Text = pathAddr.GetAddr0
                    FromAddr1.Text = pathAddr.GetAddr1
                End If
                FromCall0.Text = objReader2(5).ToString
                FromCall1.Text = objReader2(6).ToString
            End While
        End If
        objReader2.Close()
        objConnect2.Close()
        ' CurrSender is saved even when no row matched, so the next fast-mode load tries the same
        ' index first.
        SaveSetting(AppExeName, "Setting", "CurrSender", DefaultSenderIndex)
    End Sub

    Private Sub Form7_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a normal-mode session resets NormalKDmodeInProcess and clears DefaultKDNumber,
        ' which leaves fast mode's saved number in place. End then stops the whole application,
        ' not just this form.
        pathAddr = Nothing
        If fgFastKDPrint = 0 Then
            SaveSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "0")
            SaveSetting(AppExeName, "Setting", "DefaultKDNumber", "")
        End If
        End
    End Sub

    Private Sub meuAboutPelnoTra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuAboutPelnoTra.Click
        Form99.Show()
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub CmdAboutPelnotra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAboutPelnotra.Click
        ' The button and the menu item share one handler body, so both behave the same.
        meuAboutPelnoTra_Click(sender, e)
    End Sub

    Private Sub CmdClearAllInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClearAllInfo.Click
        meuClearAllInfo_Click(sender, e)
    End Sub

    Private Sub meuClearAllInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuClearAllInfo.Click
        Dim ctrlObj As Control

        ' Me.Controls holds only the form's direct children, so "ui"-tagged boxes inside panels or
        ' group boxes are not cleared. The exact type-name match also skips classes derived from
        ' TextBox.
        For Each ctrlObj In Me.Controls
            If ctrlObj.Tag = "ui" Then
                If ctrlObj.GetType().ToString = "System.Windows.Forms.TextBox" Then
                    ctrlObj.Text = ""
                End If
            End If
        Next
        ' The label and check boxes are reset by name because the loop above clears only text
        ' boxes.
        LblToCity.Text = ""
        ChkIsFile.Checked = False
        ChkIsProduct.Checked = False
        ChkNotLimitPost.Checked = False
        ChkFragile.Checked = False
        ChkPayBySender.Checked = False
        ChkPayByReceiver.Checked = False
        ChkPayAfterReceive.Checked = False
        ChkIsExpress.Checked = False
        ChkLowCost.Checked = False
        ChkNormal.Checked = False
        ChkSameDay.Checked = False
        ChkMSG.Checked = False
        ChkPayByCash.Checked = False
        ChkPayByCycle.Checked = False
        ChkKeepPrice.Checked = False
    End Sub

    Private Sub meuClearSenderInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuClearSenderInfo.Click
        Dim ctrlObj As Control

        For Each ctrlObj In Me.Controls
            If ctrlObj.Tag = "ui" Then
                ' Any "ui"-tagged control whose name starts with "From" is cleared, whatever its
                ' type. That includes the address and phone boxes that LoadDefaultSender fills.
                If Strings.Left(ctrlObj.Name, 4) = "From" Then
                    ctrlObj.Text = ""
                End If
            End If
        Next
    End Sub

    Private Sub meuClearReceiverInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuClearReceiverInfo.Click
        Dim ctrlObj As Control

        For Each ctrlObj In Me.Controls
            If ctrlObj.Tag = "ui" Then
                ' Uses the same rule with the "To" prefix. LblToCity is cleared separately below.
                If Strings.Left(ctrlObj.Name, 2) = "To" Then
                    ctrlObj.Text = ""
                End If
            End If
        Next
        LblToCity.Text = ""
    End Sub

    Private Sub meuClearProductInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuClearProductInfo.Click

        ' Unlike meuClearAllInfo, this resets only the product-type boxes and the two product text
        ' fields.
        ChkIsFile.Checked = False
        ChkIsProduct.Checked = False
        ChkNotLimitPost.Checked = False
        ProductNameInKD.Text = ""
        ProductNumber.Text = ""
    End Sub

    Private Sub meuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuHelp.Click
        ' Notepad is started only when readme.txt exists; otherwise a message names the missing
        ' path.
        If Dir(AppPath & "\readme.txt") <> "" Then
            Shell("notepad " & AppPath & "\readme.txt", vbNormalFocus)
        Else
            MsgBox("帮助文件" & AppPath & "\readme.txt不存在！")
        End If
    End Sub

    Private Sub meuMailToMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuMailToMe.Click
        ' Hands the mailto link to shellexecute, with this form's handle as the owner window, so
        ' the default mail handler opens it.
        shellexecute(Me.Handle.ToInt32, "open", "mailto:author@mail.example", "", "", SW_SHOW)
    End Sub

    ''' <summary>
    ''' This pair of boxes is exclusive only one way: checking one unchecks the other, and both may
    ''' be unchecked. Unchecking the partner raises its CheckedChanged, but that handler does
    ''' nothing when its box is unchecked, so there is no loop.
    ''' </summary>
    Private Sub ChkIsFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkIsFile.CheckedChanged
        If ChkIsFile.Checked Then
            ChkIsProduct.Checked = False
        End If
    End Sub

    Private Sub ChkIsProduct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkIsProduct.CheckedChanged
        If ChkIsProduct.Checked Then
            ChkIsFile.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This uses the same one-way exclusion as the file/product pair, applied to who pays.
    ''' </summary>
    Private Sub ChkPayBySender_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPayBySender.CheckedChanged
        If ChkPayBySender.Checked = True Then
            ChkPayByReceiver.Checked = False
        End If
    End Sub

    Private Sub ChkPayByReceiver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPayByReceiver.CheckedChanged
        If ChkPayByReceiver.Checked = True Then
            ChkPayBySender.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Two layouts are supported. When the single AssertValue box is visible, only that box is
    ''' toggled. Otherwise the five KeepPrice items at indexes 0–4 are toggled, and unchecking also
    ''' clears and hides the quick-input frame. In both layouts, unchecking wipes the entered
    ''' values.
    ''' </summary>
    Private Sub ChkKeepPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKeepPrice.CheckedChanged
        Dim i As Integer

        If AssertValue.Visible = True Then
            If ChkKeepPrice.Checked Then
                AssertValue.Enabled = True
                AssertValue.BackColor = Color.White
            Else
                AssertValue.Text = ""
                AssertValue.Enabled = False
                AssertValue.BackColor = Color.LightGray
            End If
        Else
            If ChkKeepPrice.Checked = True Then
                For i = 0 To 4
                    KeepPrice.Item(i).Enabled = True
                    KeepPrice.Item(i).BackColor = Color.White
                Next
            Else
                FastInputKeepPrice.Text = ""
                FrameFastInputKeepPrice.Visible = False
                For i = 0 To 4
                    KeepPrice.Item(i).Text = ""
                    KeepPrice.Item(i).Enabled = False
                    KeepPrice.Item(i).BackColor = Color.LightGray
                Next
            End If
        End If
    End Sub

    Private Sub ChkPayAfterReceive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPayAfterReceive.CheckedChanged
        ' Checking enables the amount box. Unchecking clears it first, so no stale amount remains
        ' while the box is disabled and grey.
        If ChkPayAfterReceive.Checked Then
            AfterReceivePrice.Enabled = True
            AfterReceivePrice.BackColor = Color.White
        Else
            AfterReceivePrice.Text = ""
            AfterReceivePrice.Enabled = False
            AfterReceivePrice.BackColor = Color.LightGray
        End If
    End Sub

End Class
