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
        ' The SqlCommandBuilder attaches itself to Da and builds the insert, update and delete
        ' commands when Update runs, so the local variable needs no further use. Updating or
        ' deleting rows requires the select to return a primary key or a unique column.
        Dim Builder As New SqlCommandBuilder(Da)
        Return Da
    End Function

    ''' <summary>
    ''' 以語法載入清單表格，傳回載入的資料表。
    ''' </summary>
    Public Function 載入清單(ByVal Grid As DataGridView, ByVal SqlStr As String, ByVal ParamArray Values As Object()) As DataTable
        Dim Table As New DataTable
        ' Fill opens the closed connection and closes it again, and the filled table stays usable
        ' after the Using block disposes the connection.
        Using Conn As New SqlConnection(PwsSourceString)
            建立Adapter(SqlStr, Conn, Values).Fill(Table)
        End Using
        Grid.DataSource = Table
        Return Table
    End Function

    ''' <summary>
    ''' 依 (控制項, 欄位名稱) 成對繫結輸入欄位的 Text；空白的欄位存為 Null。
    ''' </summary>
    Public Sub 繫結欄位(ByVal Bs As BindingSource, ByVal ParamArray Pairs As Object())
        ' Pairs must hold an even number of items, because an odd count makes Pairs(i + 1) throw.
        ' The controls are reached late-bound. Existing bindings are cleared first, because a
        ' second binding on the same Text property would throw.
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            Pairs(i).DataBindings.Clear()
            ' OnValidation writes the value back when the control validates, and the NullValue ""
            ' shows Null as empty text.
            Dim Item As Binding = Pairs(i).DataBindings.Add("Text", Bs, Pairs(i + 1), True, DataSourceUpdateMode.OnValidation, "")
            AddHandler Item.Parse, AddressOf 空白為Null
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
    ''' Mono 的 Binding 不把等於 NullValue 的空白轉成 Null，空白的數字欄位會驗證失敗 (無法離開、無法關閉畫面)。
    ''' </summary>
    Private Sub 空白為Null(ByVal sender As Object, ByVal e As ConvertEventArgs)
        ' Only the exact empty string is turned into Null; a value made of spaces still goes
        ' through the normal conversion.
        If TypeOf e.Value Is String AndAlso e.Value = "" Then e.Value = DBNull.Value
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
        ' Example with five rows: at row 4, direction 1 stays at 4, and at row 0, direction -1
        ' stays at 0. Any other 方向 keeps the current row. IDField must name a grid column, or
        ' Cells(IDField) throws.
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
            ' Each named button, and bnPosition, must exist in Nav, or the lookup gives Nothing
            ' and the assignment throws; only bnApplyfor and bnApprov are optional. A status other
            ' than 0, 1 or 2 disables every button.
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
            If .ContainsKey("bnApplyfor") Then .Item("bnApplyfor").Enabled = (Status = "0") And HasID And AllowEdit
            If .ContainsKey("bnApprov") Then .Item("bnApprov").Enabled = (Status = "0") And HasID And AllowEdit
            CType(.Item("bnPosition"), ToolStripTextBox).ReadOnly = (Status <> "0")
        End With
    End Sub

    ''' <summary>
    ''' 清單表格的外觀：唯讀、整列單選，不可新增或刪除列。
    ''' </summary>
    Public Sub 設定清單格(ByVal Grid As DataGridView)
        Grid.ReadOnly = True
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid.MultiSelect = False
        Grid.AllowUserToAddRows = False
        Grid.AllowUserToDeleteRows = False
    End Sub

    ''' <summary>
    ''' 依 (欄位名稱, 標題) 成對設定清單的欄，欄名與 DataPropertyName 皆為欄位名稱。
    ''' </summary>
    Public Sub 設定清單欄位(ByVal Grid As DataGridView, ByVal ParamArray Pairs As String())
        ' Turning AutoGenerateColumns off keeps table columns that are not named here out of the
        ' grid. Example: ("AccountCode", "科目代號") adds a column named AccountCode with the header
        ' 科目代號.
        Grid.AutoGenerateColumns = False
        Grid.Columns.Clear()
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            Grid.Columns.Add(Pairs(i), Pairs(i + 1))
            Grid.Columns(Pairs(i)).DataPropertyName = Pairs(i)
        Next
    End Sub

    ''' <summary>
    ''' 清單中標題為 標題 的欄位名稱，沒有這個標題時為第一欄。
    ''' </summary>
    Public Function 欄位名稱(ByVal Grid As DataGridView, ByVal 標題 As String) As String
        For Each Column As DataGridViewColumn In Grid.Columns
            ' The returned DataPropertyName is a table column, which 排序篩選清單 puts straight into
            ' SQL. A grid without columns makes Columns(0) throw.
            If Column.HeaderText = 標題 Then Return Column.DataPropertyName
        Next
        Return Grid.Columns(0).DataPropertyName
    End Function

    ''' <summary>
    ''' 載入 表 的清單，依標題 排序 的欄排列；篩選值 不空白時只列標題 篩選欄 的欄含有該文字者。
    ''' </summary>
    Public Function 排序篩選清單(ByVal Grid As DataGridView, ByVal 表 As String, ByVal 排序 As String, ByVal 篩選欄 As String, ByVal 篩選值 As String) As DataTable
        ' Example: 排序 科目代號, 篩選欄 科目名稱 and 篩選值 " 現金 ", on a grid whose columns map those headers to
        ' AccountCode and AccountName, give WHERE AccountName LIKE '%現金%' ORDER BY AccountCode. A
        ' header not found in the grid falls back to the first column.
        Dim OrderStr As String = " ORDER BY " & 欄位名稱(Grid, 排序)
        If 篩選值.Trim = "" Then Return 載入清單(Grid, "SELECT * FROM " & 表 & OrderStr)
        Return 載入清單(Grid, "SELECT * FROM " & 表 & " WHERE " & 欄位名稱(Grid, 篩選欄) & " LIKE @p0" & OrderStr, "%" & 篩選值.Trim & "%")
    End Function

    ''' <summary>
    ''' 建立 Da 的資料集 (資料表名稱為 表) 並傳回其上的 BindingSource。
    ''' </summary>
    Public Function 建立記錄來源(ByVal Da As SqlDataAdapter, ByVal 表 As String) As BindingSource
        Dim Ds As New DataSet
        Da.Fill(Ds, 表)
        ' Bs.List is then a DataView, which 載入記錄 and 新增記錄 cast to reach the table.
        Return New BindingSource(Ds, 表)
    End Function

    ''' <summary>
    ''' 以 ID 重新載入 Da 的記錄到 Bs 的資料表 (Da 的語法以 @p0 取 ID)，找不到時清空繫結的欄位；
    ''' 工具列的 bnPosition 顯示 ID，清單選到 IDField 為 ID 的列。傳回是否找到。
    ''' </summary>
    Public Function 載入記錄(ByVal Da As SqlDataAdapter, ByVal Bs As BindingSource, ByVal ID As String, ByVal Grid As DataGridView, ByVal Nav As ToolStrip, ByVal IDField As String) As Boolean
        Dim Table As DataTable = CType(Bs.List, DataView).Table
        ' Fill appends rows, so the previous record is cleared first. Da must have been built with
        ' one value so that @p0 exists, or Parameters("@p0") throws.
        Table.Clear()
        Da.SelectCommand.Parameters("@p0").Value = ID
        Dim Found As Boolean = Da.Fill(Table) > 0
        If Not Found Then
            For Each Item As Binding In Bs.CurrencyManager.Bindings
                Item.Control.Text = ""
            Next
        End If
        Nav.Items("bnPosition").Text = ID
        ' Every row is compared as text, so the last matching row wins; with no match, the grid
        ' selection stays where it was.
        For Each Row As DataGridViewRow In Grid.Rows
            If NoNull(Row.Cells(IDField).Value) = ID Then Grid.CurrentCell = Row.Cells(IDField)
        Next
        Return Found
    End Function

    ''' <summary>
    ''' 移動按鈕的方向，供 清單移動 使用：第一 0、上一 -1、下一 1、最後 2。
    ''' </summary>
    Public Function 移動方向(ByVal Button As ToolStripItem) As Integer
        Select Case Button.Name
            Case "bnMoveFirst" : Return 0
            Case "bnMovePrevious" : Return -1
            Case "bnMoveNext" : Return 1
            ' Any other name, not only bnMoveLast, moves to the last row.
            Case Else : Return 2
        End Select
    End Function

    ''' <summary>
    ''' 照片檔存在且是圖檔時載入 picSrc2 (大小等於照片大小，PhotoAdjustment 以它計算比例)，再經 PhotoAdjustment 顯示；
    ''' 傳回照片是否存在。
    ''' </summary>
    Public Function 顯示照片(ByVal 路徑 As String, ByVal picDst2 As PictureBox, ByVal picSrc2 As PictureBox, ByVal imgView2 As PictureBox) As Boolean
        ' An empty path skips File.Exists. PhotoAdjustment is called whether or not the photo
        ' loaded, with the flag telling which case applies.
        Dim PhotoExist As Boolean = 路徑 <> "" AndAlso IO.File.Exists(路徑)
        If PhotoExist Then
            Try
                picSrc2.Load(路徑)
                picSrc2.Size = picSrc2.Image.Size
            Catch ex As Exception When TypeOf ex Is ArgumentException Or TypeOf ex Is OutOfMemoryException  '不是圖檔 (GDI+ 報 OutOfMemory) 時與沒有照片相同
                PhotoExist = False
            End Try
        End If
        PhotoAdjustment(picDst2, picSrc2, imgView2, PhotoExist)
        Return PhotoExist
    End Function

    ''' <summary>
    ''' 輸入欄位在瀏覽時唯讀，新增或修改時可輸入。
    ''' </summary>
    Public Sub 設定輸入(ByVal 唯讀 As Boolean, ByVal ParamArray Boxes As TextBox())
        For Each Box As TextBox In Boxes
            Box.ReadOnly = 唯讀
        Next
    End Sub

    ''' <summary>
    ''' 按 Enter 時移到下一個輸入欄位。
    ''' </summary>
    Public Sub 下一欄(ByVal sender As Control, ByVal e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Handled stops the Enter key from reaching the box. SelectNextControl follows tab
            ' order, skips controls that are not tab stops, enters containers, and wraps from the
            ' last control to the first.
            sender.FindForm.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' 顯示或隱藏左邊的清單。
    ''' </summary>
    Public Sub 切換清單(ByVal Split As SplitContainer)
        Split.Panel1Collapsed = Not Split.Panel1Collapsed
        For Each Item As Control In Split.Panel1.Controls
            Item.Visible = Not Split.Panel1Collapsed
        Next
    End Sub

    ''' <summary>
    ''' 明細表格不開 DataGridView 的新增列 (Mono 由新增列開始輸入時 AddNew 兩次，多出空白列，之後把最後一筆明細當成新增列)，
    ''' 表尾改留空白明細 (見 補空白明細)；清空的儲存格存為空值。
    ''' </summary>
    Public Sub 設定明細表格(ByVal Grid As DataGridView)
        Grid.AllowUserToAddRows = False
        ' Each call adds the handler again, so this method should run once per grid.
        AddHandler Grid.DataError, AddressOf 清空的儲存格存為空值
    End Sub

    ''' <summary>
    ''' Mono 的表格把清空的數字儲存格當成轉換錯誤，編輯停在那一格：改存空值 (Null) 並結束編輯。
    ''' </summary>
    Private Sub 清空的儲存格存為空值(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        Dim Grid As DataGridView = sender
        ' Only an empty edit is handled; any other data error returns without changes.
        If Not Grid.IsCurrentCellInEditMode OrElse NoNull(Grid.CurrentCell.EditedFormattedValue) <> "" Then Exit Sub
        Grid.CurrentCell.Value = DBNull.Value
        ' CancelEdit drops the empty edit text after the value is set, so that text is not
        ' converted again, and Focus keeps the grid active.
        Grid.CancelEdit()
        Grid.Focus()
    End Sub

    ''' <summary>
    ''' 在明細表尾保留一行空白明細供輸入：表格所列 (DefaultView) 的最後一行不是空白明細時加一行；
    ''' 倒數第二行清空成空白明細時，表尾只留這一行。
    ''' </summary>
    Public Sub 補空白明細(ByVal Table As DataTable)
        Dim View As DataView = Table.DefaultView
        ' Example: a view of A, blank stays unchanged; A alone gets a blank row added; A, blank,
        ' blank loses its last row. At most one row is added or removed per call, and the
        ' DefaultView's sort and filter decide which row is last.
        If View.Count = 0 OrElse Not 是空白明細(View(View.Count - 1).Row) Then
            Table.Rows.Add()
        ElseIf View.Count > 1 AndAlso 是空白明細(View(View.Count - 2).Row) Then
            ' Delete on a row added since the last AcceptChanges removes it from the table
            ' outright.
            View(View.Count - 1).Row.Delete()
        End If
    End Sub

    ''' <summary>
    ''' 存檔前移除沒有輸入的新明細。
    ''' </summary>
    Public Sub 移除空白明細(ByVal Table As DataTable)
        ' Select returns an array, so deleting rows inside the loop is allowed. Only Added rows
        ' are checked, so existing details cleared to blank are kept and sent as updates.
        For Each Row As DataRow In Table.Select("", "", DataViewRowState.Added)
            If 是空白明細(Row) Then Row.Delete()
        Next
    End Sub

    ''' <summary>
    ''' 沒有輸入或輸入後清空 (空字串) 的明細。
    ''' </summary>
    Private Function 是空白明細(ByVal Row As DataRow) As Boolean
        ' Every column counts, so a column that gets a value when the row is added, such as a
        ' default or an auto-increment key, keeps the row from ever being blank.
        Return Row.ItemArray.All(Function(Value) NoNull(Value) = "")
    End Function

    ''' <summary>
    ''' 結束明細表格的編輯：儲存格與整列 (還沒離開的列也寫入資料表)。
    ''' </summary>
    Public Sub 結束明細編輯(ByVal Grid As DataGridView)
        Grid.EndEdit()
        Grid.BindingContext(Grid.DataSource).EndCurrentEdit()
    End Sub

    ''' <summary>
    ''' 在 Bs 加入一筆記錄，依 (欄位名稱, 值) 成對填入起始值。
    ''' </summary>
    Public Sub 新增記錄(ByVal Bs As BindingSource, ByVal ParamArray Pairs As Object())
        Dim Table As DataTable = CType(Bs.List, DataView).Table
        Dim Row As DataRow = Table.NewRow()
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            Row(Pairs(i)) = Pairs(i + 1)
        Next
        Table.Rows.Add(Row)
        ' Count - 1 is the new row only while Bs has no sort that places it elsewhere.
        Bs.Position = Bs.Count - 1
    End Sub

    ''' <summary>
    ''' 依 (Adapter, 資料表) 成對寫回資料庫；資料庫拒絕時顯示原因並傳回 False。
    ''' </summary>
    Public Function 更新資料(ByVal ParamArray Pairs As Object()) As Boolean
        Try
            ' Pairs are updated in the order given. Only SqlException is caught: adapters already
            ' updated keep their changes, since no transaction spans them, and other exceptions
            ' such as DBConcurrencyException reach the caller.
            For i As Integer = 0 To Pairs.Length - 1 Step 2
                CType(Pairs(i), SqlDataAdapter).Update(CType(Pairs(i + 1), DataTable))
            Next
            Return True
        Catch ex As SqlException
            MsgBox("存檔失敗：" & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 將繫結欄位的內容寫入 Bs 目前的記錄 (還沒離開的欄位也寫入)，並記下異動者與時間。
    ''' </summary>
    Public Sub 寫入記錄(ByVal Bs As BindingSource, ByVal IsNew As Boolean)
        寫回欄位(Bs)
        ' 寫回欄位 runs first, then EndEdit commits the row, so 記錄異動 stamps the row that holds the
        ' typed values. Bs.Current must be a DataRowView, so Bs must not be empty.
        Bs.EndEdit()
        記錄異動(CType(Bs.Current, DataRowView).Row, IsNew)
    End Sub

    ''' <summary>
    ''' 寫入記錄 後依 (Adapter, 資料表) 成對寫回資料庫。
    ''' </summary>
    Public Function 存檔記錄(ByVal Bs As BindingSource, ByVal IsNew As Boolean, ByVal ParamArray Pairs As Object()) As Boolean
        寫入記錄(Bs, IsNew)
        Return 更新資料(Pairs)
    End Function

    ''' <summary>
    ''' 確認後刪除 Bs 目前的記錄 (明細隨資料集的關聯刪除)，再依 (Adapter, 資料表) 成對寫回資料庫。
    ''' </summary>
    Public Function 刪除記錄(ByVal Bs As BindingSource, ByVal ID As String, ByVal ParamArray Pairs As Object()) As Boolean
        If MsgBox("確定要刪除「" & ID & "」嗎？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return False
        ' If 更新資料 fails, the row stays marked Deleted in the table.
        CType(Bs.Current, DataRowView).Row.Delete()
        Return 更新資料(Pairs)
    End Function
End Module
