''' <summary>
''' Fills a two-column list of courier names and their tracking home pages when the window loads,
''' and closes the window from its one button. Each row of the table becomes one list item, with the
''' name as the item text and the address as its sub-item.
''' </summary>
Public Class Form94
    '快递导航:各快递公司及其网址(与快递查询所用的首页相同).
    Private Sub Form94_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Sites(,) As String = { _
            {"申通快递", "http://www.sto.cn/"}, {"圆通快递", "http://www.yto.net.cn"}, _
            {"EMS特快专递", "http://www.ems.com.cn/mailtracking/you_jian_cha_xun.html"}, {"天天快递", "http://www.ttkdex.com"}, _
            {"中通快递", "http://www.zto.cn"}, {"汇通快运", "http://www.htky365.com"}, {"速尔物流", "http://www.sure56.com"}, _
            {"顺丰快递", "http://www.sf-express.com/cn/sc/"}, {"韵达快递", "http://www.yundaex.com/www/index.html"}, _
            {"鑫飞鸿快递", "http://www.4006688400.com/"}, {"宅急送", "http://www.zjs.com.cn/WS_Business/WS_Business_GoodsTrack.aspx?id=6"}, _
            {"全峰快递", "http://www.qfkd.com.cn:81/"}, {"CCES", "http://www.cces.com.cn/"}, {"亚风速递", "http://www.airfex.net/"}, _
            {"优速快递", "http://www.uc56.com"}, {"全一快递", "http://www.unitop-apex.com/"}}
        ' Clearing first keeps a second load from adding the sixteen rows twice.
        ListView1.Items.Clear()
        ' GetUpperBound(0) is the last row index, 15 for sixteen rows, so the loop reaches every
        ' row.
        For i As Integer = 0 To Sites.GetUpperBound(0)
            ListView1.Items.Add(New ListViewItem(New String() {Sites(i, 0), Sites(i, 1)}))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
