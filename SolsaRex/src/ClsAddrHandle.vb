''' <summary>
''' Splits a full address into its region parts: province (Addr0), city (Addr2), district or
''' county (Addr3) and the rest (Addr1). Mode 0 gives two parts: the region as written (Addr0) and
''' the rest (Addr1); mode 1 gives all four. No character is lost or repeated.
''' </summary>
Public Class ClsAddrHandle
    Private Shared ReadOnly Municipalities() As String = {"北京", "上海", "天津", "重庆"}
    Private Shared ReadOnly ProvinceMarks() As String = {"特别行政区", "自治区", "省"}
    Private Shared ReadOnly CityMarks() As String = {"自治州", "地区", "盟", "市"}
    Private Shared ReadOnly DistrictMarks() As String = {"自治县", "自治旗", "区", "县", "市", "旗"}

    ''' <summary>
    ''' Mode 0 makes GetAddr0 join province, city and district; any other value makes it return the
    ''' province alone.
    ''' </summary>
    Private AddrMode As Integer
    ''' <summary>
    ''' These start empty, so the getters return "" until SetFullAddr has run.
    ''' </summary>
    Private Province As String = "", City As String = "", District As String = "", Rest As String = ""

    Public Sub SetFullAddr(ByVal FullAddr As String)
        Split(FullAddr, Province, City, District, Rest)
    End Sub

    Public Sub SetAddrMode(ByVal Mode As Integer)
        AddrMode = Mode
    End Sub

    Public Function GetAddr0() As String
        If AddrMode = 0 Then Return Province & City & District
        Return Province
    End Function

    Public Function GetAddr1() As String
        Return Rest
    End Function

    Public Function GetAddr2() As String
        Return City
    End Function

    Public Function GetAddr3() As String
        Return District
    End Function

    Public Function ForceReBuildAddr0(ByVal Addr0 As String, ByVal Addr2 As String, ByVal Addr3 As String) As String
        Return Addr0 & Addr2 & Addr3
    End Function

    '文本中任一处带有省、自治区、市、区、县等地区时为地址.
    Public Function IsAddress(ByVal Text As String) As Integer
        Dim P As String = "", C As String = "", D As String = "", R As String = ""
        For Start As Integer = 0 To Len(Text) - 1
            ' Every start position is tried, so a region anywhere in the text counts; empty text
            ' skips the loop and gives 0.
            Split(Text.Substring(Start), P, C, D, R)
            If P & C & D <> "" Then Return 1
        Next
        Return 0
    End Function

    '目的地:去掉末尾"市"的城市名.
    Public Function GetToCity() As String
        If City.EndsWith("市") Then Return City.Substring(0, City.Length - 1)
        Return City
    End Function

    Private Shared Sub Split(ByVal FullAddr As String, ByRef P As String, ByRef C As String, ByRef D As String, ByRef R As String)
        ' Appending "" turns Nothing into "", so the Substring calls below never see a null
        ' string.
        R = FullAddr & ""
        P = ""
        C = ""
        For Each Name As String In Municipalities
            ' A municipality takes the city slot and leaves the province empty: "上海市X" gives C =
            ' "上海市", while "上海X" gives "上海".
            If R.StartsWith(Name) Then C = If(R.Length > 2 AndAlso R.Chars(2) = "市"c, Name & "市", Name)
        Next
        If C = "" Then
            ' Each part is cut off R before the next search, so each mark is looked for only after
            ' the previous part.
            P = TakeRegion(R, ProvinceMarks, 2, 3)
            R = R.Substring(P.Length)
            C = TakeRegion(R, CityMarks, 2, 4)
        End If
        R = R.Substring(C.Length)
        D = TakeRegion(R, DistrictMarks, 1, 4)
        R = R.Substring(D.Length)
    End Sub

    '取开头的地区名:标志前的名字不短于MinLen,不长于MaxLen(多字标志再放宽4个字),取最短者;"小区"不算地区.
    Private Shared Function TakeRegion(ByVal Text As String, ByVal Marks() As String, ByVal MinLen As Integer, ByVal MaxLen As Integer) As String
        Dim Best As String = ""
        For Each Mark As String In Marks
            ' The search starts at index MinLen, so at least MinLen characters must come before
            ' the mark.
            Dim Idx As Integer = If(Text.Length > MinLen, Text.IndexOf(Mark, MinLen, StringComparison.Ordinal), -1)
            ' With MaxLen 4, "市" may start at index 4 at most, while "自治州" may start as late as
            ' index 8.
            If Idx < 0 OrElse Idx > MaxLen + If(Mark.Length > 1, 4, 0) Then Continue For
            ' Idx is at least MinLen, which is 1 or more, so Idx - 1 is a valid index.
            If Mark = "区" AndAlso Text.Chars(Idx - 1) = "小"c Then Continue For
            ' Across all marks, the shortest matching prefix wins.
            If Best = "" OrElse Idx + Mark.Length < Best.Length Then Best = Text.Substring(0, Idx + Mark.Length)
        Next
        Return Best
    End Function
End Class
