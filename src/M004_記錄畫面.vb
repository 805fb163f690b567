Imports System.Data.SqlClient

''' <summary>
''' 記錄畫面 (F005A、F015、F016、F034) 共用的機制：DataAdapter、清單、欄位繫結、異動記錄、清單移動與工具列按鈕。
''' FStatus "0" 瀏覽、"1" 新增、"2" 修改。
''' </summary>
Module M004_記錄畫面

    ''' <summary>
    ''' 建立附 SqlCommandBuilder 的 DataAdapter，Update 時自動產生新增、修改、刪除語法。語法中的 @p0、@p1… 依序取 Values。
    ''' </summary>
    Public Function 建立Adapter(ByVal SqlStr As String, ByVal Conn As SqlConnection, ByVal ParamArray Values As Object()) As SqlDataAdapter
        Dim Da As New SqlDataAdapter(SqlStr, Conn)
        For i As Integer = 0 To Values.Length - 1
            Da.SelectCommand.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Dim Builder As New SqlCommandBuilder(Da)
        Return Da
    End Function

    ''' <summary>
    ''' 以語法載入清單表格，傳回載入的資料表。
    ''' </summary>
    Public Function 載入清單(ByVal Grid As DataGridView, ByVal SqlStr As String, ByVal ParamArray Values As Object()) As DataTable
        Dim Table As New DataTable
        Using Conn As New SqlConnection(PwsSourceString)
            建立Adapter(SqlStr, Conn, Values).Fill(Table)
        End Using
        Grid.DataSource = Table
        Return Table
    End Function

    ''' <summary>
    ''' 依 (控制項, 欄位名稱) 成對繫結輸入欄位的 Text。
    ''' </summary>
    Public Sub 繫結欄位(ByVal Bs As BindingSource, ByVal ParamArray Pairs As Object())
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            Pairs(i).DataBindings.Clear()
            Pairs(i).DataBindings.Add("Text", Bs, Pairs(i + 1), True, DataSourceUpdateMode.OnValidation, "")
        Next
    End Sub

    ''' <summary>
    ''' 存檔前將輸入欄位的值寫回資料列 (工具列按鈕不取得焦點，欄位不會先驗證)；DataSourceUpdateMode.Never 的繫結不寫回。
    ''' </summary>
    Public Sub 寫回欄位(ByVal Bs As BindingSource)
        For Each B As Binding In Bs.CurrencyManager.Bindings
            If B.DataSourceUpdateMode <> DataSourceUpdateMode.Never Then B.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' 新增時記錄建立者與建立時間，每次存檔記錄修改者與修改時間。
    ''' </summary>
    Public Sub 記錄異動(ByVal Row As DataRow, ByVal IsNew As Boolean)
        If IsNew Then
            Row("CreateUser") = UserName
            Row("CreateDate") = Now
        End If
        Row("ModifyUser") = UserName
        Row("ModifyDate") = Now
    End Sub

    ''' <summary>
    ''' 清單移到第一 (0)、上一 (-1)、下一 (1) 或最後 (2) 筆，傳回該列 IDField 的值；清單空白時傳回 ""。
    ''' </summary>
    Public Function 清單移動(ByVal Grid As DataGridView, ByVal 方向 As Integer, ByVal IDField As String) As String
        If Grid.Rows.Count = 0 Then Return ""
        Dim Index As Integer = If(Grid.CurrentRow Is Nothing, 0, Grid.CurrentRow.Index)
        Select Case 方向
            Case 0 : Index = 0
            Case -1 : Index = Math.Max(Index - 1, 0)
            Case 1 : Index = Math.Min(Index + 1, Grid.Rows.Count - 1)
            Case 2 : Index = Grid.Rows.Count - 1
        End Select
        Grid.CurrentCell = Grid.Rows(Index).Cells(IDField)
        Return NoNull(Grid.Rows(Index).Cells(IDField).Value)
    End Function

    ''' <summary>
    ''' 依狀態設定工具列按鈕：只有瀏覽 ("0") 時可移動與新增、修改、刪除；新增或修改時才可存檔與取消。
    ''' </summary>
    Public Sub 設定工具列(ByVal Nav As ToolStrip, ByVal Status As String, ByVal HasID As Boolean, ByVal AllowAddNew As Boolean, ByVal AllowEdit As Boolean, ByVal AllowPrint As Boolean)
        With Nav.Items
            .Item("bnMoveFirst").Enabled = Status = "0"
            .Item("bnMovePrevious").Enabled = Status = "0"
            .Item("bnMoveNext").Enabled = Status = "0"
            .Item("bnMoveLast").Enabled = Status = "0"
            .Item("bnAddNew").Enabled = (Status = "0") And AllowAddNew
            .Item("bnEdit").Enabled = (Status = "0") And HasID And AllowEdit
            .Item("bnSave").Enabled = (Status = "1") Or (Status = "2")
            .Item("bnCancel").Enabled = (Status = "1") Or (Status = "2")
            .Item("bnDelete").Enabled = (Status = "0") And HasID And AllowEdit
            .Item("bnPrint").Enabled = (Status = "0") And HasID And AllowPrint
            .Item("bnApplyfor").Enabled = (Status = "0") And HasID And AllowEdit
            .Item("bnApprov").Enabled = (Status = "0") And HasID And AllowEdit
            CType(.Item("bnPosition"), ToolStripTextBox).ReadOnly = (Status <> "0")
        End With
    End Sub
End Module
