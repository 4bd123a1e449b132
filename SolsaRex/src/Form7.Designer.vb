Partial Class Form7
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.meuSelectExpress = New System.Windows.Forms.ToolStripMenuItem()
        Me.STO = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSTO = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSTO4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSTO5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSTO3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSTO2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YTO = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuYTO = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuYTO2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuYTO3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuYTO4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SFKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSFKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSFKD2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuEMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.YDKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuYDKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuYDKD2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZTO = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuZTO = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuZTO2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HTKY = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuHTKY = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuHTKY2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TTKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuTTKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuTTKD2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SURE = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSURE = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSURE2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuChinaPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuZJS = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuQFKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuCCES = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuULink = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuAirfex = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuUC56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuUnitop = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuKDEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuAddrId = New System.Windows.Forms.ToolStripMenuItem()
        Me.barEdit1 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuSaveSender = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSaveReceiver = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSaveKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.barEdit3 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuClearSenderInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuClearReceiverInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuClearProductInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuClearAllInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.barEdit4 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuMoreEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuPrintKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuSysManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuKDmanage = New System.Windows.Forms.ToolStripMenuItem()
        Me.barSysManage1 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuSenderManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuReceiverManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.barSysManage2 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuOldVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.meuMailToMe = New System.Windows.Forms.ToolStripMenuItem()
        Me.barKD123 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuKD123 = New System.Windows.Forms.ToolStripMenuItem()
        Me.barAbout1 = New System.Windows.Forms.ToolStripSeparator()
        Me.meuAboutPelnoTra = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromName = New System.Windows.Forms.TextBox()
        Me.FromCity = New System.Windows.Forms.TextBox()
        Me.FromCompany = New System.Windows.Forms.TextBox()
        Me.FromAddr0 = New System.Windows.Forms.TextBox()
        Me.FromAddr1 = New System.Windows.Forms.TextBox()
        Me.FromCall0 = New System.Windows.Forms.TextBox()
        Me.FromCall1 = New System.Windows.Forms.TextBox()
        Me.ToName = New System.Windows.Forms.TextBox()
        Me.ToCity = New System.Windows.Forms.TextBox()
        Me.ToCompany = New System.Windows.Forms.TextBox()
        Me.ToAddr0 = New System.Windows.Forms.TextBox()
        Me.ToAddr1 = New System.Windows.Forms.TextBox()
        Me.ToCall1 = New System.Windows.Forms.TextBox()
        Me.ToCall0 = New System.Windows.Forms.TextBox()
        Me.ChkIsFile = New System.Windows.Forms.CheckBox()
        Me.ChkIsProduct = New System.Windows.Forms.CheckBox()
        Me.ChkNotLimitPost = New System.Windows.Forms.CheckBox()
        Me.ChkKeepPrice = New System.Windows.Forms.CheckBox()
        Me.KeepPrice4 = New System.Windows.Forms.TextBox()
        Me.KeepPrice3 = New System.Windows.Forms.TextBox()
        Me.KeepPrice2 = New System.Windows.Forms.TextBox()
        Me.KeepPrice1 = New System.Windows.Forms.TextBox()
        Me.KeepPrice0 = New System.Windows.Forms.TextBox()
        Me.ProductNameInKD = New System.Windows.Forms.TextBox()
        Me.ProductNumber = New System.Windows.Forms.TextBox()
        Me.SendTime0 = New System.Windows.Forms.TextBox()
        Me.SendTime1 = New System.Windows.Forms.TextBox()
        Me.SendTime2 = New System.Windows.Forms.TextBox()
        Me.SendTime3 = New System.Windows.Forms.TextBox()
        Me.KDNumber = New System.Windows.Forms.TextBox()
        Me.ChkPayAfterReceive = New System.Windows.Forms.CheckBox()
        Me.ChkPayBySender = New System.Windows.Forms.CheckBox()
        Me.ChkPayByReceiver = New System.Windows.Forms.CheckBox()
        Me.AfterReceivePrice = New System.Windows.Forms.TextBox()
        Me.AssertValue = New System.Windows.Forms.TextBox()
        Me.Remark = New System.Windows.Forms.TextBox()
        Me.FromAddr2 = New System.Windows.Forms.TextBox()
        Me.FromAddr3 = New System.Windows.Forms.TextBox()
        Me.ToAddr2 = New System.Windows.Forms.TextBox()
        Me.ToAddr3 = New System.Windows.Forms.TextBox()
        Me.LblToCity = New System.Windows.Forms.Label()
        Me.ChkIsExpress = New System.Windows.Forms.CheckBox()
        Me.FromPostCode0 = New System.Windows.Forms.TextBox()
        Me.FromPostCode1 = New System.Windows.Forms.TextBox()
        Me.FromPostCode2 = New System.Windows.Forms.TextBox()
        Me.FromPostCode3 = New System.Windows.Forms.TextBox()
        Me.FromPostCode4 = New System.Windows.Forms.TextBox()
        Me.FromPostCode5 = New System.Windows.Forms.TextBox()
        Me.ToPostCode5 = New System.Windows.Forms.TextBox()
        Me.ToPostCode4 = New System.Windows.Forms.TextBox()
        Me.ToPostCode3 = New System.Windows.Forms.TextBox()
        Me.ToPostCode2 = New System.Windows.Forms.TextBox()
        Me.ToPostCode1 = New System.Windows.Forms.TextBox()
        Me.ToPostCode0 = New System.Windows.Forms.TextBox()
        Me.LblSendTime1 = New System.Windows.Forms.Label()
        Me.LblSendTime2 = New System.Windows.Forms.Label()
        Me.LblCityToCity = New System.Windows.Forms.Label()
        Me.FromAddr4 = New System.Windows.Forms.TextBox()
        Me.ToAddr4 = New System.Windows.Forms.TextBox()
        Me.LblProductNameToNumber = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FrameFastInputKeepPrice = New System.Windows.Forms.GroupBox()
        Me.CmdCloseFastInputKeepPrice = New System.Windows.Forms.Button()
        Me.CmdSaveFastInputKeepPrice = New System.Windows.Forms.Button()
        Me.FastInputKeepPrice = New System.Windows.Forms.TextBox()
        Me.LblFastInputKeepPrice = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGridView()
        Me.编号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.城市 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.单位名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.寄件地址 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid2 = New System.Windows.Forms.DataGridView()
        Me.快递单号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.快递公司 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.年 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.月 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.时 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.寄件人姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.始发地 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.单位名称_寄件人 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话1_寄件人 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话2_寄件人 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.收件人姓名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.目的地 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.单位名称_收件人 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.收件地址 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话1_收件人 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.联系电话2_收件人 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.内件属性 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.内件品名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.内件数量 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.加急 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.保价 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.保价金额 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.禁寄品 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代收货款 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代收金额 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.付款方式 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.备注 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtProductInfo = New System.Windows.Forms.TextBox()
        Me.FromACNumber = New System.Windows.Forms.TextBox()
        Me.ChkMSG = New System.Windows.Forms.CheckBox()
        Me.PayOfKD = New System.Windows.Forms.TextBox()
        Me.LblFromName = New System.Windows.Forms.Label()
        Me.ChkSameDay = New System.Windows.Forms.CheckBox()
        Me.ChkNormal = New System.Windows.Forms.CheckBox()
        Me.ChkLowCost = New System.Windows.Forms.CheckBox()
        Me.ChkFragile = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Weight = New System.Windows.Forms.TextBox()
        Me.ChkPayByCash = New System.Windows.Forms.CheckBox()
        Me.ChkPayByCycle = New System.Windows.Forms.CheckBox()
        Me.SendTime4 = New System.Windows.Forms.TextBox()
        Me.LblSendTime0 = New System.Windows.Forms.Label()
        Me.PicSerach = New System.Windows.Forms.PictureBox()
        Me.CmdAboutPelnotra = New System.Windows.Forms.Button()
        Me.CmdReceiverManage = New System.Windows.Forms.Button()
        Me.CmdSenderManage = New System.Windows.Forms.Button()
        Me.CmdKDManage = New System.Windows.Forms.Button()
        Me.CmdSaveKD = New System.Windows.Forms.Button()
        Me.CmdSaveReceiver = New System.Windows.Forms.Button()
        Me.CmdSaveSender = New System.Windows.Forms.Button()
        Me.CmdClearAllInfo = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.CmdPrintKD = New System.Windows.Forms.Button()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.CmdOption = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.FrameFastInputKeepPrice.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSerach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuSelectExpress, Me.meuKDEdit, Me.meuPrintKD, Me.meuSysManage, Me.meuAbout})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(977, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'meuSelectExpress
        '
        Me.meuSelectExpress.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.STO, Me.YTO, Me.SFKD, Me.meuEMS, Me.YDKD, Me.ZTO, Me.HTKY, Me.TTKD, Me.SURE, Me.meuChinaPost, Me.meuZJS, Me.meuQFKD, Me.meuCCES, Me.meuULink, Me.meuAirfex, Me.meuUC56, Me.meuUnitop})
        Me.meuSelectExpress.Name = "meuSelectExpress"
        Me.meuSelectExpress.Size = New System.Drawing.Size(107, 21)
        Me.meuSelectExpress.Text = "选择快递公司(&S)"
        '
        'STO
        '
        Me.STO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuSTO, Me.meuSTO4, Me.meuSTO5, Me.meuSTO3, Me.meuSTO2})
        Me.STO.Image = My.Resources.Resources.sto
        Me.STO.Name = "STO"
        Me.STO.Size = New System.Drawing.Size(150, 22)
        Me.STO.Text = "申通快递"
        '
        'meuSTO
        '
        Me.meuSTO.Name = "meuSTO"
        Me.meuSTO.Size = New System.Drawing.Size(156, 22)
        Me.meuSTO.Tag = ""
        Me.meuSTO.Text = "申通快递"
        '
        'meuSTO4
        '
        Me.meuSTO4.Name = "meuSTO4"
        Me.meuSTO4.Size = New System.Drawing.Size(156, 22)
        Me.meuSTO4.Text = "申通快递(新)"
        '
        'meuSTO5
        '
        Me.meuSTO5.Image = My.Resources.Resources.picnew
        Me.meuSTO5.Name = "meuSTO5"
        Me.meuSTO5.Size = New System.Drawing.Size(156, 22)
        Me.meuSTO5.Text = "申通快递(新2)"
        '
        'meuSTO3
        '
        Me.meuSTO3.Name = "meuSTO3"
        Me.meuSTO3.Size = New System.Drawing.Size(156, 22)
        Me.meuSTO3.Tag = ""
        Me.meuSTO3.Text = "申通快递(到付)"
        '
        'meuSTO2
        '
        Me.meuSTO2.Image = My.Resources.Resources.te
        Me.meuSTO2.Name = "meuSTO2"
        Me.meuSTO2.Size = New System.Drawing.Size(156, 22)
        Me.meuSTO2.Tag = ""
        Me.meuSTO2.Text = "申通快递(特种)"
        '
        'YTO
        '
        Me.YTO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuYTO, Me.meuYTO2, Me.meuYTO3, Me.meuYTO4})
        Me.YTO.Image = My.Resources.Resources.yto
        Me.YTO.Name = "YTO"
        Me.YTO.Size = New System.Drawing.Size(150, 22)
        Me.YTO.Text = "圆通快递"
        '
        'meuYTO
        '
        Me.meuYTO.Name = "meuYTO"
        Me.meuYTO.Size = New System.Drawing.Size(151, 22)
        Me.meuYTO.Tag = ""
        Me.meuYTO.Text = "圆通快递"
        '
        'meuYTO2
        '
        Me.meuYTO2.Name = "meuYTO2"
        Me.meuYTO2.Size = New System.Drawing.Size(151, 22)
        Me.meuYTO2.Tag = ""
        Me.meuYTO2.Text = "圆通快递(新)"
        '
        'meuYTO3
        '
        Me.meuYTO3.Name = "meuYTO3"
        Me.meuYTO3.Size = New System.Drawing.Size(151, 22)
        Me.meuYTO3.Text = "圆通快递(新2)"
        '
        'meuYTO4
        '
        Me.meuYTO4.Image = My.Resources.Resources.picnew
        Me.meuYTO4.Name = "meuYTO4"
        Me.meuYTO4.Size = New System.Drawing.Size(151, 22)
        Me.meuYTO4.Text = "圆通快递(新3)"
        '
        'SFKD
        '
        Me.SFKD.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuSFKD, Me.meuSFKD2})
        Me.SFKD.Image = My.Resources.Resources.sfkd
        Me.SFKD.Name = "SFKD"
        Me.SFKD.Size = New System.Drawing.Size(150, 22)
        Me.SFKD.Text = "顺丰快递"
        '
        'meuSFKD
        '
        Me.meuSFKD.Name = "meuSFKD"
        Me.meuSFKD.Size = New System.Drawing.Size(144, 22)
        Me.meuSFKD.Tag = ""
        Me.meuSFKD.Text = "顺丰快递"
        '
        'meuSFKD2
        '
        Me.meuSFKD2.Image = My.Resources.Resources.picnew
        Me.meuSFKD2.Name = "meuSFKD2"
        Me.meuSFKD2.Size = New System.Drawing.Size(144, 22)
        Me.meuSFKD2.Tag = ""
        Me.meuSFKD2.Text = "顺丰快递(新)"
        '
        'meuEMS
        '
        Me.meuEMS.Image = My.Resources.Resources.ems
        Me.meuEMS.Name = "meuEMS"
        Me.meuEMS.Size = New System.Drawing.Size(150, 22)
        Me.meuEMS.Tag = ""
        Me.meuEMS.Text = "EMS特快专递"
        '
        'YDKD
        '
        Me.YDKD.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuYDKD, Me.meuYDKD2})
        Me.YDKD.Image = My.Resources.Resources.ydkd
        Me.YDKD.Name = "YDKD"
        Me.YDKD.Size = New System.Drawing.Size(150, 22)
        Me.YDKD.Tag = ""
        Me.YDKD.Text = "韵达快递"
        '
        'meuYDKD
        '
        Me.meuYDKD.Name = "meuYDKD"
        Me.meuYDKD.Size = New System.Drawing.Size(144, 22)
        Me.meuYDKD.Text = "韵达快递"
        '
        'meuYDKD2
        '
        Me.meuYDKD2.Image = My.Resources.Resources.picnew
        Me.meuYDKD2.Name = "meuYDKD2"
        Me.meuYDKD2.Size = New System.Drawing.Size(144, 22)
        Me.meuYDKD2.Text = "韵达快递(新)"
        '
        'ZTO
        '
        Me.ZTO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuZTO, Me.meuZTO2})
        Me.ZTO.Image = My.Resources.Resources.zto
        Me.ZTO.Name = "ZTO"
        Me.ZTO.Size = New System.Drawing.Size(150, 22)
        Me.ZTO.Tag = ""
        Me.ZTO.Text = "中通快递"
        '
        'meuZTO
        '
        Me.meuZTO.Name = "meuZTO"
        Me.meuZTO.Size = New System.Drawing.Size(144, 22)
        Me.meuZTO.Text = "中通快递"
        '
        'meuZTO2
        '
        Me.meuZTO2.Image = My.Resources.Resources.picnew
        Me.meuZTO2.Name = "meuZTO2"
        Me.meuZTO2.Size = New System.Drawing.Size(144, 22)
        Me.meuZTO2.Text = "中通快递(新)"
        '
        'HTKY
        '
        Me.HTKY.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuHTKY, Me.meuHTKY2})
        Me.HTKY.Image = My.Resources.Resources.htky
        Me.HTKY.Name = "HTKY"
        Me.HTKY.Size = New System.Drawing.Size(150, 22)
        Me.HTKY.Text = "汇通快运"
        '
        'meuHTKY
        '
        Me.meuHTKY.Name = "meuHTKY"
        Me.meuHTKY.Size = New System.Drawing.Size(144, 22)
        Me.meuHTKY.Tag = ""
        Me.meuHTKY.Text = "汇通快运"
        '
        'meuHTKY2
        '
        Me.meuHTKY2.Image = My.Resources.Resources.picnew
        Me.meuHTKY2.Name = "meuHTKY2"
        Me.meuHTKY2.Size = New System.Drawing.Size(144, 22)
        Me.meuHTKY2.Tag = ""
        Me.meuHTKY2.Text = "汇通快运(新)"
        '
        'TTKD
        '
        Me.TTKD.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuTTKD, Me.meuTTKD2})
        Me.TTKD.Image = My.Resources.Resources.ttkd
        Me.TTKD.Name = "TTKD"
        Me.TTKD.Size = New System.Drawing.Size(150, 22)
        Me.TTKD.Tag = ""
        Me.TTKD.Text = "天天快递"
        '
        'meuTTKD
        '
        Me.meuTTKD.Name = "meuTTKD"
        Me.meuTTKD.Size = New System.Drawing.Size(156, 22)
        Me.meuTTKD.Text = "天天快递"
        '
        'meuTTKD2
        '
        Me.meuTTKD2.Name = "meuTTKD2"
        Me.meuTTKD2.Size = New System.Drawing.Size(156, 22)
        Me.meuTTKD2.Text = "天天快递(到付)"
        '
        'SURE
        '
        Me.SURE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuSURE, Me.meuSURE2})
        Me.SURE.Image = My.Resources.Resources.sure
        Me.SURE.Name = "SURE"
        Me.SURE.Size = New System.Drawing.Size(150, 22)
        Me.SURE.Tag = ""
        Me.SURE.Text = "速尔物流"
        '
        'meuSURE
        '
        Me.meuSURE.Name = "meuSURE"
        Me.meuSURE.Size = New System.Drawing.Size(144, 22)
        Me.meuSURE.Text = "速尔物流"
        '
        'meuSURE2
        '
        Me.meuSURE2.Image = My.Resources.Resources.picnew
        Me.meuSURE2.Name = "meuSURE2"
        Me.meuSURE2.Size = New System.Drawing.Size(144, 22)
        Me.meuSURE2.Text = "速尔物流(新)"
        '
        'meuChinaPost
        '
        Me.meuChinaPost.Image = My.Resources.Resources.chinapost
        Me.meuChinaPost.Name = "meuChinaPost"
        Me.meuChinaPost.Size = New System.Drawing.Size(150, 22)
        Me.meuChinaPost.Tag = ""
        Me.meuChinaPost.Text = "邮政平邮"
        '
        'meuZJS
        '
        Me.meuZJS.Image = My.Resources.Resources.zjs
        Me.meuZJS.Name = "meuZJS"
        Me.meuZJS.Size = New System.Drawing.Size(150, 22)
        Me.meuZJS.Tag = ""
        Me.meuZJS.Text = "宅急送"
        '
        'meuQFKD
        '
        Me.meuQFKD.Image = My.Resources.Resources.qfkd
        Me.meuQFKD.Name = "meuQFKD"
        Me.meuQFKD.Size = New System.Drawing.Size(150, 22)
        Me.meuQFKD.Text = "全峰快递"
        '
        'meuCCES
        '
        Me.meuCCES.Image = My.Resources.Resources.c_1
        Me.meuCCES.Name = "meuCCES"
        Me.meuCCES.Size = New System.Drawing.Size(150, 22)
        Me.meuCCES.Text = "CCES"
        '
        'meuULink
        '
        Me.meuULink.Image = My.Resources.Resources.ulink
        Me.meuULink.Name = "meuULink"
        Me.meuULink.Size = New System.Drawing.Size(150, 22)
        Me.meuULink.Tag = ""
        Me.meuULink.Text = "鑫飞鸿快递"
        '
        'meuAirfex
        '
        Me.meuAirfex.Image = My.Resources.Resources.indexlei_logo
        Me.meuAirfex.Name = "meuAirfex"
        Me.meuAirfex.Size = New System.Drawing.Size(150, 22)
        Me.meuAirfex.Text = "亚风速递"
        '
        'meuUC56
        '
        Me.meuUC56.Image = My.Resources.Resources.uc561
        Me.meuUC56.Name = "meuUC56"
        Me.meuUC56.Size = New System.Drawing.Size(150, 22)
        Me.meuUC56.Text = "优速快递"
        '
        'meuUnitop
        '
        Me.meuUnitop.Image = My.Resources.Resources.unitop
        Me.meuUnitop.Name = "meuUnitop"
        Me.meuUnitop.Size = New System.Drawing.Size(150, 22)
        Me.meuUnitop.Text = "全一快递"
        '
        'meuKDEdit
        '
        Me.meuKDEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuAddrId, Me.barEdit1, Me.meuSaveSender, Me.meuSaveReceiver, Me.meuSaveKD, Me.barEdit3, Me.meuClearSenderInfo, Me.meuClearReceiverInfo, Me.meuClearProductInfo, Me.meuClearAllInfo, Me.barEdit4, Me.meuMoreEdit})
        Me.meuKDEdit.Name = "meuKDEdit"
        Me.meuKDEdit.Size = New System.Drawing.Size(95, 21)
        Me.meuKDEdit.Text = "快递单编辑(&E)"
        '
        'meuAddrId
        '
        Me.meuAddrId.Image = My.Resources.Resources.import
        Me.meuAddrId.Name = "meuAddrId"
        Me.meuAddrId.Size = New System.Drawing.Size(160, 22)
        Me.meuAddrId.Text = "导入收货地址"
        '
        'barEdit1
        '
        Me.barEdit1.Name = "barEdit1"
        Me.barEdit1.Size = New System.Drawing.Size(157, 6)
        '
        'meuSaveSender
        '
        Me.meuSaveSender.Name = "meuSaveSender"
        Me.meuSaveSender.Size = New System.Drawing.Size(160, 22)
        Me.meuSaveSender.Text = "保存发件人"
        '
        'meuSaveReceiver
        '
        Me.meuSaveReceiver.Name = "meuSaveReceiver"
        Me.meuSaveReceiver.Size = New System.Drawing.Size(160, 22)
        Me.meuSaveReceiver.Text = "保存收件人"
        '
        'meuSaveKD
        '
        Me.meuSaveKD.Image = My.Resources.Resources.Save
        Me.meuSaveKD.Name = "meuSaveKD"
        Me.meuSaveKD.Size = New System.Drawing.Size(160, 22)
        Me.meuSaveKD.Text = "保存快递单"
        '
        'barEdit3
        '
        Me.barEdit3.Name = "barEdit3"
        Me.barEdit3.Size = New System.Drawing.Size(157, 6)
        '
        'meuClearSenderInfo
        '
        Me.meuClearSenderInfo.Name = "meuClearSenderInfo"
        Me.meuClearSenderInfo.Size = New System.Drawing.Size(160, 22)
        Me.meuClearSenderInfo.Text = "清空发件人"
        '
        'meuClearReceiverInfo
        '
        Me.meuClearReceiverInfo.Name = "meuClearReceiverInfo"
        Me.meuClearReceiverInfo.Size = New System.Drawing.Size(160, 22)
        Me.meuClearReceiverInfo.Text = "清空收件人"
        '
        'meuClearProductInfo
        '
        Me.meuClearProductInfo.Name = "meuClearProductInfo"
        Me.meuClearProductInfo.Size = New System.Drawing.Size(160, 22)
        Me.meuClearProductInfo.Text = "清空物品信息"
        '
        'meuClearAllInfo
        '
        Me.meuClearAllInfo.Name = "meuClearAllInfo"
        Me.meuClearAllInfo.Size = New System.Drawing.Size(160, 22)
        Me.meuClearAllInfo.Text = "清空快递单"
        '
        'barEdit4
        '
        Me.barEdit4.Name = "barEdit4"
        Me.barEdit4.Size = New System.Drawing.Size(157, 6)
        '
        'meuMoreEdit
        '
        Me.meuMoreEdit.Name = "meuMoreEdit"
        Me.meuMoreEdit.Size = New System.Drawing.Size(160, 22)
        Me.meuMoreEdit.Text = "自定义打印项目"
        '
        'meuPrintKD
        '
        Me.meuPrintKD.Name = "meuPrintKD"
        Me.meuPrintKD.Size = New System.Drawing.Size(95, 21)
        Me.meuPrintKD.Text = "快递单打印(&P)"
        '
        'meuSysManage
        '
        Me.meuSysManage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuKDmanage, Me.barSysManage1, Me.meuSenderManage, Me.meuReceiverManage, Me.barSysManage2, Me.meuOptions})
        Me.meuSysManage.Name = "meuSysManage"
        Me.meuSysManage.Size = New System.Drawing.Size(110, 21)
        Me.meuSysManage.Text = "系统管理中心(&O)"
        '
        'meuKDmanage
        '
        Me.meuKDmanage.Name = "meuKDmanage"
        Me.meuKDmanage.Size = New System.Drawing.Size(136, 22)
        Me.meuKDmanage.Text = "快递单管理"
        '
        'barSysManage1
        '
        Me.barSysManage1.Name = "barSysManage1"
        Me.barSysManage1.Size = New System.Drawing.Size(133, 6)
        '
        'meuSenderManage
        '
        Me.meuSenderManage.Name = "meuSenderManage"
        Me.meuSenderManage.Size = New System.Drawing.Size(136, 22)
        Me.meuSenderManage.Text = "发件人管理"
        '
        'meuReceiverManage
        '
        Me.meuReceiverManage.Name = "meuReceiverManage"
        Me.meuReceiverManage.Size = New System.Drawing.Size(136, 22)
        Me.meuReceiverManage.Text = "收件人管理"
        '
        'barSysManage2
        '
        Me.barSysManage2.Name = "barSysManage2"
        Me.barSysManage2.Size = New System.Drawing.Size(133, 6)
        '
        'meuOptions
        '
        Me.meuOptions.Image = My.Resources.Resources.option1
        Me.meuOptions.Name = "meuOptions"
        Me.meuOptions.Size = New System.Drawing.Size(136, 22)
        Me.meuOptions.Text = "设置(...)"
        '
        'meuAbout
        '
        Me.meuAbout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.meuHelp, Me.meuOldVersion, Me.meuMailToMe, Me.barKD123, Me.meuKD123, Me.barAbout1, Me.meuAboutPelnoTra})
        Me.meuAbout.Name = "meuAbout"
        Me.meuAbout.Size = New System.Drawing.Size(96, 21)
        Me.meuAbout.Text = "关于本软件(&A)"
        '
        'meuHelp
        '
        Me.meuHelp.Image = My.Resources.Resources.help
        Me.meuHelp.Name = "meuHelp"
        Me.meuHelp.Size = New System.Drawing.Size(240, 22)
        Me.meuHelp.Text = "帮助说明..."
        '
        'meuOldVersion
        '
        Me.meuOldVersion.Name = "meuOldVersion"
        Me.meuOldVersion.Size = New System.Drawing.Size(240, 22)
        Me.meuOldVersion.Text = "早前版本(电脑配置低用户推荐)"
        '
        'meuMailToMe
        '
        Me.meuMailToMe.Image = My.Resources.Resources.mail
        Me.meuMailToMe.Name = "meuMailToMe"
        Me.meuMailToMe.Size = New System.Drawing.Size(240, 22)
        Me.meuMailToMe.Text = "联系作者..."
        '
        'barKD123
        '
        Me.barKD123.Name = "barKD123"
        Me.barKD123.Size = New System.Drawing.Size(237, 6)
        '
        'meuKD123
        '
        Me.meuKD123.Name = "meuKD123"
        Me.meuKD123.Size = New System.Drawing.Size(240, 22)
        Me.meuKD123.Text = "快递导航"
        '
        'barAbout1
        '
        Me.barAbout1.Name = "barAbout1"
        Me.barAbout1.Size = New System.Drawing.Size(237, 6)
        '
        'meuAboutPelnoTra
        '
        Me.meuAboutPelnoTra.Name = "meuAboutPelnoTra"
        Me.meuAboutPelnoTra.Size = New System.Drawing.Size(240, 22)
        Me.meuAboutPelnoTra.Text = "关于Pelnotra"
        '
        'FromName
        '
        Me.FromName.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromName.Location = New System.Drawing.Point(170, 147)
        Me.FromName.Name = "FromName"
        Me.FromName.Size = New System.Drawing.Size(108, 26)
        Me.FromName.TabIndex = 57
        Me.FromName.Tag = "ui"
        '
        'FromCity
        '
        Me.FromCity.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromCity.Location = New System.Drawing.Point(358, 148)
        Me.FromCity.Name = "FromCity"
        Me.FromCity.Size = New System.Drawing.Size(86, 23)
        Me.FromCity.TabIndex = 58
        Me.FromCity.Tag = "ui"
        '
        'FromCompany
        '
        Me.FromCompany.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromCompany.Location = New System.Drawing.Point(156, 253)
        Me.FromCompany.Name = "FromCompany"
        Me.FromCompany.Size = New System.Drawing.Size(288, 19)
        Me.FromCompany.TabIndex = 59
        Me.FromCompany.Tag = "ui"
        '
        'FromAddr0
        '
        Me.FromAddr0.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromAddr0.Location = New System.Drawing.Point(170, 180)
        Me.FromAddr0.Name = "FromAddr0"
        Me.FromAddr0.Size = New System.Drawing.Size(274, 26)
        Me.FromAddr0.TabIndex = 60
        Me.FromAddr0.Tag = "ui"
        '
        'FromAddr1
        '
        Me.FromAddr1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromAddr1.Location = New System.Drawing.Point(154, 214)
        Me.FromAddr1.Name = "FromAddr1"
        Me.FromAddr1.Size = New System.Drawing.Size(290, 26)
        Me.FromAddr1.TabIndex = 61
        Me.FromAddr1.Tag = "ui"
        '
        'FromCall0
        '
        Me.FromCall0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromCall0.Location = New System.Drawing.Point(179, 283)
        Me.FromCall0.Name = "FromCall0"
        Me.FromCall0.Size = New System.Drawing.Size(127, 23)
        Me.FromCall0.TabIndex = 62
        Me.FromCall0.Tag = "ui"
        '
        'FromCall1
        '
        Me.FromCall1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromCall1.Location = New System.Drawing.Point(321, 283)
        Me.FromCall1.Name = "FromCall1"
        Me.FromCall1.Size = New System.Drawing.Size(123, 23)
        Me.FromCall1.TabIndex = 63
        Me.FromCall1.Tag = "ui"
        '
        'ToName
        '
        Me.ToName.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToName.Location = New System.Drawing.Point(540, 148)
        Me.ToName.Name = "ToName"
        Me.ToName.Size = New System.Drawing.Size(129, 26)
        Me.ToName.TabIndex = 64
        Me.ToName.Tag = "ui"
        '
        'ToCity
        '
        Me.ToCity.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToCity.Location = New System.Drawing.Point(751, 147)
        Me.ToCity.Name = "ToCity"
        Me.ToCity.Size = New System.Drawing.Size(84, 26)
        Me.ToCity.TabIndex = 65
        Me.ToCity.Tag = "ui"
        '
        'ToCompany
        '
        Me.ToCompany.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToCompany.Location = New System.Drawing.Point(539, 252)
        Me.ToCompany.Name = "ToCompany"
        Me.ToCompany.Size = New System.Drawing.Size(295, 21)
        Me.ToCompany.TabIndex = 66
        Me.ToCompany.Tag = "ui"
        '
        'ToAddr0
        '
        Me.ToAddr0.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToAddr0.Location = New System.Drawing.Point(553, 180)
        Me.ToAddr0.Name = "ToAddr0"
        Me.ToAddr0.Size = New System.Drawing.Size(281, 26)
        Me.ToAddr0.TabIndex = 67
        Me.ToAddr0.Tag = "ui"
        '
        'ToAddr1
        '
        Me.ToAddr1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToAddr1.Location = New System.Drawing.Point(540, 214)
        Me.ToAddr1.Name = "ToAddr1"
        Me.ToAddr1.Size = New System.Drawing.Size(294, 26)
        Me.ToAddr1.TabIndex = 68
        Me.ToAddr1.Tag = "ui"
        '
        'ToCall1
        '
        Me.ToCall1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToCall1.Location = New System.Drawing.Point(700, 283)
        Me.ToCall1.Name = "ToCall1"
        Me.ToCall1.Size = New System.Drawing.Size(134, 23)
        Me.ToCall1.TabIndex = 70
        Me.ToCall1.Tag = "ui"
        '
        'ToCall0
        '
        Me.ToCall0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToCall0.Location = New System.Drawing.Point(555, 283)
        Me.ToCall0.Name = "ToCall0"
        Me.ToCall0.Size = New System.Drawing.Size(133, 23)
        Me.ToCall0.TabIndex = 69
        Me.ToCall0.Tag = "ui"
        '
        'ChkIsFile
        '
        Me.ChkIsFile.AutoSize = True
        Me.ChkIsFile.BackColor = System.Drawing.Color.White
        Me.ChkIsFile.Location = New System.Drawing.Point(751, 83)
        Me.ChkIsFile.Name = "ChkIsFile"
        Me.ChkIsFile.Size = New System.Drawing.Size(15, 14)
        Me.ChkIsFile.TabIndex = 71
        Me.ChkIsFile.Tag = "ui"
        Me.ChkIsFile.UseVisualStyleBackColor = False
        Me.ChkIsFile.Visible = False
        '
        'ChkIsProduct
        '
        Me.ChkIsProduct.AutoSize = True
        Me.ChkIsProduct.BackColor = System.Drawing.Color.White
        Me.ChkIsProduct.Location = New System.Drawing.Point(772, 83)
        Me.ChkIsProduct.Name = "ChkIsProduct"
        Me.ChkIsProduct.Size = New System.Drawing.Size(15, 14)
        Me.ChkIsProduct.TabIndex = 72
        Me.ChkIsProduct.Tag = "ui"
        Me.ChkIsProduct.UseVisualStyleBackColor = False
        Me.ChkIsProduct.Visible = False
        '
        'ChkNotLimitPost
        '
        Me.ChkNotLimitPost.AutoSize = True
        Me.ChkNotLimitPost.BackColor = System.Drawing.Color.White
        Me.ChkNotLimitPost.Location = New System.Drawing.Point(793, 83)
        Me.ChkNotLimitPost.Name = "ChkNotLimitPost"
        Me.ChkNotLimitPost.Size = New System.Drawing.Size(15, 14)
        Me.ChkNotLimitPost.TabIndex = 73
        Me.ChkNotLimitPost.Tag = "ui"
        Me.ChkNotLimitPost.UseVisualStyleBackColor = False
        Me.ChkNotLimitPost.Visible = False
        '
        'ChkKeepPrice
        '
        Me.ChkKeepPrice.AutoSize = True
        Me.ChkKeepPrice.BackColor = System.Drawing.Color.White
        Me.ChkKeepPrice.Location = New System.Drawing.Point(300, 368)
        Me.ChkKeepPrice.Name = "ChkKeepPrice"
        Me.ChkKeepPrice.Size = New System.Drawing.Size(15, 14)
        Me.ChkKeepPrice.TabIndex = 74
        Me.ChkKeepPrice.Tag = "ui"
        Me.ChkKeepPrice.UseVisualStyleBackColor = False
        '
        'KeepPrice4
        '
        Me.KeepPrice4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.KeepPrice4.Enabled = False
        Me.KeepPrice4.Location = New System.Drawing.Point(612, 115)
        Me.KeepPrice4.Name = "KeepPrice4"
        Me.KeepPrice4.Size = New System.Drawing.Size(23, 21)
        Me.KeepPrice4.TabIndex = 75
        Me.KeepPrice4.Tag = "ui"
        Me.KeepPrice4.Visible = False
        '
        'KeepPrice3
        '
        Me.KeepPrice3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.KeepPrice3.Enabled = False
        Me.KeepPrice3.Location = New System.Drawing.Point(644, 115)
        Me.KeepPrice3.Name = "KeepPrice3"
        Me.KeepPrice3.Size = New System.Drawing.Size(22, 21)
        Me.KeepPrice3.TabIndex = 76
        Me.KeepPrice3.Tag = "ui"
        Me.KeepPrice3.Visible = False
        '
        'KeepPrice2
        '
        Me.KeepPrice2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.KeepPrice2.Enabled = False
        Me.KeepPrice2.Location = New System.Drawing.Point(678, 115)
        Me.KeepPrice2.Name = "KeepPrice2"
        Me.KeepPrice2.Size = New System.Drawing.Size(20, 21)
        Me.KeepPrice2.TabIndex = 77
        Me.KeepPrice2.Tag = "ui"
        Me.KeepPrice2.Visible = False
        '
        'KeepPrice1
        '
        Me.KeepPrice1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.KeepPrice1.Enabled = False
        Me.KeepPrice1.Location = New System.Drawing.Point(707, 115)
        Me.KeepPrice1.Name = "KeepPrice1"
        Me.KeepPrice1.Size = New System.Drawing.Size(21, 21)
        Me.KeepPrice1.TabIndex = 78
        Me.KeepPrice1.Tag = "ui"
        Me.KeepPrice1.Visible = False
        '
        'KeepPrice0
        '
        Me.KeepPrice0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.KeepPrice0.Enabled = False
        Me.KeepPrice0.Location = New System.Drawing.Point(734, 115)
        Me.KeepPrice0.Name = "KeepPrice0"
        Me.KeepPrice0.Size = New System.Drawing.Size(20, 21)
        Me.KeepPrice0.TabIndex = 79
        Me.KeepPrice0.Tag = "ui"
        Me.KeepPrice0.Visible = False
        '
        'ProductNameInKD
        '
        Me.ProductNameInKD.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ProductNameInKD.Location = New System.Drawing.Point(127, 436)
        Me.ProductNameInKD.Name = "ProductNameInKD"
        Me.ProductNameInKD.Size = New System.Drawing.Size(94, 23)
        Me.ProductNameInKD.TabIndex = 80
        Me.ProductNameInKD.Tag = "ui"
        '
        'ProductNumber
        '
        Me.ProductNumber.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ProductNumber.Location = New System.Drawing.Point(785, 108)
        Me.ProductNumber.Name = "ProductNumber"
        Me.ProductNumber.Size = New System.Drawing.Size(50, 23)
        Me.ProductNumber.TabIndex = 81
        Me.ProductNumber.Tag = "ui"
        Me.ProductNumber.Visible = False
        '
        'SendTime0
        '
        Me.SendTime0.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SendTime0.Location = New System.Drawing.Point(260, 476)
        Me.SendTime0.Name = "SendTime0"
        Me.SendTime0.Size = New System.Drawing.Size(18, 20)
        Me.SendTime0.TabIndex = 82
        Me.SendTime0.Tag = "ui"
        '
        'SendTime1
        '
        Me.SendTime1.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SendTime1.Location = New System.Drawing.Point(288, 476)
        Me.SendTime1.Name = "SendTime1"
        Me.SendTime1.Size = New System.Drawing.Size(18, 20)
        Me.SendTime1.TabIndex = 83
        Me.SendTime1.Tag = "ui"
        '
        'SendTime2
        '
        Me.SendTime2.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SendTime2.Location = New System.Drawing.Point(312, 476)
        Me.SendTime2.Name = "SendTime2"
        Me.SendTime2.Size = New System.Drawing.Size(18, 20)
        Me.SendTime2.TabIndex = 84
        Me.SendTime2.Tag = "ui"
        '
        'SendTime3
        '
        Me.SendTime3.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SendTime3.Location = New System.Drawing.Point(336, 476)
        Me.SendTime3.Name = "SendTime3"
        Me.SendTime3.Size = New System.Drawing.Size(18, 20)
        Me.SendTime3.TabIndex = 85
        Me.SendTime3.Tag = "ui"
        '
        'KDNumber
        '
        Me.KDNumber.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.KDNumber.Location = New System.Drawing.Point(358, 500)
        Me.KDNumber.Name = "KDNumber"
        Me.KDNumber.Size = New System.Drawing.Size(210, 23)
        Me.KDNumber.TabIndex = 86
        Me.KDNumber.Tag = "ui"
        '
        'ChkPayAfterReceive
        '
        Me.ChkPayAfterReceive.AutoSize = True
        Me.ChkPayAfterReceive.BackColor = System.Drawing.Color.White
        Me.ChkPayAfterReceive.Location = New System.Drawing.Point(383, 130)
        Me.ChkPayAfterReceive.Name = "ChkPayAfterReceive"
        Me.ChkPayAfterReceive.Size = New System.Drawing.Size(15, 14)
        Me.ChkPayAfterReceive.TabIndex = 88
        Me.ChkPayAfterReceive.Tag = "ui"
        Me.ChkPayAfterReceive.UseVisualStyleBackColor = False
        Me.ChkPayAfterReceive.Visible = False
        '
        'ChkPayBySender
        '
        Me.ChkPayBySender.AutoSize = True
        Me.ChkPayBySender.BackColor = System.Drawing.Color.White
        Me.ChkPayBySender.Location = New System.Drawing.Point(409, 128)
        Me.ChkPayBySender.Name = "ChkPayBySender"
        Me.ChkPayBySender.Size = New System.Drawing.Size(15, 14)
        Me.ChkPayBySender.TabIndex = 89
        Me.ChkPayBySender.Tag = "ui"
        Me.ChkPayBySender.UseVisualStyleBackColor = False
        Me.ChkPayBySender.Visible = False
        '
        'ChkPayByReceiver
        '
        Me.ChkPayByReceiver.AutoSize = True
        Me.ChkPayByReceiver.BackColor = System.Drawing.Color.White
        Me.ChkPayByReceiver.Location = New System.Drawing.Point(439, 130)
        Me.ChkPayByReceiver.Name = "ChkPayByReceiver"
        Me.ChkPayByReceiver.Size = New System.Drawing.Size(15, 14)
        Me.ChkPayByReceiver.TabIndex = 90
        Me.ChkPayByReceiver.Tag = "ui"
        Me.ChkPayByReceiver.UseVisualStyleBackColor = False
        Me.ChkPayByReceiver.Visible = False
        '
        'AfterReceivePrice
        '
        Me.AfterReceivePrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AfterReceivePrice.Enabled = False
        Me.AfterReceivePrice.Location = New System.Drawing.Point(460, 110)
        Me.AfterReceivePrice.Name = "AfterReceivePrice"
        Me.AfterReceivePrice.Size = New System.Drawing.Size(129, 21)
        Me.AfterReceivePrice.TabIndex = 91
        Me.AfterReceivePrice.Tag = "ui"
        Me.AfterReceivePrice.Visible = False
        '
        'AssertValue
        '
        Me.AssertValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AssertValue.Enabled = False
        Me.AssertValue.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.AssertValue.Location = New System.Drawing.Point(266, 81)
        Me.AssertValue.Name = "AssertValue"
        Me.AssertValue.Size = New System.Drawing.Size(111, 23)
        Me.AssertValue.TabIndex = 92
        Me.AssertValue.Tag = "ui"
        Me.AssertValue.Visible = False
        '
        'Remark
        '
        Me.Remark.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Remark.Location = New System.Drawing.Point(413, 467)
        Me.Remark.Multiline = True
        Me.Remark.Name = "Remark"
        Me.Remark.Size = New System.Drawing.Size(155, 23)
        Me.Remark.TabIndex = 93
        Me.Remark.Tag = "ui"
        '
        'FromAddr2
        '
        Me.FromAddr2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromAddr2.Location = New System.Drawing.Point(612, 83)
        Me.FromAddr2.Name = "FromAddr2"
        Me.FromAddr2.Size = New System.Drawing.Size(54, 26)
        Me.FromAddr2.TabIndex = 94
        Me.FromAddr2.Tag = "ui"
        Me.FromAddr2.Visible = False
        '
        'FromAddr3
        '
        Me.FromAddr3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromAddr3.Location = New System.Drawing.Point(675, 83)
        Me.FromAddr3.Name = "FromAddr3"
        Me.FromAddr3.Size = New System.Drawing.Size(51, 26)
        Me.FromAddr3.TabIndex = 95
        Me.FromAddr3.Tag = "ui"
        Me.FromAddr3.Visible = False
        '
        'ToAddr2
        '
        Me.ToAddr2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToAddr2.Location = New System.Drawing.Point(612, 44)
        Me.ToAddr2.Name = "ToAddr2"
        Me.ToAddr2.Size = New System.Drawing.Size(57, 26)
        Me.ToAddr2.TabIndex = 96
        Me.ToAddr2.Tag = "ui"
        Me.ToAddr2.Visible = False
        '
        'ToAddr3
        '
        Me.ToAddr3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToAddr3.Location = New System.Drawing.Point(675, 43)
        Me.ToAddr3.Name = "ToAddr3"
        Me.ToAddr3.Size = New System.Drawing.Size(45, 26)
        Me.ToAddr3.TabIndex = 97
        Me.ToAddr3.Tag = "ui"
        Me.ToAddr3.Visible = False
        '
        'LblToCity
        '
        Me.LblToCity.AutoSize = True
        Me.LblToCity.BackColor = System.Drawing.Color.White
        Me.LblToCity.Font = New System.Drawing.Font("宋体", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblToCity.Location = New System.Drawing.Point(735, 43)
        Me.LblToCity.Name = "LblToCity"
        Me.LblToCity.Size = New System.Drawing.Size(120, 27)
        Me.LblToCity.TabIndex = 98
        Me.LblToCity.Tag = "ui"
        Me.LblToCity.Text = "到达城市"
        Me.LblToCity.Visible = False
        '
        'ChkIsExpress
        '
        Me.ChkIsExpress.AutoSize = True
        Me.ChkIsExpress.BackColor = System.Drawing.Color.White
        Me.ChkIsExpress.Location = New System.Drawing.Point(409, 110)
        Me.ChkIsExpress.Name = "ChkIsExpress"
        Me.ChkIsExpress.Size = New System.Drawing.Size(15, 14)
        Me.ChkIsExpress.TabIndex = 99
        Me.ChkIsExpress.Tag = "ui"
        Me.ChkIsExpress.UseVisualStyleBackColor = False
        Me.ChkIsExpress.Visible = False
        '
        'FromPostCode0
        '
        Me.FromPostCode0.Location = New System.Drawing.Point(37, 83)
        Me.FromPostCode0.Name = "FromPostCode0"
        Me.FromPostCode0.Size = New System.Drawing.Size(16, 21)
        Me.FromPostCode0.TabIndex = 100
        Me.FromPostCode0.Tag = "ui"
        Me.FromPostCode0.Visible = False
        '
        'FromPostCode1
        '
        Me.FromPostCode1.Location = New System.Drawing.Point(52, 83)
        Me.FromPostCode1.Name = "FromPostCode1"
        Me.FromPostCode1.Size = New System.Drawing.Size(16, 21)
        Me.FromPostCode1.TabIndex = 101
        Me.FromPostCode1.Tag = "ui"
        Me.FromPostCode1.Visible = False
        '
        'FromPostCode2
        '
        Me.FromPostCode2.Location = New System.Drawing.Point(67, 83)
        Me.FromPostCode2.Name = "FromPostCode2"
        Me.FromPostCode2.Size = New System.Drawing.Size(16, 21)
        Me.FromPostCode2.TabIndex = 102
        Me.FromPostCode2.Tag = "ui"
        Me.FromPostCode2.Visible = False
        '
        'FromPostCode3
        '
        Me.FromPostCode3.Location = New System.Drawing.Point(82, 83)
        Me.FromPostCode3.Name = "FromPostCode3"
        Me.FromPostCode3.Size = New System.Drawing.Size(16, 21)
        Me.FromPostCode3.TabIndex = 103
        Me.FromPostCode3.Tag = "ui"
        Me.FromPostCode3.Visible = False
        '
        'FromPostCode4
        '
        Me.FromPostCode4.Location = New System.Drawing.Point(97, 83)
        Me.FromPostCode4.Name = "FromPostCode4"
        Me.FromPostCode4.Size = New System.Drawing.Size(16, 21)
        Me.FromPostCode4.TabIndex = 104
        Me.FromPostCode4.Tag = "ui"
        Me.FromPostCode4.Visible = False
        '
        'FromPostCode5
        '
        Me.FromPostCode5.Location = New System.Drawing.Point(112, 83)
        Me.FromPostCode5.Name = "FromPostCode5"
        Me.FromPostCode5.Size = New System.Drawing.Size(16, 21)
        Me.FromPostCode5.TabIndex = 105
        Me.FromPostCode5.Tag = "ui"
        Me.FromPostCode5.Visible = False
        '
        'ToPostCode5
        '
        Me.ToPostCode5.Location = New System.Drawing.Point(127, 110)
        Me.ToPostCode5.Name = "ToPostCode5"
        Me.ToPostCode5.Size = New System.Drawing.Size(16, 21)
        Me.ToPostCode5.TabIndex = 111
        Me.ToPostCode5.Tag = "ui"
        Me.ToPostCode5.Visible = False
        '
        'ToPostCode4
        '
        Me.ToPostCode4.Location = New System.Drawing.Point(112, 110)
        Me.ToPostCode4.Name = "ToPostCode4"
        Me.ToPostCode4.Size = New System.Drawing.Size(16, 21)
        Me.ToPostCode4.TabIndex = 110
        Me.ToPostCode4.Tag = "ui"
        Me.ToPostCode4.Visible = False
        '
        'ToPostCode3
        '
        Me.ToPostCode3.Location = New System.Drawing.Point(97, 110)
        Me.ToPostCode3.Name = "ToPostCode3"
        Me.ToPostCode3.Size = New System.Drawing.Size(16, 21)
        Me.ToPostCode3.TabIndex = 109
        Me.ToPostCode3.Tag = "ui"
        Me.ToPostCode3.Visible = False
        '
        'ToPostCode2
        '
        Me.ToPostCode2.Location = New System.Drawing.Point(82, 110)
        Me.ToPostCode2.Name = "ToPostCode2"
        Me.ToPostCode2.Size = New System.Drawing.Size(16, 21)
        Me.ToPostCode2.TabIndex = 108
        Me.ToPostCode2.Tag = "ui"
        Me.ToPostCode2.Visible = False
        '
        'ToPostCode1
        '
        Me.ToPostCode1.Location = New System.Drawing.Point(67, 110)
        Me.ToPostCode1.Name = "ToPostCode1"
        Me.ToPostCode1.Size = New System.Drawing.Size(16, 21)
        Me.ToPostCode1.TabIndex = 107
        Me.ToPostCode1.Tag = "ui"
        Me.ToPostCode1.Visible = False
        '
        'ToPostCode0
        '
        Me.ToPostCode0.Location = New System.Drawing.Point(52, 110)
        Me.ToPostCode0.Name = "ToPostCode0"
        Me.ToPostCode0.Size = New System.Drawing.Size(16, 21)
        Me.ToPostCode0.TabIndex = 106
        Me.ToPostCode0.Tag = "ui"
        Me.ToPostCode0.Visible = False
        '
        'LblSendTime1
        '
        Me.LblSendTime1.AutoSize = True
        Me.LblSendTime1.BackColor = System.Drawing.Color.White
        Me.LblSendTime1.Location = New System.Drawing.Point(424, 43)
        Me.LblSendTime1.Name = "LblSendTime1"
        Me.LblSendTime1.Size = New System.Drawing.Size(11, 12)
        Me.LblSendTime1.TabIndex = 114
        Me.LblSendTime1.Tag = "ui"
        Me.LblSendTime1.Text = "/"
        Me.LblSendTime1.Visible = False
        '
        'LblSendTime2
        '
        Me.LblSendTime2.AutoSize = True
        Me.LblSendTime2.BackColor = System.Drawing.Color.White
        Me.LblSendTime2.Location = New System.Drawing.Point(443, 43)
        Me.LblSendTime2.Name = "LblSendTime2"
        Me.LblSendTime2.Size = New System.Drawing.Size(11, 12)
        Me.LblSendTime2.TabIndex = 115
        Me.LblSendTime2.Tag = "ui"
        Me.LblSendTime2.Text = "-"
        Me.LblSendTime2.Visible = False
        '
        'LblCityToCity
        '
        Me.LblCityToCity.AutoSize = True
        Me.LblCityToCity.BackColor = System.Drawing.Color.White
        Me.LblCityToCity.Location = New System.Drawing.Point(551, 43)
        Me.LblCityToCity.Name = "LblCityToCity"
        Me.LblCityToCity.Size = New System.Drawing.Size(17, 12)
        Me.LblCityToCity.TabIndex = 116
        Me.LblCityToCity.Tag = "ui"
        Me.LblCityToCity.Text = "至"
        Me.LblCityToCity.Visible = False
        '
        'FromAddr4
        '
        Me.FromAddr4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromAddr4.Location = New System.Drawing.Point(52, 43)
        Me.FromAddr4.Name = "FromAddr4"
        Me.FromAddr4.Size = New System.Drawing.Size(67, 26)
        Me.FromAddr4.TabIndex = 117
        Me.FromAddr4.Tag = "ui"
        Me.FromAddr4.Visible = False
        '
        'ToAddr4
        '
        Me.ToAddr4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToAddr4.Location = New System.Drawing.Point(198, 43)
        Me.ToAddr4.Name = "ToAddr4"
        Me.ToAddr4.Size = New System.Drawing.Size(64, 26)
        Me.ToAddr4.TabIndex = 118
        Me.ToAddr4.Tag = "ui"
        Me.ToAddr4.Visible = False
        '
        'LblProductNameToNumber
        '
        Me.LblProductNameToNumber.AutoSize = True
        Me.LblProductNameToNumber.BackColor = System.Drawing.Color.White
        Me.LblProductNameToNumber.Location = New System.Drawing.Point(487, 43)
        Me.LblProductNameToNumber.Name = "LblProductNameToNumber"
        Me.LblProductNameToNumber.Size = New System.Drawing.Size(11, 12)
        Me.LblProductNameToNumber.TabIndex = 119
        Me.LblProductNameToNumber.Tag = "ui"
        Me.LblProductNameToNumber.Text = "*"
        Me.LblProductNameToNumber.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'FrameFastInputKeepPrice
        '
        Me.FrameFastInputKeepPrice.Controls.Add(Me.CmdCloseFastInputKeepPrice)
        Me.FrameFastInputKeepPrice.Controls.Add(Me.CmdSaveFastInputKeepPrice)
        Me.FrameFastInputKeepPrice.Controls.Add(Me.FastInputKeepPrice)
        Me.FrameFastInputKeepPrice.Controls.Add(Me.LblFastInputKeepPrice)
        Me.FrameFastInputKeepPrice.Location = New System.Drawing.Point(694, 572)
        Me.FrameFastInputKeepPrice.Name = "FrameFastInputKeepPrice"
        Me.FrameFastInputKeepPrice.Size = New System.Drawing.Size(185, 91)
        Me.FrameFastInputKeepPrice.TabIndex = 120
        Me.FrameFastInputKeepPrice.TabStop = False
        Me.FrameFastInputKeepPrice.Text = "快速输入保价金额"
        Me.FrameFastInputKeepPrice.Visible = False
        '
        'CmdCloseFastInputKeepPrice
        '
        Me.CmdCloseFastInputKeepPrice.Location = New System.Drawing.Point(101, 48)
        Me.CmdCloseFastInputKeepPrice.Name = "CmdCloseFastInputKeepPrice"
        Me.CmdCloseFastInputKeepPrice.Size = New System.Drawing.Size(71, 32)
        Me.CmdCloseFastInputKeepPrice.TabIndex = 3
        Me.CmdCloseFastInputKeepPrice.Text = "关闭(&C)"
        Me.CmdCloseFastInputKeepPrice.UseVisualStyleBackColor = True
        '
        'CmdSaveFastInputKeepPrice
        '
        Me.CmdSaveFastInputKeepPrice.Location = New System.Drawing.Point(13, 48)
        Me.CmdSaveFastInputKeepPrice.Name = "CmdSaveFastInputKeepPrice"
        Me.CmdSaveFastInputKeepPrice.Size = New System.Drawing.Size(71, 32)
        Me.CmdSaveFastInputKeepPrice.TabIndex = 2
        Me.CmdSaveFastInputKeepPrice.Text = "确认(&O)"
        Me.CmdSaveFastInputKeepPrice.UseVisualStyleBackColor = True
        '
        'FastInputKeepPrice
        '
        Me.FastInputKeepPrice.Location = New System.Drawing.Point(77, 21)
        Me.FastInputKeepPrice.Name = "FastInputKeepPrice"
        Me.FastInputKeepPrice.Size = New System.Drawing.Size(102, 21)
        Me.FastInputKeepPrice.TabIndex = 1
        '
        'LblFastInputKeepPrice
        '
        Me.LblFastInputKeepPrice.AutoSize = True
        Me.LblFastInputKeepPrice.Location = New System.Drawing.Point(11, 24)
        Me.LblFastInputKeepPrice.Name = "LblFastInputKeepPrice"
        Me.LblFastInputKeepPrice.Size = New System.Drawing.Size(65, 12)
        Me.LblFastInputKeepPrice.TabIndex = 0
        Me.LblFastInputKeepPrice.Text = "金额小写："
        '
        'DataGrid1
        '
        Me.DataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.编号, Me.姓名, Me.城市, Me.单位名称, Me.寄件地址, Me.联系电话1, Me.联系电话2})
        Me.DataGrid1.Location = New System.Drawing.Point(8, 620)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersWidth = 30
        Me.DataGrid1.RowTemplate.Height = 20
        Me.DataGrid1.Size = New System.Drawing.Size(680, 119)
        Me.DataGrid1.TabIndex = 121
        Me.DataGrid1.Visible = False
        '
        '编号
        '
        Me.编号.FillWeight = 60.0!
        Me.编号.HeaderText = "编号"
        Me.编号.Name = "编号"
        Me.编号.Width = 60
        '
        '姓名
        '
        Me.姓名.FillWeight = 90.0!
        Me.姓名.HeaderText = "姓名"
        Me.姓名.Name = "姓名"
        Me.姓名.Width = 90
        '
        '城市
        '
        Me.城市.FillWeight = 80.0!
        Me.城市.HeaderText = "城市"
        Me.城市.Name = "城市"
        Me.城市.Width = 80
        '
        '单位名称
        '
        Me.单位名称.HeaderText = "单位名称"
        Me.单位名称.Name = "单位名称"
        '
        '寄件地址
        '
        Me.寄件地址.HeaderText = "详细地址"
        Me.寄件地址.Name = "寄件地址"
        '
        '联系电话1
        '
        Me.联系电话1.HeaderText = "联系电话1"
        Me.联系电话1.Name = "联系电话1"
        '
        '联系电话2
        '
        Me.联系电话2.HeaderText = "联系电话2"
        Me.联系电话2.Name = "联系电话2"
        '
        'DataGrid2
        '
        Me.DataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.快递单号, Me.快递公司, Me.年, Me.月, Me.日, Me.时, Me.寄件人姓名, Me.始发地, Me.单位名称_寄件人, Me.DataGridViewTextBoxColumn1, Me.联系电话1_寄件人, Me.联系电话2_寄件人, Me.收件人姓名, Me.目的地, Me.单位名称_收件人, Me.收件地址, Me.联系电话1_收件人, Me.联系电话2_收件人, Me.内件属性, Me.内件品名, Me.内件数量, Me.加急, Me.保价, Me.保价金额, Me.禁寄品, Me.代收货款, Me.代收金额, Me.付款方式, Me.备注})
        Me.DataGrid2.Location = New System.Drawing.Point(694, 669)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.RowHeadersWidth = 30
        Me.DataGrid2.RowTemplate.Height = 20
        Me.DataGrid2.Size = New System.Drawing.Size(853, 117)
        Me.DataGrid2.TabIndex = 122
        Me.DataGrid2.Visible = False
        '
        '快递单号
        '
        Me.快递单号.HeaderText = "快递单号"
        Me.快递单号.Name = "快递单号"
        '
        '快递公司
        '
        Me.快递公司.HeaderText = "快递公司"
        Me.快递公司.Name = "快递公司"
        '
        '年
        '
        Me.年.HeaderText = "年"
        Me.年.Name = "年"
        Me.年.Width = 50
        '
        '月
        '
        Me.月.HeaderText = "月"
        Me.月.Name = "月"
        Me.月.Width = 50
        '
        '日
        '
        Me.日.HeaderText = "日"
        Me.日.Name = "日"
        Me.日.Width = 50
        '
        '时
        '
        Me.时.HeaderText = "时"
        Me.时.Name = "时"
        Me.时.Width = 50
        '
        '寄件人姓名
        '
        Me.寄件人姓名.HeaderText = "寄件人姓名"
        Me.寄件人姓名.Name = "寄件人姓名"
        '
        '始发地
        '
        Me.始发地.HeaderText = "始发地"
        Me.始发地.Name = "始发地"
        '
        '单位名称_寄件人
        '
        Me.单位名称_寄件人.HeaderText = "单位名称_寄件人"
        Me.单位名称_寄件人.Name = "单位名称_寄件人"
        Me.单位名称_寄件人.Width = 150
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "寄件地址"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        '联系电话1_寄件人
        '
        Me.联系电话1_寄件人.HeaderText = "联系电话1_寄件人"
        Me.联系电话1_寄件人.Name = "联系电话1_寄件人"
        Me.联系电话1_寄件人.Width = 150
        '
        '联系电话2_寄件人
        '
        Me.联系电话2_寄件人.HeaderText = "联系电话2_寄件人"
        Me.联系电话2_寄件人.Name = "联系电话2_寄件人"
        Me.联系电话2_寄件人.Width = 150
        '
        '收件人姓名
        '
        Me.收件人姓名.HeaderText = "收件人姓名"
        Me.收件人姓名.Name = "收件人姓名"
        '
        '目的地
        '
        Me.目的地.HeaderText = "目的地"
        Me.目的地.Name = "目的地"
        '
        '单位名称_收件人
        '
        Me.单位名称_收件人.HeaderText = "单位名称_收件人"
        Me.单位名称_收件人.Name = "单位名称_收件人"
        Me.单位名称_收件人.Width = 150
        '
        '收件地址
        '
        Me.收件地址.HeaderText = "收件地址"
        Me.收件地址.Name = "收件地址"
        '
        '联系电话1_收件人
        '
        Me.联系电话1_收件人.HeaderText = "联系电话1_收件人"
        Me.联系电话1_收件人.Name = "联系电话1_收件人"
        Me.联系电话1_收件人.Width = 150
        '
        '联系电话2_收件人
        '
        Me.联系电话2_收件人.HeaderText = "联系电话2_收件人"
        Me.联系电话2_收件人.Name = "联系电话2_收件人"
        Me.联系电话2_收件人.Width = 150
        '
        '内件属性
        '
        Me.内件属性.HeaderText = "内件属性"
        Me.内件属性.Name = "内件属性"
        '
        '内件品名
        '
        Me.内件品名.HeaderText = "内件品名"
        Me.内件品名.Name = "内件品名"
        '
        '内件数量
        '
        Me.内件数量.HeaderText = "内件数量"
        Me.内件数量.Name = "内件数量"
        '
        '加急
        '
        Me.加急.HeaderText = "加急"
        Me.加急.Name = "加急"
        '
        '保价
        '
        Me.保价.HeaderText = "保价"
        Me.保价.Name = "保价"
        '
        '保价金额
        '
        Me.保价金额.HeaderText = "保价金额"
        Me.保价金额.Name = "保价金额"
        '
        '禁寄品
        '
        Me.禁寄品.HeaderText = "禁寄品"
        Me.禁寄品.Name = "禁寄品"
        '
        '代收货款
        '
        Me.代收货款.HeaderText = "代收货款"
        Me.代收货款.Name = "代收货款"
        '
        '代收金额
        '
        Me.代收金额.HeaderText = "代收金额"
        Me.代收金额.Name = "代收金额"
        '
        '付款方式
        '
        Me.付款方式.HeaderText = "付款方式"
        Me.付款方式.Name = "付款方式"
        '
        '备注
        '
        Me.备注.HeaderText = "备注"
        Me.备注.Name = "备注"
        '
        'txtProductInfo
        '
        Me.txtProductInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductInfo.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtProductInfo.Location = New System.Drawing.Point(179, 597)
        Me.txtProductInfo.Multiline = True
        Me.txtProductInfo.Name = "txtProductInfo"
        Me.txtProductInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProductInfo.Size = New System.Drawing.Size(500, 200)
        Me.txtProductInfo.TabIndex = 123
        Me.txtProductInfo.Tag = ""
        Me.txtProductInfo.Visible = False
        '
        'FromACNumber
        '
        Me.FromACNumber.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FromACNumber.Location = New System.Drawing.Point(154, 81)
        Me.FromACNumber.Name = "FromACNumber"
        Me.FromACNumber.Size = New System.Drawing.Size(99, 23)
        Me.FromACNumber.TabIndex = 124
        Me.FromACNumber.Tag = "ui"
        Me.FromACNumber.Visible = False
        '
        'ChkMSG
        '
        Me.ChkMSG.AutoSize = True
        Me.ChkMSG.BackColor = System.Drawing.Color.White
        Me.ChkMSG.Location = New System.Drawing.Point(812, 83)
        Me.ChkMSG.Name = "ChkMSG"
        Me.ChkMSG.Size = New System.Drawing.Size(15, 14)
        Me.ChkMSG.TabIndex = 125
        Me.ChkMSG.Tag = "ui"
        Me.ChkMSG.UseVisualStyleBackColor = False
        Me.ChkMSG.Visible = False
        '
        'PayOfKD
        '
        Me.PayOfKD.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PayOfKD.Location = New System.Drawing.Point(678, 398)
        Me.PayOfKD.Name = "PayOfKD"
        Me.PayOfKD.Size = New System.Drawing.Size(76, 21)
        Me.PayOfKD.TabIndex = 126
        Me.PayOfKD.Tag = "ui"
        '
        'LblFromName
        '
        Me.LblFromName.AutoSize = True
        Me.LblFromName.BackColor = System.Drawing.Color.White
        Me.LblFromName.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblFromName.Location = New System.Drawing.Point(133, 474)
        Me.LblFromName.Name = "LblFromName"
        Me.LblFromName.Size = New System.Drawing.Size(88, 16)
        Me.LblFromName.TabIndex = 127
        Me.LblFromName.Tag = "ui"
        Me.LblFromName.Text = "寄件人签名"
        '
        'ChkSameDay
        '
        Me.ChkSameDay.AutoSize = True
        Me.ChkSameDay.BackColor = System.Drawing.Color.White
        Me.ChkSameDay.Location = New System.Drawing.Point(833, 83)
        Me.ChkSameDay.Name = "ChkSameDay"
        Me.ChkSameDay.Size = New System.Drawing.Size(15, 14)
        Me.ChkSameDay.TabIndex = 128
        Me.ChkSameDay.Tag = "ui"
        Me.ChkSameDay.UseVisualStyleBackColor = False
        Me.ChkSameDay.Visible = False
        '
        'ChkNormal
        '
        Me.ChkNormal.AutoSize = True
        Me.ChkNormal.BackColor = System.Drawing.Color.White
        Me.ChkNormal.Location = New System.Drawing.Point(384, 110)
        Me.ChkNormal.Name = "ChkNormal"
        Me.ChkNormal.Size = New System.Drawing.Size(15, 14)
        Me.ChkNormal.TabIndex = 129
        Me.ChkNormal.Tag = "ui"
        Me.ChkNormal.UseVisualStyleBackColor = False
        Me.ChkNormal.Visible = False
        '
        'ChkLowCost
        '
        Me.ChkLowCost.AutoSize = True
        Me.ChkLowCost.BackColor = System.Drawing.Color.White
        Me.ChkLowCost.Location = New System.Drawing.Point(851, 83)
        Me.ChkLowCost.Name = "ChkLowCost"
        Me.ChkLowCost.Size = New System.Drawing.Size(15, 14)
        Me.ChkLowCost.TabIndex = 130
        Me.ChkLowCost.Tag = "ui"
        Me.ChkLowCost.UseVisualStyleBackColor = False
        Me.ChkLowCost.Visible = False
        '
        'ChkFragile
        '
        Me.ChkFragile.AutoSize = True
        Me.ChkFragile.BackColor = System.Drawing.Color.White
        Me.ChkFragile.Location = New System.Drawing.Point(439, 90)
        Me.ChkFragile.Name = "ChkFragile"
        Me.ChkFragile.Size = New System.Drawing.Size(15, 14)
        Me.ChkFragile.TabIndex = 131
        Me.ChkFragile.Tag = "ui"
        Me.ChkFragile.UseVisualStyleBackColor = False
        Me.ChkFragile.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(8, 572)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(165, 62)
        Me.ListBox1.TabIndex = 132
        Me.ListBox1.Visible = False
        '
        'Weight
        '
        Me.Weight.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Weight.Location = New System.Drawing.Point(612, 357)
        Me.Weight.Name = "Weight"
        Me.Weight.Size = New System.Drawing.Size(36, 23)
        Me.Weight.TabIndex = 133
        Me.Weight.Tag = "ui"
        '
        'ChkPayByCash
        '
        Me.ChkPayByCash.AutoSize = True
        Me.ChkPayByCash.BackColor = System.Drawing.Color.White
        Me.ChkPayByCash.Location = New System.Drawing.Point(641, 321)
        Me.ChkPayByCash.Name = "ChkPayByCash"
        Me.ChkPayByCash.Size = New System.Drawing.Size(15, 14)
        Me.ChkPayByCash.TabIndex = 134
        Me.ChkPayByCash.Tag = "ui"
        Me.ChkPayByCash.UseVisualStyleBackColor = False
        '
        'ChkPayByCycle
        '
        Me.ChkPayByCycle.AutoSize = True
        Me.ChkPayByCycle.BackColor = System.Drawing.Color.White
        Me.ChkPayByCycle.Location = New System.Drawing.Point(683, 321)
        Me.ChkPayByCycle.Name = "ChkPayByCycle"
        Me.ChkPayByCycle.Size = New System.Drawing.Size(15, 14)
        Me.ChkPayByCycle.TabIndex = 135
        Me.ChkPayByCycle.Tag = "ui"
        Me.ChkPayByCycle.UseVisualStyleBackColor = False
        '
        'SendTime4
        '
        Me.SendTime4.Font = New System.Drawing.Font("宋体", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SendTime4.Location = New System.Drawing.Point(347, 48)
        Me.SendTime4.Name = "SendTime4"
        Me.SendTime4.Size = New System.Drawing.Size(18, 20)
        Me.SendTime4.TabIndex = 136
        Me.SendTime4.Tag = "ui"
        Me.SendTime4.Visible = False
        '
        'LblSendTime0
        '
        Me.LblSendTime0.AutoSize = True
        Me.LblSendTime0.BackColor = System.Drawing.Color.White
        Me.LblSendTime0.Image = CType(resources.GetObject("LblSendTime0.Image"), System.Drawing.Image)
        Me.LblSendTime0.Location = New System.Drawing.Point(407, 43)
        Me.LblSendTime0.Name = "LblSendTime0"
        Me.LblSendTime0.Size = New System.Drawing.Size(11, 12)
        Me.LblSendTime0.TabIndex = 113
        Me.LblSendTime0.Tag = "ui"
        Me.LblSendTime0.Text = "/"
        Me.LblSendTime0.Visible = False
        '
        'PicSerach
        '
        Me.PicSerach.BackColor = System.Drawing.Color.White
        Me.PicSerach.Image = My.Resources.Resources.picserach
        Me.PicSerach.Location = New System.Drawing.Point(585, 510)
        Me.PicSerach.Name = "PicSerach"
        Me.PicSerach.Size = New System.Drawing.Size(13, 13)
        Me.PicSerach.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSerach.TabIndex = 87
        Me.PicSerach.TabStop = False
        Me.PicSerach.Tag = "ui"
        '
        'CmdAboutPelnotra
        '
        Me.CmdAboutPelnotra.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAboutPelnotra.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAboutPelnotra.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdAboutPelnotra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAboutPelnotra.Image = CType(resources.GetObject("CmdAboutPelnotra.Image"), System.Drawing.Image)
        Me.CmdAboutPelnotra.Location = New System.Drawing.Point(700, 635)
        Me.CmdAboutPelnotra.Name = "CmdAboutPelnotra"
        Me.CmdAboutPelnotra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAboutPelnotra.Size = New System.Drawing.Size(89, 68)
        Me.CmdAboutPelnotra.TabIndex = 54
        Me.CmdAboutPelnotra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAboutPelnotra.UseVisualStyleBackColor = False
        '
        'CmdReceiverManage
        '
        Me.CmdReceiverManage.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReceiverManage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdReceiverManage.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdReceiverManage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReceiverManage.Image = CType(resources.GetObject("CmdReceiverManage.Image"), System.Drawing.Image)
        Me.CmdReceiverManage.Location = New System.Drawing.Point(170, 675)
        Me.CmdReceiverManage.Name = "CmdReceiverManage"
        Me.CmdReceiverManage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdReceiverManage.Size = New System.Drawing.Size(89, 28)
        Me.CmdReceiverManage.TabIndex = 49
        Me.CmdReceiverManage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReceiverManage.UseVisualStyleBackColor = False
        '
        'CmdSenderManage
        '
        Me.CmdSenderManage.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSenderManage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSenderManage.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdSenderManage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSenderManage.Image = CType(resources.GetObject("CmdSenderManage.Image"), System.Drawing.Image)
        Me.CmdSenderManage.Location = New System.Drawing.Point(64, 675)
        Me.CmdSenderManage.Name = "CmdSenderManage"
        Me.CmdSenderManage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSenderManage.Size = New System.Drawing.Size(89, 28)
        Me.CmdSenderManage.TabIndex = 48
        Me.CmdSenderManage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSenderManage.UseVisualStyleBackColor = False
        '
        'CmdKDManage
        '
        Me.CmdKDManage.BackColor = System.Drawing.SystemColors.Control
        Me.CmdKDManage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdKDManage.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdKDManage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdKDManage.Image = CType(resources.GetObject("CmdKDManage.Image"), System.Drawing.Image)
        Me.CmdKDManage.Location = New System.Drawing.Point(276, 675)
        Me.CmdKDManage.Name = "CmdKDManage"
        Me.CmdKDManage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdKDManage.Size = New System.Drawing.Size(89, 28)
        Me.CmdKDManage.TabIndex = 50
        Me.CmdKDManage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdKDManage.UseVisualStyleBackColor = False
        '
        'CmdSaveKD
        '
        Me.CmdSaveKD.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSaveKD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveKD.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdSaveKD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveKD.Image = CType(resources.GetObject("CmdSaveKD.Image"), System.Drawing.Image)
        Me.CmdSaveKD.Location = New System.Drawing.Point(276, 635)
        Me.CmdSaveKD.Name = "CmdSaveKD"
        Me.CmdSaveKD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveKD.Size = New System.Drawing.Size(89, 28)
        Me.CmdSaveKD.TabIndex = 47
        Me.CmdSaveKD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSaveKD.UseVisualStyleBackColor = False
        '
        'CmdSaveReceiver
        '
        Me.CmdSaveReceiver.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSaveReceiver.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveReceiver.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdSaveReceiver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveReceiver.Image = CType(resources.GetObject("CmdSaveReceiver.Image"), System.Drawing.Image)
        Me.CmdSaveReceiver.Location = New System.Drawing.Point(170, 635)
        Me.CmdSaveReceiver.Name = "CmdSaveReceiver"
        Me.CmdSaveReceiver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveReceiver.Size = New System.Drawing.Size(89, 28)
        Me.CmdSaveReceiver.TabIndex = 46
        Me.CmdSaveReceiver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSaveReceiver.UseVisualStyleBackColor = False
        '
        'CmdSaveSender
        '
        Me.CmdSaveSender.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSaveSender.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveSender.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdSaveSender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveSender.Image = CType(resources.GetObject("CmdSaveSender.Image"), System.Drawing.Image)
        Me.CmdSaveSender.Location = New System.Drawing.Point(64, 635)
        Me.CmdSaveSender.Name = "CmdSaveSender"
        Me.CmdSaveSender.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveSender.Size = New System.Drawing.Size(89, 28)
        Me.CmdSaveSender.TabIndex = 45
        Me.CmdSaveSender.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSaveSender.UseVisualStyleBackColor = False
        '
        'CmdClearAllInfo
        '
        Me.CmdClearAllInfo.BackColor = System.Drawing.SystemColors.Control
        Me.CmdClearAllInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdClearAllInfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdClearAllInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdClearAllInfo.Image = CType(resources.GetObject("CmdClearAllInfo.Image"), System.Drawing.Image)
        Me.CmdClearAllInfo.Location = New System.Drawing.Point(383, 636)
        Me.CmdClearAllInfo.Name = "CmdClearAllInfo"
        Me.CmdClearAllInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdClearAllInfo.Size = New System.Drawing.Size(89, 67)
        Me.CmdClearAllInfo.TabIndex = 51
        Me.CmdClearAllInfo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdClearAllInfo.UseVisualStyleBackColor = False
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExit.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(806, 635)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(89, 68)
        Me.CmdExit.TabIndex = 55
        Me.CmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'CmdPrintKD
        '
        Me.CmdPrintKD.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CmdPrintKD.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPrintKD.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdPrintKD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPrintKD.Image = CType(resources.GetObject("CmdPrintKD.Image"), System.Drawing.Image)
        Me.CmdPrintKD.Location = New System.Drawing.Point(489, 636)
        Me.CmdPrintKD.Name = "CmdPrintKD"
        Me.CmdPrintKD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPrintKD.Size = New System.Drawing.Size(89, 68)
        Me.CmdPrintKD.TabIndex = 52
        Me.CmdPrintKD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdPrintKD.UseVisualStyleBackColor = False
        '
        'Image1
        '
        Me.Image1.BackColor = System.Drawing.SystemColors.Control
        Me.Image1.Location = New System.Drawing.Point(9, 36)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(960, 530)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1.TabIndex = 1
        Me.Image1.TabStop = False
        Me.Image1.Tag = ""
        '
        'CmdOption
        '
        Me.CmdOption.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CmdOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOption.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOption.Image = CType(resources.GetObject("CmdOption.Image"), System.Drawing.Image)
        Me.CmdOption.Location = New System.Drawing.Point(594, 635)
        Me.CmdOption.Name = "CmdOption"
        Me.CmdOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOption.Size = New System.Drawing.Size(89, 68)
        Me.CmdOption.TabIndex = 53
        Me.CmdOption.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdOption.UseVisualStyleBackColor = False
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 713)
        Me.Controls.Add(Me.SendTime4)
        Me.Controls.Add(Me.txtProductInfo)
        Me.Controls.Add(Me.FrameFastInputKeepPrice)
        Me.Controls.Add(Me.DataGrid2)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ChkPayByCycle)
        Me.Controls.Add(Me.ChkPayByCash)
        Me.Controls.Add(Me.Weight)
        Me.Controls.Add(Me.ChkFragile)
        Me.Controls.Add(Me.ChkLowCost)
        Me.Controls.Add(Me.ChkNormal)
        Me.Controls.Add(Me.ChkSameDay)
        Me.Controls.Add(Me.LblFromName)
        Me.Controls.Add(Me.PayOfKD)
        Me.Controls.Add(Me.ChkMSG)
        Me.Controls.Add(Me.FromACNumber)
        Me.Controls.Add(Me.LblProductNameToNumber)
        Me.Controls.Add(Me.ToAddr4)
        Me.Controls.Add(Me.FromAddr4)
        Me.Controls.Add(Me.LblCityToCity)
        Me.Controls.Add(Me.LblSendTime2)
        Me.Controls.Add(Me.LblSendTime1)
        Me.Controls.Add(Me.LblSendTime0)
        Me.Controls.Add(Me.ToPostCode5)
        Me.Controls.Add(Me.ToPostCode4)
        Me.Controls.Add(Me.ToPostCode3)
        Me.Controls.Add(Me.ToPostCode2)
        Me.Controls.Add(Me.ToPostCode1)
        Me.Controls.Add(Me.ToPostCode0)
        Me.Controls.Add(Me.FromPostCode5)
        Me.Controls.Add(Me.FromPostCode4)
        Me.Controls.Add(Me.FromPostCode3)
        Me.Controls.Add(Me.FromPostCode2)
        Me.Controls.Add(Me.FromPostCode1)
        Me.Controls.Add(Me.FromPostCode0)
        Me.Controls.Add(Me.ChkIsExpress)
        Me.Controls.Add(Me.LblToCity)
        Me.Controls.Add(Me.ToAddr3)
        Me.Controls.Add(Me.ToAddr2)
        Me.Controls.Add(Me.FromAddr3)
        Me.Controls.Add(Me.FromAddr2)
        Me.Controls.Add(Me.Remark)
        Me.Controls.Add(Me.AssertValue)
        Me.Controls.Add(Me.AfterReceivePrice)
        Me.Controls.Add(Me.ChkPayByReceiver)
        Me.Controls.Add(Me.ChkPayBySender)
        Me.Controls.Add(Me.ChkPayAfterReceive)
        Me.Controls.Add(Me.PicSerach)
        Me.Controls.Add(Me.KDNumber)
        Me.Controls.Add(Me.SendTime3)
        Me.Controls.Add(Me.SendTime2)
        Me.Controls.Add(Me.SendTime1)
        Me.Controls.Add(Me.SendTime0)
        Me.Controls.Add(Me.ProductNumber)
        Me.Controls.Add(Me.ProductNameInKD)
        Me.Controls.Add(Me.KeepPrice0)
        Me.Controls.Add(Me.KeepPrice1)
        Me.Controls.Add(Me.KeepPrice2)
        Me.Controls.Add(Me.KeepPrice3)
        Me.Controls.Add(Me.KeepPrice4)
        Me.Controls.Add(Me.ChkKeepPrice)
        Me.Controls.Add(Me.ChkNotLimitPost)
        Me.Controls.Add(Me.ChkIsProduct)
        Me.Controls.Add(Me.ChkIsFile)
        Me.Controls.Add(Me.ToCall1)
        Me.Controls.Add(Me.ToCall0)
        Me.Controls.Add(Me.ToAddr1)
        Me.Controls.Add(Me.ToAddr0)
        Me.Controls.Add(Me.ToCompany)
        Me.Controls.Add(Me.ToCity)
        Me.Controls.Add(Me.ToName)
        Me.Controls.Add(Me.FromCall1)
        Me.Controls.Add(Me.FromCall0)
        Me.Controls.Add(Me.FromAddr1)
        Me.Controls.Add(Me.FromAddr0)
        Me.Controls.Add(Me.FromCompany)
        Me.Controls.Add(Me.FromCity)
        Me.Controls.Add(Me.FromName)
        Me.Controls.Add(Me.CmdAboutPelnotra)
        Me.Controls.Add(Me.CmdReceiverManage)
        Me.Controls.Add(Me.CmdSenderManage)
        Me.Controls.Add(Me.CmdKDManage)
        Me.Controls.Add(Me.CmdSaveKD)
        Me.Controls.Add(Me.CmdSaveReceiver)
        Me.Controls.Add(Me.CmdSaveSender)
        Me.Controls.Add(Me.CmdClearAllInfo)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.CmdPrintKD)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.CmdOption)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "恒远快递单打印软件"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.FrameFastInputKeepPrice.ResumeLayout(False)
        Me.FrameFastInputKeepPrice.PerformLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSerach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
