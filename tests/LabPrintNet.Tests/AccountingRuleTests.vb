Imports LabPrintNet

Public Class AccountingRuleTests
    Inherits DatabaseTest

    ''' <summary>
    ''' A right counts under either name of the program; a missing one is refused, with a message
    ''' when asked for.
    ''' </summary>
    <Fact>
    Public Sub GetUserAdmission_ChecksTheRightUnderEitherName()
        Assert.True(GetUserAdmission("會計傳票", "会计传票", "iDelete", False))
        SqlCommandFun("INSERT INTO A000_UserAdmission VALUES ('clerk', '会计传票', -1, -1, 0, 0)")
        M001_StarModule.UserName = "clerk"
        Assert.True(GetUserAdmission("會計傳票", "会计传票", "iAddNew", False))
        Assert.False(GetUserAdmission("會計傳票", "会计传票", "iDelete", False))
        Assert.Contains("iDelete", CStr(CloseDialog(Sub() GetUserAdmission("會計傳票", "会计传票", "iDelete", True))))
        M001_StarModule.UserName = "nobody"
        Assert.False(GetUserAdmission("會計傳票", "会计传票", "iAddNew", False))
    End Sub

    ''' <summary>
    ''' A closed year is closed; the query starts the year after the latest closed year before it,
    ''' or 0 when there is none.
    ''' </summary>
    <Fact>
    Public Sub ClosedYears_GiveTheStartingYear()
        SqlCommandFun("INSERT INTO D005_YearClosing VALUES (2024, '1101', '借', 500)")
        Assert.True(是否轉結(2024))
        Assert.False(是否轉結(2025))
        Assert.Equal(2025L, 取得查詢起始年度(2026))
        Assert.Equal(2025L, 取得查詢起始年度(2025))
        Assert.Equal(0L, 取得查詢起始年度(2024))
    End Sub

    ''' <summary>
    ''' The sum of one side takes the lines of the period, book and books, plus what the closing
    ''' of the given year carried.
    ''' </summary>
    <Fact>
    Public Sub 取得科目合計_AddsTheCarriedAmount()
        SqlCommandFun("INSERT INTO D005_YearClosing VALUES (2024, '1101', '借', 500)")
        AddVoucher("20250301001", 20250301, 0, "1101", "借", 100, "4101", "貸", 100)
        AddVoucher("20250302001", 20250302, 2, "1102", "借", 40, "4101", "贷", 40)
        AddVoucher("20260101001", 20260101, 0, "1101", "借", 7, "4101", "貸", 7)
        Assert.Equal(600D, 取得科目合計("借", "1101", #1/1/2025#, #12/31/2025#, 2024, "001", 0))
        Assert.Equal(640D, 取得科目合計("借", "11", #1/1/2025#, #12/31/2025#, 2024, "", 0))
        Assert.Equal(540D, 取得科目合計("借", "11", #1/1/2025#, #12/31/2025#, 2024, "001", 1))
        Assert.Equal(500D, 取得科目合計("借", "1101", #1/1/2025#, #12/31/2025#, 2024, "002", 0))
        Assert.Equal(140D, 取得科目合計("貸", "4", #1/1/2025#, #12/31/2025#, 0, "", 0))
        Assert.Equal(100D, 取得科目借貸加總("借", "1101", 20250101, 20251231, "001", 0))
    End Sub

    <Fact>
    Public Sub 取得依日期單據編號_NumbersByDate()
        Assert.Equal("20261215001", 取得依日期單據編號("D004_Subpoena_Main", "SubpoenaNo", 20261215))
        AddVoucher("20261215001", 20261215, 0)
        AddVoucher("20261215002", 20261215, 0)
        AddVoucher("20261216001", 20261216, 0)
        Assert.Equal("20261215003", 取得依日期單據編號("D004_Subpoena_Main", "SubpoenaNo", 20261215))
    End Sub
End Class
