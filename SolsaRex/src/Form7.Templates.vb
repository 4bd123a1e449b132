' Applies printing layouts read from template ini files to this form. Each menu handler passes a
' template path and a number to SwitchToKDType. SwitchToKDType calls LoadKD, which sets the mode,
' background image and the visibility, font and geometry of controls tagged "ui", then shrinks the
' whole form if it does not fit the primary screen. Back in SwitchToKDType, the address text boxes
' are converted between combined and split form when SubMode changes from OldSubMode, and the
' number is stored in the registry when AllowSaveSetting allows it. LoadKD must run first there,
' because it is what sets the new SubMode.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each early Return leaves the rest of the template unapplied, but the mode switch and SubMode
    ''' assignment may already have happened when the image load fails.
    ''' </summary>
    Private Sub LoadKD(ByVal iniFile As String)
        Dim ctl As Control
        If Dir(iniFile) = "" Then
            MsgBox(iniFile & "不存在！", , "DEBUG")
            Return
        End If
        ' Val turns non-numeric text into 0, so a value it cannot read selects the default mode
        ' rather than the error branch.
        Select Case CInt(Val(getINIdata(iniFile, "KDmode")))
            Case 0 : SetDefaultKDmode()
            Case 1 : SetBigKDmode(1)
            Case 2 : SetBigKDmode(2)
            Case Else : MsgBox("KDmode设定错误!", , "DEBUG") : Return
        End Select
        SubMode = Val(getINIdata(iniFile, "SubMode"))
        Dim ImgName As String
        ImgName = getINIdata(iniFile, "ImageName")
        Try
            ' Any exception while loading the image stops the load before any control is hidden or
            ' moved, so the previous layout stays on screen.
            Image1.Image = Image.FromFile(IO.Path.Combine(AppPath, "img", ImgName))
            Image1.Refresh()
        Catch
            MsgBox(ImgName & "载入失败！", , "DEBUG")
            Return
        End Try
        ' Every "ui" control is hidden first, so only controls whose template entry sets
        ' ".Visable" to a true value end up shown.
        For Each ctl In Me.Controls
            If ctl.Tag = "ui" Then
                ctl.Visible = False
            End If
        Next
        ' The file is read line by line through file number 1 and closed after the loop.
        FileOpen(1, iniFile, OpenMode.Input)
        Dim oneLine As String
        Dim KDitems As String
        Dim KDval As String
        Dim EqSign As Short
        Do Until EOF(1) = True
            oneLine = LineInput(1)
            ' Only the first "=" splits a line. For "Label1.Left=120", KDitems is "Label1.Left"
            ' and KDval is "120". Keys without a dot, such as KDmode or ImageName, fall through
            ' here and are ignored.
            EqSign = InStr(1, oneLine, "=")
            If EqSign > 0 Then
                KDitems = Strings.Left(oneLine, EqSign - 1)
                If InStr(1, KDitems, ".") > 0 Then
                    KDval = Strings.Right(oneLine, Len(oneLine) - EqSign)
                    ' The key suffix is matched with the spelling ".Visable" exactly as it appears
                    ' in the template files.
                    If InStr(1, KDitems, ".Visable") > 0 Then
                        For Each ctl In Me.Controls
                            If ctl.Tag = "ui" Then
                                If ctl.Name + ".Visable" = KDitems Then
                                    ' KDval is converted implicitly from string to Boolean, so it
                                    ' must be "True", "False" or numeric text. Anything else
                                    ' throws.
                                    ctl.Visible = KDval
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        For Each ctl In Me.Controls
                            If ctl.Tag = "ui" Then
                                If ctl.Name & ".Font.Size" = KDitems Then
                                    ' Template font sizes are multiplied by CurrFontSizeRate, so a
                                    ' size of 10 with a rate of 1.2 gives 12. The style combines
                                    ' the current bold and italic flags.
                                    ctl.Font = New Font(ctl.Font.Name, CSng(KDval) * CurrFontSizeRate, CurrFontBold Or CurrFontItalic)
                                    Exit For
                                ElseIf ctl.Name & ".Left" = KDitems Then
                                    ' Val reads only the leading number, so "120px" gives 120. The
                                    ' Double result is converted implicitly to the Integer
                                    ' property.
                                    ctl.Left = Val(KDval)
                                    Exit For
                                ElseIf ctl.Name & ".Top" = KDitems Then
                                    ctl.Top = Val(KDval)
                                    Exit For
                                ElseIf ctl.Name & ".Width" = KDitems Then
                                    ctl.Width = Val(KDval)
                                    Exit For
                                ElseIf ctl.Name & ".Height" = KDitems Then
                                    ctl.Height = Val(KDval)
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            Else
                MsgBox(iniFile & "行:" & oneLine & "缺少等于号！", , "DEBUG")
            End If
        Loop
        FileClose(1)
        ' CurrIniFile is updated only after a template has been read completely, so an early
        ' return keeps the previous value.
        CurrIniFile = iniFile
        Dim WinHeight As Integer, FormWidthAddBorder As Integer
        Dim ratioWidth As Single, ratioHeight As Single
        WinHeight = Me.Height
        FormWidthAddBorder = Me.Width
        ' The form is shrunk when it is wider than the screen or taller than the screen height
        ' minus 30 pixels, which are kept free at the bottom.
        If FormWidthAddBorder > Screen.PrimaryScreen.Bounds.Width Or WinHeight > Screen.PrimaryScreen.Bounds.Height - 30 Then
            ratioWidth = FormWidthAddBorder / Screen.PrimaryScreen.Bounds.Width
            ratioHeight = WinHeight / (Screen.PrimaryScreen.Bounds.Height - 30)
            ' The larger ratio is used so both dimensions fit. On a 1280x1024 screen, a 1600x900
            ' form gives 1.25 and 900/994≈0.905, so the rate is 1.25 and a control at Left 200
            ' moves to 160.
            FormAutoSizeRate = IIf(ratioWidth > ratioHeight, ratioWidth, ratioHeight)
            For Each ctl In Me.Controls
                ' Hidden controls and the MenuStrip keep their size. The replacement font is
                ' created without a style argument, so it uses the regular style.
                If ctl.Visible = True AndAlso ctl.GetType().ToString() <> "System.Windows.Forms.MenuStrip" Then
                    ctl.Font = New Font(ctl.Font.Name, ctl.Font.Size / FormAutoSizeRate)
                    ctl.Left = ctl.Left / FormAutoSizeRate
                    ctl.Width = ctl.Width / FormAutoSizeRate
                    ctl.Top = ctl.Top / FormAutoSizeRate
                    ctl.Height = ctl.Height / FormAutoSizeRate
                End If
            Next
            ' Children of FrameFastInputKeepPrice are not in Me.Controls, so their positions are
            ' scaled here separately. Their fonts are left unchanged.
            For Each ctl In Me.FrameFastInputKeepPrice.Controls
                ctl.Left = ctl.Left / FormAutoSizeRate
                ctl.Width = ctl.Width / FormAutoSizeRate
                ctl.Top = ctl.Top / FormAutoSizeRate
                ctl.Height = ctl.Height / FormAutoSizeRate
            Next
            Dim BorderHeight As Integer
            ' The border and menu heights are kept at full size and only the client area below the
            ' menu is scaled. With WinHeight 900, border 40 and menu 24, a rate of 1.25 gives
            ' (900-40-24)/1.25+64 = 732.8, which is rounded to 733 when assigned.
            BorderHeight = Me.Height - Me.ClientRectangle.Height
            Me.Width = FormWidthAddBorder / FormAutoSizeRate
            Me.Height = (WinHeight - BorderHeight - MenuStrip1.Height) / FormAutoSizeRate + BorderHeight + MenuStrip1.Height
        Else
            ' A rate of 1 marks that no shrinking was applied.
            FormAutoSizeRate = 1
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when fgFastKDPrint is 0, or when it is 1 and the registry value
    ''' NormalKDmodeInProcess is exactly "0". Any other flag value, or a missing key (default ""),
    ''' gives 0.
    ''' </summary>
    Public Function AllowSaveSetting() As Integer
        If (fgFastKDPrint = 0) OrElse ((fgFastKDPrint = 1) AndAlso (GetSetting(AppExeName, "Setting", "NormalKDmodeInProcess", "") = "0")) Then
            Return 1
        Else
            Return 0
        End If
    End Function
    Private Sub SwitchToKDType(ByVal iniFile As String, ByVal KD As Integer)
        LoadKD(iniFile)
        ' A conversion happens only when the sub-mode actually changes. Going from 1 to 0 rebuilds
        ' Addr0 from parts 0, 2 and 3. Going from 0 to any non-zero value splits the combined text
        ' into those parts. Other pairs change nothing.
        If SubMode = 0 Then
            If OldSubMode = 1 Then
                FromAddr0.Text = pathAddr.ForceReBuildAddr0(FromAddr0.Text, FromAddr2.Text, FromAddr3.Text)
                ToAddr0.Text = pathAddr.ForceReBuildAddr0(ToAddr0.Text, ToAddr2.Text, ToAddr3.Text)
            End If
        Else
            If OldSubMode = 0 Then
                ' pathAddr holds one address at a time, so the From parts must be read out before
                ' the To address replaces it. The Addr1 boxes are read here but not written.
                pathAddr.SetFullAddr(FromAddr0.Text & FromAddr1.Text)
                pathAddr.SetAddrMode(1)
                FromAddr0.Text = pathAddr.GetAddr0()
                FromAddr2.Text = pathAddr.GetAddr2()
                FromAddr3.Text = pathAddr.GetAddr3()

                pathAddr.SetFullAddr(ToAddr0.Text & ToAddr1.Text)
                pathAddr.SetAddrMode(1)
                ToAddr0.Text = pathAddr.GetAddr0()
                ToAddr2.Text = pathAddr.GetAddr2()
                ToAddr3.Text = pathAddr.GetAddr3()
            End If
        End If
        If AllowSaveSetting() = 1 Then
            ' Str puts a leading space before non-negative numbers, so KD 11 is stored as " 11".
            SaveSetting(AppExeName, "Setting", "KD", Str(KD))
        End If
        ' Both fields are updated even when LoadKD returned early.
        OldMenu = KD
        OldSubMode = SubMode
    End Sub
    ''' <summary>
    ''' Every template handler follows this pattern. Clicking an already checked item does nothing,
    ''' so the same template is not reloaded. The item is checked only after the switch has run. The
    ''' number passed with each file is the value saved as "KD", and it does not follow the order of
    ''' the files.
    ''' </summary>
    Public Sub meuSTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSTO.Click
        If meuSTO.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sto-01.ini", 0)
        meuSTO.Checked = True
    End Sub

    ''' <summary>
    ''' The path is built by string concatenation with a backslash, unlike the Path.Combine call
    ''' LoadKD uses for the image.
    ''' </summary>
    Public Sub meuSTO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSTO2.Click
        If meuSTO2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sto-02.ini", 11)
        meuSTO2.Checked = True
    End Sub


    Public Sub meuSTO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSTO3.Click
        If meuSTO3.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sto-03.ini", 16)
        meuSTO3.Checked = True
    End Sub

    Public Sub meuSTO4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSTO4.Click
        If meuSTO4.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sto-04.ini", 25)
        meuSTO4.Checked = True
    End Sub

    ''' <summary>
    ''' Same pattern as the other handlers. The template file and the stored number are the only
    ''' things that differ.
    ''' </summary>
    Public Sub meuSTO5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSTO5.Click
        If meuSTO5.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sto-05.ini", 27)
        meuSTO5.Checked = True
    End Sub

    Public Sub meuYTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuYTO.Click
        If meuYTO.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\yto-01.ini", 1)
        meuYTO.Checked = True
    End Sub


    Public Sub meuYTO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuYTO2.Click
        If meuYTO2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\yto-02.ini", 13)
        meuYTO2.Checked = True
    End Sub

    Public Sub meuYTO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuYTO3.Click
        If meuYTO3.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\yto-03.ini", 24)
        meuYTO3.Checked = True
    End Sub


    Public Sub meuYTO4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuYTO4.Click
        If meuYTO4.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\yto-04.ini", 28)
        meuYTO4.Checked = True
    End Sub

    ''' <summary>
    ''' Same pattern. Only this file name and the number 2 distinguish this handler.
    ''' </summary>
    Public Sub meuEMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuEMS.Click
        If meuEMS.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\ems-01.ini", 2)
        meuEMS.Checked = True
    End Sub

    Public Sub meuTTKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuTTKD.Click
        If meuTTKD.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\ttkd-01.ini", 3)
        meuTTKD.Checked = True
    End Sub

    Public Sub meuTTKD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuTTKD2.Click
        If meuTTKD2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\ttkd-02.ini", 22)
        meuTTKD2.Checked = True
    End Sub

    Public Sub meuZTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuZTO.Click
        If meuZTO.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\zto-01.ini", 4)
        meuZTO.Checked = True
    End Sub

    Public Sub meuZTO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuZTO2.Click
        If meuZTO2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\zto-02.ini", 29)
        meuZTO2.Checked = True
    End Sub


    Public Sub meuHTKY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuHTKY.Click
        If meuHTKY.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\htky-01.ini", 5)
        meuHTKY.Checked = True
    End Sub

    Public Sub meuHTKY2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuHTKY2.Click
        If meuHTKY2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\htky-02.ini", 12)
        meuHTKY2.Checked = True
    End Sub

    Public Sub meuSURE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSURE.Click
        If meuSURE.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sure56-01.ini", 6)
        meuSURE.Checked = True
    End Sub

    Public Sub meuSURE2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSURE2.Click
        If meuSURE2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\sure56-02.ini", 20)
        meuSURE2.Checked = True
    End Sub

    ''' <summary>
    ''' Template file names are case-insensitive on Windows, so the mixed case here still resolves
    ''' against the template folder.
    ''' </summary>
    Public Sub meuSFKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSFKD.Click
        If meuSFKD.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\SFExpress-01.ini", 7)
        meuSFKD.Checked = True
    End Sub

    Public Sub meuSFKD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuSFKD2.Click
        If meuSFKD2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\SFExpress-02.ini", 14)
        meuSFKD2.Checked = True
    End Sub

    Public Sub meuYDKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuYDKD.Click
        If meuYDKD.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\ydkd-01.ini", 8)
        meuYDKD.Checked = True
    End Sub

    Public Sub meuYDKD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuYDKD2.Click
        If meuYDKD2.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\ydkd-02.ini", 18)
        meuYDKD2.Checked = True
    End Sub

    Public Sub meuChinaPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuChinaPost.Click
        If meuChinaPost.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\chinapost-01.ini", 9)
        meuChinaPost.Checked = True
    End Sub

    Public Sub meuULink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuULink.Click
        If meuULink.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\ulink-01.ini", 10)
        meuULink.Checked = True
    End Sub

    Public Sub meuZJS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuZJS.Click
        If meuZJS.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\zjs-01.ini", 15)
        meuZJS.Checked = True
    End Sub

    Public Sub meuQFKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuQFKD.Click
        If meuQFKD.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\qfkd-01.ini", 17)
        meuQFKD.Checked = True
    End Sub

    Public Sub meuCCES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuCCES.Click
        If meuCCES.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\cces-01.ini", 19)
        meuCCES.Checked = True
    End Sub

    Public Sub meuAirfex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuAirfex.Click
        If meuAirfex.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\airfex-01.ini", 21)
        meuAirfex.Checked = True
    End Sub

    Public Sub meuUC56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuUC56.Click
        If meuUC56.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\uc56-01.ini", 23)
        meuUC56.Checked = True
    End Sub

    ''' <summary>
    ''' Same pattern with the last numbered template. The number 26 is saved as the current
    ''' selection when saving is allowed.
    ''' </summary>
    Public Sub meuUnitop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meuUnitop.Click
        If meuUnitop.Checked = True Then Exit Sub
        SetMenuDisable()
        SwitchToKDType(AppPath & "\template\unitop-01.ini", 26)
        meuUnitop.Checked = True
    End Sub

    ''' <summary>
    ''' Returns 1 if CreateObject succeeds for the given ProgID on the local machine (empty server
    ''' name), and 0 if any error is raised. The created object is not used after the check.
    ''' </summary>
    Public Function IsRegister(ByVal ActiveXObj As String) As Integer
        On Error GoTo NoReg
        Dim obj As Object
        obj = CreateObject(ActiveXObj, "")
        Return 1
' The Return 1 above means this label is reached only through the On Error jump.
NoReg:
        Return 0
    End Function

End Class
