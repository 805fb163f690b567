Imports System.Data.SqlClient
Partial Class F016_進貨管理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load creates this source from the header adapter. Its DataSource is then used as the DataSet
    ''' Ds, which also receives the detail table, so header and details share one DataSet.
    ''' </summary>
    Dim MainBS As BindingSource     '表頭的 BindingSource，輸入欄位繫結於此

    ''' <summary>
    ''' 依狀態設定工具列：瀏覽、新增 (beAddnew) 或修改 (beEdit)。
    ''' </summary>
    Public Sub SetButtons()
        設定工具列(Me.BindingNavigator1, If(beAddnew, "1", If(beEdit, "2", "0")), MyId <> "", True, True, False)
    End Sub

    ''' <summary>
    ''' 瀏覽時表頭欄位與明細唯讀；新增或修改時可輸入，明細可減行，表尾有一行空白明細供輸入。進貨單號由程式編號，一律唯讀。
    ''' </summary>
    Sub SetTextBox()
        ' Browse is True only when neither the add flag nor the edit flag is set.
        Dim Browse As Boolean = Not (beAddnew Or beEdit)
        設定輸入(Browse, Me.txtPurchaseControlDate, Me.txtPurchaseType, Me.TxtFactoryName, Me.txtPayingUpMonth, Me.txtTaxRate, Me.txtExplain,
                 Me.txtInvoiceCondition, Me.txtInvoiceNo, Me.txtTaxCategory, Me.txtInvoiceAmount, Me.txtTaxAmount, Me.txtInvoiceGrandTotal)
        Me.DGDetails.ReadOnly = Browse
        ' The blank detail row is added only when entering add or edit mode. 顯示記錄 clears dtDetails
        ' right after calling this in browse mode.
        If Not Browse Then 補空白明細(dtDetails)
        Me.DGDetails.AllowUserToDeleteRows = Not Browse
    End Sub

    ''' <summary>
    ''' 表頭與明細在同一個資料集，以 rel 關聯 (刪除表頭時明細一併刪除)；清單列出本月的進貨。
    ''' </summary>
    Private Sub F016_進貨管理_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table and key names must be set before the adapters below, because their SQL text is
        ' built by joining these strings.
        MyTableName = "D010_PurchaseManagement_Main"
        MyIDFieldName = "PurchaseNo"
        DetialTableName = "D010_PurchaseManagement_Details"
        DetialIDFieldName = "ItemNo"
        設定清單格(Me.dgListGrid)
        設定清單欄位(Me.dgListGrid, "PurchaseNo", "進貨單號", "PurchaseControlDate", "進貨日期", "FactoryName", "廠商", "Explain", "說明")
        設定清單欄位(Me.DGDetails, "ItemNo", "項次", "ProductNo", "產品代號", "ProductName", "產品名稱", "Quantity", "數量", "UnitPrice", "單價", "Amount", "金額")
        設定明細表格(Me.DGDetails)
        ' The chosen caption is passed with the list grid to 欄位名稱 in 重新整理 to get the ORDER BY
        ' column.
        Me.ComboBox1.Items.AddRange(New Object() {"進貨單號", "進貨日期", "廠商"})
        Me.ComboBox1.Text = "進貨單號"
        Me.DateTimePicker1.Value = DateSerial(Today.Year, Today.Month, 1)
        ' Day 0 of the next month is the last day of the current one. In February of a non-leap
        ' year DateSerial(y, 3, 0) gives 28 February. In December, month 13 rolls into January, so
        ' this gives 31 December.
        Me.DateTimePicker2.Value = DateSerial(Today.Year, Today.Month + 1, 0)
        ' @p0 takes the purchase number. 顯示記錄 uses it for each record through 載入記錄.
        MainDataAdapter = 建立Adapter("SELECT * FROM " & MyTableName & " WHERE " & MyIDFieldName & "=@p0", TelverelConn, "")
        MainBS = 建立記錄來源(MainDataAdapter, MyTableName)
        Ds = MainBS.DataSource
        ' The details are selected by the header key column PurchaseNo, so the relation can match
        ' them to their header.
        DetilAdapter = 建立Adapter("SELECT * FROM " & DetialTableName & " WHERE " & MyIDFieldName & "=@p0 ORDER BY " & DetialIDFieldName, TelverelConn, "")
        ' This first fill creates the detail table inside Ds, which the relation and the grid need
        ' before any record is shown.
        DetilAdapter.Fill(Ds, DetialTableName)
        dtDetails = Ds.Tables(DetialTableName)
        ' Relations.Add with default settings also adds a unique constraint on the header key and
        ' a foreign key on the details. Detail rows therefore need their header row present in Ds.
        rel = Ds.Relations.Add("rel", Ds.Tables(MyTableName).Columns(MyIDFieldName), dtDetails.Columns(MyIDFieldName))
        Me.DGDetails.DataSource = dtDetails
        繫結欄位(MainBS, Me.txtID, "PurchaseNo", Me.txtPurchaseControlDate, "PurchaseControlDate", Me.txtPurchaseType, "PurchaseType",
                 Me.TxtFactoryName, "FactoryName", Me.txtPayingUpMonth, "PayingUpMonth", Me.txtTaxRate, "TaxRate", Me.txtExplain, "Explain",
                 Me.txtInvoiceCondition, "InvoiceCondition", Me.txtInvoiceNo, "InvoiceNo", Me.txtTaxCategory, "TaxCategory",
                 Me.txtInvoiceAmount, "InvoiceAmount", Me.txtTaxAmount, "TaxAmount", Me.txtInvoiceGrandTotal, "InvoiceGrandTotal",
                 Me.TxtCreateUser, "CreateUser", Me.txtCreateDate, "CreateDate", Me.txtModifyUser, "ModifyUser", Me.txtModifyDate, "ModifyDate")
        重新整理()
        顯示記錄(清單移動(Me.dgListGrid, 2, MyIDFieldName))
    End Sub

    ''' <summary>
    ''' 列出進貨日期在 DateTimePicker1 到 DateTimePicker2 (含) 的進貨，依 ComboBox1 排序。
    ''' </summary>
    Sub 重新整理()
        ' Dates are compared as yyyyMMdd integers, which sort in the same order as the dates
        ' themselves. For example, 1 March becomes yyyy0301.
        dtBrowse = 載入清單(Me.dgListGrid, "SELECT * FROM " & MyTableName & " WHERE PurchaseControlDate>=@p0 AND PurchaseControlDate<=@p1 ORDER BY " & 欄位名稱(Me.dgListGrid, Me.ComboBox1.Text),
                         CLng(Format(Me.DateTimePicker1.Value, "yyyyMMdd")), CLng(Format(Me.DateTimePicker2.Value, "yyyyMMdd")))
    End Sub

    ''' <summary>
    ''' 回到瀏覽狀態 (明細表格先不可加行，再重新載入)，顯示該進貨單的表頭與明細 (先清明細，表頭才能清除)，
    ''' 以及明細金額合計。
    ''' </summary>
    Sub 顯示記錄(ByVal ID As String)
        ' MyId is set before loading, so SetButtons at the end sees the current record, or an
        ' empty ID if none was found.
        MyId = ID
        beAddnew = False
        beEdit = False
        SetTextBox()
        dtDetails.Clear()
        If Not 載入記錄(MainDataAdapter, MainBS, ID, Me.dgListGrid, Me.BindingNavigator1, MyIDFieldName) Then MyId = ""     '找不到時沒有目前的記錄
        ' The detail query uses the requested ID even when the header was not found. It runs after
        ' the header load so the foreign key finds its parent row.
        DetilAdapter.SelectCommand.Parameters("@p0").Value = ID
        DetilAdapter.Fill(dtDetails)
        Me.labSumTtotal.Text = 明細合計()
        SetButtons()
    End Sub

    Function 明細合計() As String
        ' With no detail rows the SUM is DBNull, which goes through NoNull before Val. The format
        ' gives 1234.5 as "1,234.5" and 1000 as "1,000".
        Return Format(Val(NoNull(dtDetails.Compute("SUM(Amount)", ""))), "#,0.##")
    End Function

#Region "事件"
    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        重新整理()
    End Sub

    Private Sub txtPurchaseControlDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPurchaseControlDate.KeyPress
        下一欄(sender, e)
    End Sub

    Private Sub DGDetails_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGDetails.CellContentClick
        Me.labSumTtotal.Text = 明細合計()
    End Sub

    Private Sub DGDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGDetails.CellValueChanged
        ' In add or edit mode each cell change calls 補空白明細 again, the same call SetTextBox makes
        ' on entering those modes.
        If beAddnew Or beEdit Then 補空白明細(dtDetails)
    End Sub

    Private Sub dgListGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgListGrid.CellContentClick
        ' A row index of -1 is the header row. Clicks are ignored while adding or editing so the
        ' record being edited is not replaced.
        If e.RowIndex >= 0 And Not (beAddnew Or beEdit) Then 顯示記錄(NoNull(Me.dgListGrid.Rows(e.RowIndex).Cells(MyIDFieldName).Value))
    End Sub

    ''' <summary>
    ''' 新進貨單日期預設今天，單號先依今天編號，存檔時再依輸入的日期編號。
    ''' </summary>
    Private Sub bnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAddNew.Click
        ' One yyyyMMdd integer serves as both the numbering date and the default purchase date.
        Dim Today8 As Long = CLng(Format(Today, "yyyyMMdd"))
        ' The details are cleared first so no rows from the previous bill stay under the new
        ' header.
        dtDetails.Clear()
        新增記錄(MainBS, MyIDFieldName, 取得依日期單據編號(MyTableName, MyIDFieldName, Today8), "PurchaseControlDate", Today8)
        Me.labSumTtotal.Text = 明細合計()
        beAddnew = True
        SetTextBox()
        SetButtons()
    End Sub

    Private Sub bnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        beEdit = True
        SetTextBox()
        SetButtons()
    End Sub

    ''' <summary>
    ''' 進貨日期須為 yyyyMMdd 的日期 (單號依此編號)。先寫入表頭 (新進貨單依日期編號)，再給新明細行單號與項次
    ''' (接在最大項次之後，空白明細不存)，然後表頭與明細一起寫回。
    ''' </summary>
    Private Sub bnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnSave.Click
        結束明細編輯(Me.DGDetails)
        If Not Date.TryParseExact(Me.txtPurchaseControlDate.Text.Trim, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, Nothing) Then
            MsgBox("進貨日期須為 yyyyMMdd 的日期，例如 " & Format(Today, "yyyyMMdd") & "。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        移除空白明細(dtDetails)
        ' Only a new bill is renumbered from the entered date, which was checked above. An edited
        ' bill keeps its number.
        If beAddnew Then Me.txtID.Text = 取得依日期單據編號(MyTableName, MyIDFieldName, Val(Me.txtPurchaseControlDate.Text))
        寫入記錄(MainBS, beAddnew)
        ' New rows continue after the highest item number. For example, existing items 1 to 3 plus
        ' two added rows become items 4 and 5.
        Dim ItemNo As Integer = Val(NoNull(dtDetails.Compute("MAX(ItemNo)", "")))
        ' Only rows in the Added state are numbered here. Existing rows keep their item numbers.
        For Each Row As DataRow In dtDetails.Select("", "", DataViewRowState.Added)
            Row(MyIDFieldName) = Me.txtID.Text
            ItemNo += 1
            Row(DetialIDFieldName) = ItemNo
        Next
        ' If the save fails, the blank row is put back and the form stays in add or edit mode.
        If Not 更新資料(MainDataAdapter, Ds.Tables(MyTableName), DetilAdapter, dtDetails) Then 補空白明細(dtDetails) : Exit Sub
        重新整理()
        顯示記錄(Me.txtID.Text)
    End Sub

    Private Sub bnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        ' Ending the grid edit first lets RejectChanges roll back both tables in Ds before the
        ' record is shown again.
        Me.DGDetails.CancelEdit()
        Ds.RejectChanges()
        顯示記錄(MyId)
    End Sub

    Private Sub bnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDelete.Click
        ' The detail adapter and table are passed as well so the details are deleted together with
        ' the header. Afterwards the list moves as it does in Load.
        If 刪除記錄(MainBS, MyId, DetilAdapter, dtDetails, MainDataAdapter, Ds.Tables(MyTableName)) Then
            重新整理()
            顯示記錄(清單移動(Me.dgListGrid, 2, MyIDFieldName))
        End If
    End Sub

    Private Sub bnMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnMoveFirst.Click, bnMovePrevious.Click, bnMoveNext.Click, bnMoveLast.Click
        顯示記錄(清單移動(Me.dgListGrid, 移動方向(sender), MyIDFieldName))
    End Sub

    Private Sub bnPosition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bnPosition.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then 顯示記錄(Me.bnPosition.Text.Trim)
    End Sub

    Private Sub bnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnList.Click
        切換清單(Me.SplitContainer1)
    End Sub

    Private Sub bnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnExit.Click
        Me.Close()
    End Sub
#End Region
End Class
