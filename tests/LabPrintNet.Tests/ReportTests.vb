Imports CrystalDecisions.CrystalReports.Engine
Imports LabPrintNet

Public Class ReportTests
    Inherits DatabaseTest

    Private Shared Function Text(ByVal Report As ReportDocument, ByVal Name As String) As String
        Return CType(Report.ReportDefinition.ReportObjects.Item(Name), TextObject).Text
    End Function

    ''' <summary>
    ''' The journal lists the inner book's lines of the period, debits in Borrow1/Amount1 and
    ''' credits in Borrow2/Amount2, and narrows to one account code.
    ''' </summary>
    <Fact>
    Public Sub Journal_ListsTheLinesOfThePeriodAndBook()
        AddVoucher("20261201001", 20261201, 0, "1101", "借", 100, "4101", "貸", 100)
        AddVoucher("20261202001", 20261202, 1, "1101", "借", 50, "4101", "貸", 50)
        AddVoucher("20261110001", 20261110, 2, "1101", "借", 70, "4101", "貸", 70)
        Using Frm As New F006_日記帳報表
            Frm.ComboBox3.Text = "內帳"
            Frm.DateTimePicker1.Value = #12/1/2026#
            Frm.DateTimePicker2.Value = #12/31/2026#
            Dim Report As ReportDocument = CloseDialog(Sub() Frm.列印日記帳("20261201", "20261231", "", ""))
            Dim Rows = Report.DataSource.Rows
            Assert.Equal(2, Rows.Count)
            Assert.Equal(New Object() {"1101", "借", 100.0, DBNull.Value}, {Rows(0)("SubjectCode"), Rows(0)("Borrow1"), Rows(0)("Amount1"), Rows(0)("Amount2")})
            Assert.Equal(New Object() {"4101", "貸", 100.0, DBNull.Value}, {Rows(1)("SubjectCode"), Rows(1)("Borrow2"), Rows(1)("Amount2"), Rows(1)("Amount1")})
            Assert.Equal("測試公司", Text(Report, "CompanyText"))
            Assert.Equal("內帳", Text(Report, "Text19"))
            Assert.StartsWith("2026年 12月 01日~ 2026年 12月 31日", Text(Report, "Text21"))

            Frm.ComboBox3.Text = "外帳"
            Report = CloseDialog(Sub() Frm.列印日記帳("20261101", "20261231", "4101", "001"))
            Assert.Equal({"20261110001", "20261202001"}, Report.DataSource.Rows.Cast(Of DataRow).Select(Function(r) r("SubpoenaNo")).OrderBy(Function(n) n))
        End Using
    End Sub

    ''' <summary>
    ''' The ledger opens with the balance before the period (its side less the other), runs the
    ''' balance by the account's side line by line, and closes each account with its 合計; no
    ''' matching account says 查無資料.
    ''' </summary>
    <Fact>
    Public Sub Ledger_RunsTheBalanceFromTheOpening()
        AddVoucher("20261105001", 20261105, 0, "1101", "借", 1000, "3101", "貸", 1000)
        AddVoucher("20261106001", 20261106, 0, "6101", "借", 300, "1101", "貸", 300)
        AddVoucher("20261203001", 20261203, 0, "1101", "借", 200, "4101", "貸", 200)
        AddVoucher("20261204001", 20261204, 0, "6101", "借", 50, "1101", "貸", 50)
        Using Frm As New F007_分類帳報表
            Frm.Show()
            Dim Shown = CloseDialog(Sub() Frm.列印分類帳(#12/1/2026#, #12/31/2026#, "1101", ""))
            Assert.Equal(Nothing, TryCast(Shown, String))
            Dim Report As ReportDocument = Shown
            Dim Rows = Report.DataSource.Rows.Cast(Of DataRow).Select(Function(r) NoNull(r("Explain1")) & ":" & NoNull(r("T餘額"))).ToArray()
            Assert.Equal({"期初:700", ":900", ":850", "合計:150"}, Rows)

            Assert.Equal("查無資料。", CloseDialog(Sub() Frm.列印分類帳(#12/1/2026#, #12/31/2026#, "9999", "")))
        End Using
    End Sub

    ''' <summary>
    ''' The income statement's sections give gross, operating, pre-tax and net profit with their
    ''' shares of net sales (sales less returns), beside the totals of sections 03 to 05; each
    ''' section gives its connection back, so a pool of two serves the whole run.
    ''' </summary>
    <Fact>
    Public Sub IncomeStatement_GivesTheProfitsAndTheirShares()
        AddVoucher("20260301001", 20260301, 0, "1101", "借", 1000, "4101", "貸", 1000)
        AddVoucher("20260302001", 20260302, 0, "4102", "借", 100, "1101", "貸", 100)
        AddVoucher("20260303001", 20260303, 0, "5101", "借", 400, "2101", "貸", 400)
        AddVoucher("20260304001", 20260304, 0, "6101", "借", 200, "1101", "貸", 200)
        AddVoucher("20260305001", 20260305, 0, "1101", "借", 50, "7101", "貸", 50)
        AddVoucher("20260306001", 20260306, 0, "7201", "借", 30, "1101", "貸", 30)
        AddVoucher("20260307001", 20260307, 0, "8101", "借", 60, "1101", "貸", 60)
        Using Frm As New F008_損益表
            Frm.Show()
            Frm.ComboBox2.Text = "001"
            Frm.DateTimePicker1.Value = #1/1/2026#
            Frm.DateTimePicker2.Value = #12/31/2026#
            M001_StarModule.PwsSourceString &= ";Max Pool Size=2;Connect Timeout=3"
            Dim Report As ReportDocument = CloseDialog(Sub() Frm.損益計算2(#1/1/2026#, #12/31/2026#, "", "001", 0))
            Dim Figures = Report.DataSource.Rows.Cast(Of DataRow).
                Where(Function(r) NoNull(r("Title2")) <> "" Or NoNull(r("Title3")) <> "").
                Select(Function(r) r("Title") & "|" & NoNull(r("Title2")) & "|" & NoNull(r("TotalAmount2")) & "|" & NoNull(r("Title3")) & "|" & NoNull(r("TotalAmount3")) & "|" & NoNull(r("Per_Cent"))).ToArray()
            Assert.Equal({"01 營業收入|收益淨額|900|||100",
                          "02 營業成本|營業毛利|500|||55.56",
                          "03 營業費用|營業費用合計|200|營業純益|300|33.33",
                          "04 營業外收入與費用|營業外收入費用合計|20|稅前純益|320|35.56",
                          "05 所得稅費用|所得稅費用合計|60|本期純益|260|28.89"}, Figures.OrderBy(Function(f) f))
            Assert.Equal("001", Text(Report, "Text22"))
        End Using
    End Sub
End Class
