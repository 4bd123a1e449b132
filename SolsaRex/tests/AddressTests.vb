''' <summary>
''' Drives the address splitter, the address detector and the CRC-32 routine through their public
''' calls. In mode 1 a full address splits into province, city, district and street, with an empty
''' province for a municipality and an empty district when none is written. In mode 0 the first
''' three parts join into one. Either way the parts must rebuild the input character for character.
''' </summary>
Public Class AddressTests
    <Theory>
    <InlineData("浙江省杭州市西湖区文三路100号", "浙江省", "杭州市", "西湖区", "文三路100号", "杭州")>
    <InlineData("北京市朝阳区建国路1号", "", "北京市", "朝阳区", "建国路1号", "北京")>
    <InlineData("广西壮族自治区南宁市青秀区民族大道1号", "广西壮族自治区", "南宁市", "青秀区", "民族大道1号", "南宁")>
    <InlineData("浙江省杭州市文三路阳光小区1幢", "浙江省", "杭州市", "", "文三路阳光小区1幢", "杭州")>
    Public Sub SplitsTheRegionsInBothModesWithoutLosingACharacter(Full As String, Province As String, City As String, District As String, Rest As String, ToCity As String)
        Dim Addr As New SolsaRex.ClsAddrHandle
        Addr.SetFullAddr(Full)
        Addr.SetAddrMode(1)
        Assert.Equal({Province, City, District, Rest}, {Addr.GetAddr0(), Addr.GetAddr2(), Addr.GetAddr3(), Addr.GetAddr1()})
        Assert.Equal(ToCity, Addr.GetToCity())
        Addr.SetAddrMode(0)
        Assert.Equal(Province & City & District, Addr.GetAddr0())
        Assert.Equal(Full, Addr.GetAddr0() & Addr.GetAddr1())
        ' ForceReBuildAddr0 must join the three region parts exactly as mode 0 does, so both ways
        ' of building the first part agree.
        Assert.Equal(Addr.GetAddr0(), Addr.ForceReBuildAddr0(Province, City, District))
    End Sub

    <Fact>
    Public Sub TellsAnAddressFromNamesAndNumbers()
        Dim Addr As New SolsaRex.ClsAddrHandle
        Assert.Equal(1, Addr.IsAddress("浙江省杭州市西湖区文三路100号"))
        Assert.Equal(1, Addr.IsAddress("北京市朝阳区建国路1号"))
        Assert.Equal(1, Addr.IsAddress("张三；13800000000；浙江省杭州市西湖区文三路100号(310012)"))
        Assert.Equal(0, Addr.IsAddress("张三"))
        Assert.Equal(0, Addr.IsAddress("13800000000"))
        Addr.SetFullAddr("文三路100号")
        ' A street with no region in it yields no destination city.
        Assert.Equal("", Addr.GetToCity())
    End Sub

    <Fact>
    Public Sub Crc32GivesTheStandardCheckValue()
        ' Hex of the Long prints uppercase digits with no leading zeros. The expected text is
        ' eight characters long because the check value's top digit is C, not 0.
        Assert.Equal("CBF43926", Hex(New SolsaRex.clsGetCRC32().CalculateBlock(Text.Encoding.ASCII.GetBytes("123456789"))))
    End Sub
End Class
