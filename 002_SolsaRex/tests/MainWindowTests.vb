''' <summary>The main window's jobs, through Form7 as the program joins it (opened directly, unregistered).</summary>
<Collection("UI")>
Public Class MainWindowTests
    Public Sub New()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Dim w = Ui.Main()
                   If Not w.meuSTO.Checked Then w.meuSTO.PerformClick()
                   w.meuClearAllInfo.PerformClick()
               End Sub)
    End Sub

    Private Shared ReadOnly Carriers() As String = {"meuSTO", "meuSTO2", "meuSTO3", "meuSTO4", "meuSTO5", "meuYTO", "meuYTO2", "meuYTO3", "meuYTO4", "meuEMS", "meuTTKD", "meuTTKD2", "meuZTO", "meuZTO2", "meuHTKY", "meuHTKY2", "meuSURE", "meuSURE2", "meuSFKD", "meuSFKD2", "meuYDKD", "meuYDKD2", "meuChinaPost", "meuULink", "meuZJS", "meuQFKD", "meuCCES", "meuAirfex", "meuUC56", "meuUnitop"}

    <Fact>
    Public Sub CarrierMenuLoadsEachTemplateAndTheNextStartRestoresIt()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   Dim items = Carriers.Select(Function(n) DirectCast(Ui.Field(w, "_" & n), ToolStripMenuItem)).ToList()
                   Dim templates As New HashSet(Of String)
                   For Each item In items
                       item.PerformClick()
                       Assert.True(item.Checked, item.Text)
                       Assert.Single(items.Where(Function(m) m.Checked))
                       templates.Add(Path.GetFileName(w.CurrIniFile.Replace("\", "/")))
                       Assert.True(w.KDNumber.Visible, item.Text)
                   Next
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(30, templates.Count)
                   Assert.Equal("全一快递", w.GetKDCrop())
                   Assert.Equal(26, CInt(GetSetting(SolsaRex.ModNormal.AppExeName, "Setting", "KD", "")))

                   w.meuEMS.PerformClick()
                   SaveSetting(SolsaRex.ModNormal.AppExeName, "Setting", "KD", "26")
                   Ui.Invoke(w, "Form7_Load", w, EventArgs.Empty)
                   Assert.True(w.meuUnitop.Checked)
                   Assert.False(w.meuEMS.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingTemplatesMovesTheAddressBetweenTwoAndFourBoxes()
        Ui.Run(Sub()
                   Dim w = Ui.Main()
                   w.ToAddr0.Text = "浙江省杭州市西湖区"
                   w.ToAddr1.Text = "文三路100号"
                   w.meuSTO4.PerformClick()
                   Assert.True(w.ToAddr2.Visible AndAlso w.ToAddr3.Visible)
                   Assert.Equal({"浙江省", "杭州市", "西湖区", "文三路100号"}, {w.ToAddr0.Text, w.ToAddr2.Text, w.ToAddr3.Text, w.ToAddr1.Text})
                   w.meuSTO.PerformClick()
                   Assert.False(w.ToAddr2.Visible)
                   Assert.Equal({"浙江省杭州市西湖区", "文三路100号"}, {w.ToAddr0.Text, w.ToAddr1.Text})
               End Sub)
    End Sub
End Class
