''' <summary>
''' 報表與傳票共用的會計函數。
''' </summary>
Module M003_會計函數

    ''' <summary>
    ''' 年度之前最近一個已結轉年度的下一年；之前沒有結轉年度時傳回 0。
    ''' </summary>
    Public Function 取得查詢起始年度(ByVal 年度 As Long) As Long
        ' Example: with closings for 2019 and 2021 and 年度 2023, MAX gives 2021 and the result is
        ' 2022. With no closing before 年度, MAX is NULL and 0 is returned.
        Dim LastClosed As Object = SqlScalarFun("SELECT MAX(ClosingYear) FROM D005_YearClosing WHERE ClosingYear<@p0", 年度)
        If IsDBNull(LastClosed) Then Return 0
        Return CLng(LastClosed) + 1
    End Function

    Public Function 取得前一天(ByVal 日期 As Date) As Date
        Return 日期.AddDays(-1)
    End Function

    ''' <summary>
    ''' 科目代號開頭相符、借貸相符 (繁簡皆可) 的明細金額合計，日期為 yyyyMMdd 數字，含起迄兩日。
    ''' 帳冊空白時不限帳冊；內外帳 0 取內帳 (0、2)，1 取外帳 (1、2)。
    ''' </summary>
    Public Function 取得科目借貸加總(ByVal 借貸 As String, ByVal 科目代號 As String, ByVal 起日 As Long, ByVal 迄日 As Long, ByVal 帳冊 As String, ByVal 內外帳 As Integer) As Decimal
        ' LIKE with the code plus % sums every sub-account, so code 11 also covers 1101. Dates
        ' compare as numbers, which keeps calendar order for yyyyMMdd. An empty 帳冊 makes the @p6
        ' test true for every row.
        Dim SqlStr As String = "SELECT SUM(D004_Subpoena_Details.Amount) FROM D004_Subpoena_Main INNER JOIN D004_Subpoena_Details ON D004_Subpoena_Main.SubpoenaNo=D004_Subpoena_Details.SubpoenaNo" &
            " WHERE D004_Subpoena_Details.SubjectCode LIKE @p0 AND (Borrow=@p1 OR Borrow=@p2) AND SubpoenaDate>=@p3 AND SubpoenaDate<=@p4" &
            " AND (InsAndOutAcc=@p5 OR InsAndOutAcc=2) AND (@p6='' OR AccNo=@p6)"
        ' SUM over no rows gives NULL, which NoNull and Val turn into 0.
        Return Val(NoNull(SqlScalarFun(SqlStr, 科目代號 & "%", 借貸, 簡體(借貸), 起日, 迄日, 內外帳, 帳冊)))
    End Function

    ''' <summary>
    ''' 取得科目借貸加總 再加上 結轉年度 結轉過來的該科目該方金額。
    ''' </summary>
    Public Function 取得科目合計(ByVal 借貸 As String, ByVal 科目代號 As String, ByVal 起日 As Date, ByVal 迄日 As Date, ByVal 結轉年度 As Long, ByVal 帳冊 As String, ByVal 內外帳 As Integer) As Decimal
        Dim Carried As Object = SqlScalarFun("SELECT SUM(Amount) FROM D005_YearClosing WHERE ClosingYear=@p0 AND AccountCode LIKE @p1 AND (Borrow=@p2 OR Borrow=@p3)",
                                             結轉年度, 科目代號 & "%", 借貸, 簡體(借貸))
        ' Dates become yyyyMMdd numbers to match 取得科目借貸加總; for example, 2024-01-05 gives 20240105.
        Return 取得科目借貸加總(借貸, 科目代號, Val(Format(起日, "yyyyMMdd")), Val(Format(迄日, "yyyyMMdd")), 帳冊, 內外帳) + Val(NoNull(Carried))
    End Function

    Private Function 簡體(ByVal 借貸 As String) As String
        ' Only 貸 is mapped, because 借 is written the same way in both scripts.
        Return If(借貸 = "貸", "贷", 借貸)
    End Function

    Public Function S001_Load會計科目() As DataTable
        Dim Table As New DataTable("D001_AccountingSubject")
        Using Da As New SqlClient.SqlDataAdapter("SELECT * FROM D001_AccountingSubject ORDER BY AccountCode", PwsSourceString)
            Da.Fill(Table)
        End Using
        Return Table
    End Function

    ''' <summary>
    ''' 日期 yyyyMMdd 之後接三位流水號，為該日在該欄最大編號的下一號 (第一號為 001)。
    ''' </summary>
    Public Function 取得依日期單據編號(ByVal 表 As String, ByVal 欄 As String, ByVal 日期 As Long) As String
        Dim LastNo As String = NoNull(SqlScalarFun("SELECT MAX(" & 欄 & ") FROM " & 表 & " WHERE " & 欄 & " LIKE @p0", 日期 & "___"))
        ' Example: for 20240105 with highest number 20240105007, the last three digits give 7, so
        ' 20240105008 is returned; with no number yet, the empty result gives 0 and so
        ' 20240105001. The ___ pattern matches only numbers exactly three characters longer than
        ' the date.
        Return 日期 & Format(Val(Strings.Right(LastNo, 3)) + 1, "000")
    End Function
End Module
