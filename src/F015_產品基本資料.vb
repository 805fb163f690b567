Imports System.Data.SqlClient
Partial Public Class F015_產品基本資料
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 依狀態設定工具列：FStatus "0" 瀏覽、"1" 新增、"2" 修改。
    ''' </summary>
    Public Sub SetButtons()
        設定工具列(Me.BindingNavigator1, FStatus, FID <> "", FAllowAddNew, FAllowEdit, FAllowPrint)
    End Sub

    ''' <summary>
    ''' 瀏覽時輸入欄位唯讀；產品代號只在新增時輸入。
    ''' </summary>
    Sub SetTextBox()
        設定輸入(FStatus = "0", Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox10)
        ' txtID is writable only in status "1", so a product's key cannot be changed while editing
        ' in status "2".
        Me.txtID.ReadOnly = FStatus <> "1"
    End Sub

    ''' <summary>
    ''' 與刀模管理相同的設定：清單先隱藏，載入依產品代號排序的清單並顯示最後一筆。
    ''' </summary>
    Private Sub F015_產品基本資料_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table and key field names set here are reused by the adapter query, the list refresh
        ' and every list move, so they must be set before those calls.
        FTableName = "D011_Product"
        FIDFieldName = "ProductNo"
        FAllowAddNew = True
        FAllowEdit = True
        切換清單(Me.SplitContainer1)
        設定清單格(Me.dgListGrid)
        設定清單欄位(Me.dgListGrid, "ProductNo", "產品代號", "ProductName", "產品名稱", "Specification", "規格", "Unit", "單位", "Remark", "備註")
        ' The same five captions fill both the sort box and ComboBox4, and 重新整理 passes their
        ' current texts on as the sort and filter choices.
        Dim 欄位 As Object() = {"產品代號", "產品名稱", "規格", "單位", "備註"}
        Me.CombSort.Items.AddRange(欄位)
        Me.ComboBox4.Items.AddRange(欄位)
        Me.CombSort.Text = "產品代號"
        ' The key is passed as parameter @p0, so the adapter fetches a single product by its key.
        FMainDa = 建立Adapter("SELECT * FROM " & FTableName & " WHERE " & FIDFieldName & "=@p0", TelverelConn, "")
        FBindingSource = 建立記錄來源(FMainDa, FTableName)
        ' FDs is the data set behind the binding source; cancel and save later use it, so it must
        ' be set before any record is shown.
        FDs = FBindingSource.DataSource
        繫結欄位(FBindingSource, Me.txtID, "ProductNo", Me.TextBox2, "ProductName", Me.TextBox3, "Specification", Me.TextBox4, "Unit",
                 Me.TextBox5, "Remark", Me.TextBox10, "PhotoPath", Me.TxtCreateUser, "CreateUser", Me.txtCreateDate, "CreateDate",
                 Me.txtModifyUser, "ModifyUser", Me.txtModifyDate, "ModifyDate")
        重新整理()
        顯示記錄(清單移動(Me.dgListGrid, 2, FIDFieldName))
    End Sub

    Sub 重新整理()
        ' The list is rebuilt from the current texts of CombSort, ComboBox4 and ComboBox5, and the
        ' result is kept in FdtBrowse.
        FdtBrowse = 排序篩選清單(Me.dgListGrid, FTableName, Me.CombSort.Text, Me.ComboBox4.Text, Me.ComboBox5.Text)
    End Sub

    ''' <summary>
    ''' 顯示該產品與其照片 (照片檔不存在時不顯示)，回到瀏覽狀態。
    ''' </summary>
    Sub 顯示記錄(ByVal ID As String)
        ' FID is set before loading and cleared on failure, so SetButtons sees FID <> "" only when
        ' a record was actually loaded.
        FID = ID
        If Not 載入記錄(FMainDa, FBindingSource, ID, Me.dgListGrid, Me.BindingNavigator1, FIDFieldName) Then FID = ""     '找不到時沒有目前的記錄
        ' The photo path is read from TextBox10, which is bound to PhotoPath, so this must follow
        ' the load.
        mblnPhotoExist = 顯示照片(Me.TextBox10.Text, Me.picDst2, Me.picSrc2, Me.imgView2)
        FStatus = "0"
        SetTextBox()
        SetButtons()
    End Sub

#Region "事件"
    ''' <summary>
    ''' Clicking the sort box also rebuilds the list, just as Button1 does.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, CombSort.Click
        重新整理()
    End Sub

    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        下一欄(sender, e)
    End Sub

    Private Sub bnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAddNew.Click
        新增記錄(FBindingSource)
        ' The status changes only after the new row is added, so SetTextBox then unlocks txtID for
        ' the new key.
        FStatus = "1"
        SetTextBox()
        SetButtons()
        Me.txtID.Focus()
    End Sub

    Private Sub bnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        FStatus = "2"
        SetTextBox()
        SetButtons()
    End Sub

    ''' <summary>
    ''' 資料庫拒絕 (如產品代號重複) 時 存檔記錄 顯示原因，畫面留在新增或修改狀態。
    ''' </summary>
    Private Sub bnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnSave.Click
        ' On success the list is rebuilt first, and then the record is reloaded by the key in
        ' txtID, so a newly added product is shown.
        If Not 存檔記錄(FBindingSource, FStatus = "1", FMainDa, FDs.Tables(FTableName)) Then Exit Sub
        重新整理()
        顯示記錄(Me.txtID.Text)
    End Sub

    Private Sub bnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        ' This discards the pending edit or added row before FID is reloaded; after a cancelled
        ' add, FID still holds the record shown before the add.
        FDs.RejectChanges()
        顯示記錄(FID)
    End Sub

    Private Sub bnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDelete.Click
        ' The list is refreshed only after a successful delete, and then it moves with direction
        ' 2, as on load.
        If Not 刪除記錄(FBindingSource, FID, FMainDa, FDs.Tables(FTableName)) Then Exit Sub
        重新整理()
        顯示記錄(清單移動(Me.dgListGrid, 2, FIDFieldName))
    End Sub

    ''' <summary>
    ''' One handler serves all four move buttons; 移動方向 turns the sender into a direction.
    ''' </summary>
    Private Sub bnMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnMoveFirst.Click, bnMovePrevious.Click, bnMoveNext.Click, bnMoveLast.Click
        顯示記錄(清單移動(Me.dgListGrid, 移動方向(sender), FIDFieldName))
    End Sub

    Private Sub bnPosition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bnPosition.KeyPress
        ' Pressing Enter in the position box treats its trimmed text as a product key and shows
        ' that record.
        If e.KeyChar = ChrW(Keys.Enter) Then 顯示記錄(Me.bnPosition.Text.Trim)
    End Sub

    Private Sub dgListGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgListGrid.CellContentClick
        ' Grid clicks load a record only in browse status, so a pending add or edit is not
        ' replaced; header clicks have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 And FStatus = "0" Then 顯示記錄(NoNull(Me.dgListGrid.Rows(e.RowIndex).Cells(FIDFieldName).Value))
    End Sub

    Private Sub bnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnList.Click
        切換清單(Me.SplitContainer1)
    End Sub

    Private Sub bnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnExit.Click
        Me.Close()
    End Sub
#End Region
End Class
