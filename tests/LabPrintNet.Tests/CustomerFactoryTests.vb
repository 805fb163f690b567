Imports LabPrintNet

Public Class CustomerFactoryTests
    Inherits DatabaseTest

    Public Sub New()
        SqlCommandFun("INSERT INTO EL12 VALUES ('1', 'C001', 31), ('2', 'C002', 1), ('3', 'C003', 0)")
        SqlCommandFun("INSERT INTO EL12B VALUES ('1', '台北倉', '王小明', '02-1234', '台北市'), ('1', '高雄倉', '李大同', '07-5678', '高雄市'), ('1', '', '', '', '')")
        SqlCommandFun("INSERT INTO EL17 VALUES ('D1', 'A01'), ('D2', 'B01')")
        SqlCommandFun("INSERT INTO EL17A VALUES ('D1', '陳會計', NULL), ('D1', '林出納', ''), ('D1', '張離職', '20250101'), ('D2', '黃業務', NULL)")
    End Sub

    ''' <summary>
    ''' The bill month is this month up to the customer's bill day and the next one after it, and
    ''' this month when the customer has none, which the message says.
    ''' </summary>
    <Fact>
    Public Sub GetCustomMon_FollowsTheBillDay()
        Dim ThisMonth As String = Format(Now, "yyyyMM")
        Assert.Equal(ThisMonth, GetCustomMon("C001", ""))
        Assert.Equal(If(Now.Day <= 1, ThisMonth, Format(DateAdd("m", 1, Now), "yyyyMM")), GetCustomMon("C002", ""))
        Dim Message As String = ""
        Assert.Equal(ThisMonth, GetCustomMon("C003", Message))
        Assert.StartsWith("不清楚客戶 C003 的結帳日", Message)
        Assert.Equal(ThisMonth, GetCustomMon("C999", ""))
    End Sub

    <Fact>
    Public Sub Deliveries_ListAndLookUp()
        Dim Comb As New ComboBox
        載入客戶全部送貨地點("C001", Comb)
        Assert.Equal({"台北倉", "高雄倉"}, Comb.Items.Cast(Of String))

        Dim Company As String = "", Contact As String = "", Phone As String = "", Address As String = ""
        Assert.True(取得送貨資訊("C001", "高雄倉", Company, Contact, Phone, Address))
        Assert.Equal({"高雄倉", "李大同", "07-5678", "高雄市"}, {Company, Contact, Phone, Address})
        Assert.False(取得送貨資訊("C002", "高雄倉", Company, Contact, Phone, Address))
    End Sub

    ''' <summary>
    ''' Staff who have left (EL17A13 set) are left out; a department prefix narrows the list.
    ''' </summary>
    <Fact>
    Public Sub 載入員工資料comb_LeavesOutStaffWhoLeft()
        Dim Comb As New ComboBox
        載入員工資料comb(Comb, "")
        Assert.Equal({"林出納", "陳會計", "黃業務"}.OrderBy(Function(n) n), Comb.Items.Cast(Of String).OrderBy(Function(n) n))
        載入員工資料comb(Comb, "A")
        Assert.Equal({"林出納", "陳會計"}.OrderBy(Function(n) n), Comb.Items.Cast(Of String).OrderBy(Function(n) n))
    End Sub
End Class
