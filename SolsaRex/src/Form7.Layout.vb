' Positions Form7's controls at fixed pixel coordinates for a default and an enlarged layout,
' clears the check marks on a set of menu items, gathers numbered text boxes into indexed lists,
' attaches balloon tooltips, and hides a few controls for a reduced mode. CreateArrayList must run
' before SetToolTipText, because the tooltip setup reads KeepPrice(4) and SendTime(0) through
' SendTime(4), which exist only once those lists are filled. Both layout methods write the same
' set of properties, so whichever runs last decides the layout.
Imports System.Management
Imports System.Net
Imports System.Security.Permissions

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In the default layout the image spans Left 9 to 969 and Top 36 to 566. The buttons sit below
    ''' it in columns about 106 px apart, starting at Left 46.
    ''' </summary>
    Private Sub SetDefaultKDmode()
        Me.Width = 985
        Me.Height = 693 + FromHeightIncForWin7

        Image1.Top = 36
        Image1.Left = 9
        Image1.Width = 960
        Image1.Height = 530

        ' The small buttons form two rows, from 587 to 615 and from 627 to 655, with a 12 px gap
        ' between them.
        CmdSaveSender.Top = 587
        CmdSaveSender.Left = 46
        CmdSaveSender.Width = 89
        CmdSaveSender.Height = 28

        CmdSaveReceiver.Top = 587
        CmdSaveReceiver.Left = 152
        CmdSaveReceiver.Width = 89
        CmdSaveReceiver.Height = 28

        CmdSaveKD.Top = 587
        CmdSaveKD.Left = 258
        CmdSaveKD.Width = 89
        CmdSaveKD.Height = 28


        CmdSenderManage.Top = 627
        CmdSenderManage.Left = 46
        CmdSenderManage.Width = 89
        CmdSenderManage.Height = 28

        CmdReceiverManage.Top = 627
        CmdReceiverManage.Left = 152
        CmdReceiverManage.Width = 89
        CmdReceiverManage.Height = 28

        CmdKDManage.Top = 627
        CmdKDManage.Left = 258
        CmdKDManage.Width = 89
        CmdKDManage.Height = 28


        ' These tall buttons are 68 high, so starting at 587 they end at 655, level with the
        ' bottom of the second small-button row.
        CmdClearAllInfo.Top = 587
        CmdClearAllInfo.Left = 365
        CmdClearAllInfo.Width = 89
        CmdClearAllInfo.Height = 68

        CmdPrintKD.Top = 587
        CmdPrintKD.Left = 471
        CmdPrintKD.Width = 89
        CmdPrintKD.Height = 68

        CmdOption.Top = 587
        CmdOption.Left = 576
        CmdOption.Width = 89
        CmdOption.Height = 68

        CmdAboutPelnotra.Top = 587
        CmdAboutPelnotra.Left = 682
        CmdAboutPelnotra.Width = 89
        CmdAboutPelnotra.Height = 68

        CmdExit.Top = 587
        CmdExit.Left = 788
        CmdExit.Width = 89
        CmdExit.Height = 68

    End Sub
    ''' <summary>
    ''' Every vertical value here is 47 px more than in SetDefaultKDmode (form 693 to 740, image 530
    ''' to 577, rows 587 to 634 and 627 to 674), so the buttons keep their place relative to the
    ''' image. Mode 1 also narrows the form to 925 and the image to 900, while any other value keeps
    ''' the default widths of 985 and 960.
    ''' </summary>
    Private Sub SetBigKDmode(ByVal mode As Integer)
        Image1.Top = 36
        Image1.Left = 9
        If mode = 1 Then
            Me.Width = 925
            Image1.Width = 900
        Else
            Me.Width = 985
            Image1.Width = 960
        End If

        ' FromHeightIncForWin7 is added here just as in the default layout, so the two modes
        ' differ in form height by exactly 47 px.
        Me.Height = 740 + FromHeightIncForWin7
        Image1.Height = 577

        CmdSaveSender.Top = 634
        CmdSaveSender.Left = 46
        CmdSaveSender.Width = 89
        CmdSaveSender.Height = 28

        CmdSaveReceiver.Top = 634
        CmdSaveReceiver.Left = 152
        CmdSaveReceiver.Width = 89
        CmdSaveReceiver.Height = 28

        CmdSaveKD.Top = 634
        CmdSaveKD.Left = 258
        CmdSaveKD.Width = 89
        CmdSaveKD.Height = 28


        CmdSenderManage.Top = 674
        CmdSenderManage.Left = 46
        CmdSenderManage.Width = 89
        CmdSenderManage.Height = 28

        CmdReceiverManage.Top = 674
        CmdReceiverManage.Left = 152
        CmdReceiverManage.Width = 89
        CmdReceiverManage.Height = 28

        CmdKDManage.Top = 674
        CmdKDManage.Left = 258
        CmdKDManage.Width = 89
        CmdKDManage.Height = 28


        CmdClearAllInfo.Top = 634
        CmdClearAllInfo.Left = 365
        CmdClearAllInfo.Width = 89
        CmdClearAllInfo.Height = 68

        CmdPrintKD.Top = 634
        CmdPrintKD.Left = 471
        CmdPrintKD.Width = 89
        CmdPrintKD.Height = 68

        CmdOption.Top = 634
        CmdOption.Left = 576
        CmdOption.Width = 89
        CmdOption.Height = 68

        CmdAboutPelnotra.Top = 634
        CmdAboutPelnotra.Left = 682
        CmdAboutPelnotra.Width = 89
        CmdAboutPelnotra.Height = 68

        CmdExit.Top = 634
        CmdExit.Left = 788
        CmdExit.Width = 89
        CmdExit.Height = 68

    End Sub

    ''' <summary>
    ''' Clears the check mark on each listed menu item and sets none, so after this call no listed
    ''' item appears checked.
    ''' </summary>
    Private Sub SetMenuDisable()
        meuSTO.Checked = False
        meuSTO2.Checked = False
        meuSTO3.Checked = False
        meuSTO4.Checked = False
        meuSTO5.Checked = False

        meuYTO.Checked = False
        meuYTO2.Checked = False
        meuYTO3.Checked = False
        meuYTO4.Checked = False

        meuEMS.Checked = False

        meuTTKD.Checked = False
        meuTTKD2.Checked = False

        meuZTO.Checked = False
        meuZTO2.Checked = False

        meuHTKY.Checked = False
        meuHTKY2.Checked = False

        meuSURE.Checked = False
        meuSURE2.Checked = False

        meuSFKD.Checked = False
        meuSFKD2.Checked = False

        meuYDKD.Checked = False
        meuYDKD2.Checked = False

        meuChinaPost.Checked = False

        meuULink.Checked = False

        meuZJS.Checked = False

        meuQFKD.Checked = False

        meuCCES.Checked = False

        meuAirfex.Checked = False

        meuUC56.Checked = False

        meuUnitop.Checked = False

    End Sub

    ''' <summary>
    ''' Fills the lists in index order, so KeepPrice(0) is KeepPrice0 and so on. KeepPrice and
    ''' SendTime get five entries (0 to 4), and FromPostCode and ToPostCode get six (0 to 5). A
    ''' second call appends the controls again instead of replacing them.
    ''' </summary>
    Private Sub CreateArrayList()
        KeepPrice.Add(KeepPrice0)
        KeepPrice.Add(KeepPrice1)
        KeepPrice.Add(KeepPrice2)
        KeepPrice.Add(KeepPrice3)
        KeepPrice.Add(KeepPrice4)

        FromPostCode.Add(FromPostCode0)
        FromPostCode.Add(FromPostCode1)
        FromPostCode.Add(FromPostCode2)
        FromPostCode.Add(FromPostCode3)
        FromPostCode.Add(FromPostCode4)
        FromPostCode.Add(FromPostCode5)

        ToPostCode.Add(ToPostCode0)
        ToPostCode.Add(ToPostCode1)
        ToPostCode.Add(ToPostCode2)
        ToPostCode.Add(ToPostCode3)
        ToPostCode.Add(ToPostCode4)
        ToPostCode.Add(ToPostCode5)

        SendTime.Add(SendTime0)
        SendTime.Add(SendTime1)
        SendTime.Add(SendTime2)
        SendTime.Add(SendTime3)
        SendTime.Add(SendTime4)
    End Sub

    ''' <summary>
    ''' Sets balloon-style info tooltips with a fixed title; each tip describes a double-click
    ''' shortcut on its text box.
    ''' </summary>
    Private Sub SetToolTipText()
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = "小技巧："

        ToolTip1.SetToolTip(ToName, "双击文本框，可快速弹出 淘宝收货地址_自动识别 窗口~")
        ' Index 4 is the last KeepPrice entry, so only that box gets this tip. This line and the
        ' loop below fail if CreateArrayList has not run first.
        ToolTip1.SetToolTip(KeepPrice(4), "双击文本框，可以打开 保价金额快速输入框~")
        Dim i As Integer = 0
        ' Covers all five SendTime boxes, indices 0 to 4.
        For i = 0 To 4
            ToolTip1.SetToolTip(SendTime(i), "双击文本框，即可将 时间 设定为 当前时间 哦")
        Next
        ToolTip1.SetToolTip(KDNumber, "双击文本框，可以打开更多扩展功能~")

        ' PicSerach gets its tip only when fgFastKDPrint is 0; for any other value its tooltip is
        ' left untouched.
        If fgFastKDPrint = 0 Then
            ToolTip1.SetToolTip(PicSerach, "点击查询快件信息...")
        End If

    End Sub

    ''' <summary>
    ''' Only hides these controls; nothing in this file sets them visible again.
    ''' </summary>
    Private Sub SetFastKDmode()
        meuOldVersion.Visible = False
        barKD123.Visible = False
        meuKD123.Visible = False
        PicSerach.Visible = False
    End Sub

End Class
