' Maintains die-mold records in D012_TmManager, keyed by TmNo, one record at a time behind a
' sortable, filterable list grid. FStatus holds the mode ("0" browse, "1" adding, "2" editing),
' and every mode change goes through 設定狀態 so input locks and toolbar buttons follow it. Load fixes
' the table name, key field and connection before CreateMainAdapter builds its SQL from them, then
' restores saved settings, fills the list and shows a record. Navigation, list clicks and the
' position box all end in 顯示記錄, which loads one row by ID and returns the form to browse mode.
' Save, cancel and delete work on the DataSet behind MyBS and then redisplay a record.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class F034_刀模管理
    Inherits System.Windows.Forms.Form

#Region "系統變數"


    '===== Member Variable
#End Region
#Region "取回出入庫數據"
    Private Sub F096_物料基資_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub
#End Region

    ''' <summary>
    ''' Recomputes every toolbar button from FStatus, the Allow flags and whether a record is
    ''' loaded; navigation and add only work while browsing, and save/cancel only while adding or
    ''' editing.
    ''' </summary>
    Public Sub SetButtons()
        Me.bnMoveFirst.Enabled = Me.FStatus = "0"
        Me.bnMovePrevious.Enabled = Me.FStatus = "0"
        Me.bnMoveNext.Enabled = Me.FStatus = "0"
        Me.bnMoveLast.Enabled = Me.FStatus = "0"
        Me.bnAddNew.Enabled = (Me.FStatus = "0") And (AllowAddNew)
        ' For a String, MyID <> Nothing is False for both Nothing and "", so once 顯示記錄 clears MyID
        ' to "" the edit, delete and approval buttons stay disabled.
        Me.bnEdit.Enabled = (Me.FStatus = "0") And (MyID <> Nothing) And (AllowEdit)
        Me.bnSave.Enabled = (Me.FStatus = "1") Or (Me.FStatus = "2")
        Me.bnCancel.Enabled = (Me.FStatus = "1") Or (Me.FStatus = "2")
        Me.bnPrint.Enabled = (Me.FStatus = "0") And (AllowPrint)
        Me.bnPosition.ReadOnly = (Me.FStatus <> "0")
        Me.bnDelete.Enabled = (Me.FStatus = "0") And (MyID <> Nothing) And (AllowEdit)
        ' This second assignment to bnPrint.Enabled is the one that takes effect, so print also
        ' needs a loaded record and AllowEdit.
        Me.bnPrint.Enabled = (Me.FStatus = "0") And (MyID <> Nothing) And (AllowEdit)
        Me.bnApplyfor.Enabled = (Me.FStatus = "0") And (MyID <> Nothing) And (AllowEdit)
        Me.bnApprov.Enabled = (Me.FStatus = "0") And (MyID <> Nothing) And (AllowEdit)
    End Sub

    Private Sub F034_刀模管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MyTableStatus = "0"
        Me.TabControl1.Visible = False           ' 將輸入欄隱藏
        Me.SplitContainer1.Panel1Collapsed = True ' 將輸入欄隱藏
        ' Runs before the Allow flags are set, so add and edit start disabled; each Allow setter
        ' below calls SetButtons again.
        SetButtons()
        SetGridList()
        SetGrid3()
        Me.bnPrint.Visible = False
        StartFlage = False
        SetTextBox()
        Me.CombSort.Items.Clear()
        With Me.CombSort.Items
            .Add("刀模號")
            .Add("樣式")
            .Add("產品代號") : .Add("產品名稱") : .Add("廠商") : .Add("存放處") : .Add("備註")
        End With
        ' Only a starting value; 讀取預設程式設定 later replaces it with the saved sort.
        Me.CombSort.Text = "刀模號"
        With Me.ComboBox4.Items
            .Clear()
            .Add("刀模號") : .Add("樣式")
            .Add("產品代號") : .Add("產品名稱") : .Add("廠商") : .Add("存放處") : .Add("備註")
        End With

        CustomizeListGridView()
        With Me.TabControl1.TabPages
            ' These must be set before CreateMainAdapter, which builds its SELECT from MyTableName
            ' and MyIDFieldName and uses MyConnection; GetNewId also reads FristNoTxt.
            FristNoTxt = "TM"
            MyIDFieldName = "TmNo"
            MyTableName = "D012_TmManager"
            Me.MyConnection = TelverelConn
            Me.ToolStripLabel1.Text = "物料代號"

            VisibButton = True '顯示工具列按鈕
            CreateMainAdapter()
            AllowPrint = True
            AllowAddNew = True
            AllowEdit = True
            StartFlage = True

            .Remove(Me.TabControl1.TabPages("TabPage2"))
            .Remove(Me.TabControl1.TabPages("TabPage3"))
            讀取預設程式設定()
            重新整理()
            最後一筆()
        End With
    End Sub

    ''' <summary>
    ''' Restores the saved list sort and splitter position; a stored distance under 200 (for example
    ''' 0) is raised to 200 so the list pane is not squeezed shut.
    ''' </summary>
    Sub 讀取預設程式設定()
        Me.CombSort.Text = My.Settings.TM_ListSort
        Me.SplitContainer1.SplitterDistance = My.Settings.TM_SplitterDistance
        If Me.SplitContainer1.SplitterDistance < 200 Then Me.SplitContainer1.SplitterDistance = 200
    End Sub

#Region "property"
    Public Property FristNoTxt() As String
        Get
            Return fFristNoTxt
        End Get
        Set(ByVal value As String)
            fFristNoTxt = value
        End Set
    End Property

    Public Property IsShowFindId() As String
        Get
            Return fIsShowFindId
        End Get
        Set(ByVal value As String)
            fIsShowFindId = value
        End Set
    End Property

    Public Property ListSqlSTR() As String
        Get
            Return FListSqlSTR
        End Get
        Set(ByVal value As String)
            FListSqlSTR = value
        End Set
    End Property

    Public Property MyTableStatus() As String
        Get
            Return FStatus
        End Get
        Set(ByVal value As String)
            FStatus = value
        End Set
    End Property


    ''' <summary>
    ''' Besides storing the source, the setter attaches it to BindingNavigator1, so assigning MyBS
    ''' also rewires the navigator.
    ''' </summary>
    Public Property MyBS() As BindingSource
        Get
            Return FBindingSource
        End Get
        Set(ByVal value As BindingSource)
            FBindingSource = value
            Me.BindingNavigator1.BindingSource = value
        End Set
    End Property

    Public Property dtBrowse() As DataTable
        Get
            Return FdtBrowse
        End Get
        Set(ByVal value As DataTable)
            FdtBrowse = value
        End Set
    End Property

    Public Property Ds() As DataSet
        Get
            Return FDs
        End Get
        Set(ByVal value As DataSet)
            FDs = value
        End Set
    End Property


    Public Property dtAddNewBrowse() As DataTable
        Get
            Return FdtAddNewBrowse
        End Get
        Set(ByVal value As DataTable)
            FdtAddNewBrowse = value
        End Set
    End Property

    Public Property DtEdit() As DataTable
        Get
            Return FDtEdit
        End Get
        Set(ByVal value As DataTable)
            FDtEdit = value
        End Set
    End Property

    Public Property VisibButton() As Boolean
        Get
            Return FVisibButton
        End Get
        Set(ByVal value As Boolean)
            FVisibButton = value
        End Set
    End Property
    Public Property MyID() As String
        Get
            Return FID
        End Get
        Set(ByVal value As String)
            FID = value
        End Set
    End Property
    Public Property OldID() As String
        Get
            Return OID
        End Get
        Set(ByVal value As String)
            OID = value
        End Set
    End Property
    Public Property NowID() As String
        Get
            Return NID
        End Get
        Set(ByVal value As String)
            NID = value
        End Set
    End Property
    Public Property IsChangeFlag() As Boolean
        Get
            Return IsChangeFlg
        End Get
        Set(ByVal value As Boolean)
            IsChangeFlg = value
        End Set
    End Property
    Public Property beEdit() As Boolean
        Get
            Return beEditFlag
        End Get
        Set(ByVal value As Boolean)
            beEditFlag = value
        End Set
    End Property
    Public Property beAddNew() As Boolean
        Get
            Return beAddNewFlag
        End Get
        Set(ByVal value As Boolean)
            beAddNewFlag = value
        End Set
    End Property


    Public Property MyTableName() As String
        Get
            Return FTableName
        End Get
        Set(ByVal value As String)
            FTableName = value
        End Set
    End Property
    Public Property MyIDFieldName() As String
        Get
            Return FIDFieldName
        End Get
        Set(ByVal value As String)
            FIDFieldName = value
        End Set
    End Property
    Public Property MyConnection() As SqlConnection
        Get
            Return FConnection
        End Get
        Set(ByVal value As SqlConnection)
            FConnection = value
        End Set
    End Property

    ''' <summary>
    ''' Each Allow setter calls SetButtons immediately, so changing a permission updates the toolbar
    ''' without another call.
    ''' </summary>
    Public Property AllowPrint() As Boolean
        Get
            Return fAllowPrint
        End Get
        Set(ByVal value As Boolean)
            fAllowPrint = value
            SetButtons()
        End Set
    End Property

    Public Property StartFlage() As Boolean
        Get
            Return fStartFlage
        End Get
        Set(ByVal value As Boolean)
            fStartFlage = value    ''   如果为false 设置按钮等不起作用
        End Set
    End Property
    Public Property AllowAddNew() As Boolean
        Get
            Return fAllowAddNew
        End Get
        Set(ByVal value As Boolean)
            fAllowAddNew = value    ''   如果為false 設置新增按鈕等不起作用
            SetButtons()
        End Set
    End Property

    Public Property AllowEdit() As Boolean
        Get
            Return fAllowEdit
        End Get
        Set(ByVal value As Boolean)
            fAllowEdit = value    ''   如果为false 设置编辑按钮等不起作用
            SetButtons()
        End Set
    End Property
#End Region

#Region " User Methods "
    ''' <summary>
    ''' IdType 0 means the key comes from GetNewId, so txtID is drawn borderless like a label;
    ''' otherwise it gets a 3D border for typing. Always returns True, so add is never blocked here.
    ''' </summary>
    Public Function BeforeAddNew() As Boolean

        If IdType = 0 Then
            txtID.BorderStyle = BorderStyle.None
        Else
            txtID.BorderStyle = BorderStyle.Fixed3D
        End If
        Return True
    End Function

    ''' <summary>
    ''' Empty overridable hook; a derived form can supply the behaviour.
    ''' </summary>
    Public Overridable Sub ChangeUpdate()

    End Sub
    Public Overridable Sub AfterAddNew()

    End Sub

    Public Overridable Sub AfterOpenMdb()

    End Sub

    Public Overridable Sub AfterCancel()

    End Sub

    Public Overridable Sub Serach()

    End Sub
    Public Overridable Sub Find()

    End Sub
#End Region

#Region "樣板機制"
    Sub SetGridList()
        設定清單格(Me.dgListGrid)
    End Sub

    Sub SetGrid3()
        設定清單格(Me.dgDeliveryList)
    End Sub

    ''' <summary>
    ''' 瀏覽時輸入欄位唯讀；刀模號由程式編號 (IdType 0) 時一律唯讀，否則只在新增時可輸入。
    ''' </summary>
    Sub SetTextBox()
        設定輸入(Me.FStatus = "0", Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10)
        Me.txtID.ReadOnly = (Me.FStatus <> "1") Or (IdType = 0)
    End Sub

    Sub CustomizeListGridView()
        設定清單欄位(Me.dgListGrid, "TmNo", "刀模號", "TmStyle", "樣式", "ProductNo", "產品代號", "ProductName", "產品名稱",
                     "FactoryName", "廠商", "StoragePlace", "存放處", "Remark", "備註", "TmSize", "尺寸", "TmMaterial", "材質")
    End Sub

    ''' <summary>
    ''' 一筆刀模的 Adapter (以 @p0 取刀模號)、資料集與 BindingSource，並繫結輸入欄位。
    ''' </summary>
    Sub CreateMainAdapter()
        ' Selects only the row whose key equals @p0, so the DataSet holds at most the one record
        ' being shown, not the whole table.
        FMainDa = 建立Adapter("SELECT * FROM " & MyTableName & " WHERE " & MyIDFieldName & "=@p0", MyConnection, "")
        MyBS = 建立記錄來源(FMainDa, MyTableName)
        ' FDs is the DataSet behind MyBS; save, cancel and delete later reach the row through
        ' FDs.Tables(MyTableName).
        FDs = MyBS.DataSource
        繫結欄位(MyBS, Me.txtID, "TmNo", Me.TextBox2, "TmStyle", Me.TextBox3, "ProductNo", Me.TextBox4, "ProductName",
                 Me.TextBox5, "FactoryName", Me.TextBox6, "StoragePlace", Me.TextBox7, "Remark", Me.TextBox8, "PhotoPath", Me.TextBox9, "TmSize", Me.TextBox10, "TmMaterial",
                 Me.TxtCreateUser, "CreateUser", Me.txtCreateDate, "CreateDate", Me.txtModifyUser, "ModifyUser", Me.txtModifyDate, "ModifyDate")
    End Sub

    ''' <summary>
    ''' 清單依 CombSort 排序；ComboBox5 不空白時只列 ComboBox4 所選欄位含該文字的刀模。
    ''' </summary>
    Function 重新整理() As Boolean
        ' Rebuilds the list from the table using the current sort and filter combos; the return
        ' value is True only when at least one row matched.
        FdtBrowse = 排序篩選清單(Me.dgListGrid, MyTableName, Me.CombSort.Text, Me.ComboBox4.Text, Me.ComboBox5.Text)
        Return FdtBrowse.Rows.Count > 0
    End Function

    Sub 最後一筆()
        顯示記錄(清單移動(Me.dgListGrid, 2, MyIDFieldName))
    End Sub

    ''' <summary>
    ''' 顯示該刀模與其照片 (照片檔不存在時不顯示)，回到瀏覽狀態。
    ''' </summary>
    Sub 顯示記錄(ByVal ID As String)
        ' Set before loading so a successful load keeps it; a failed load clears it to "", which
        ' turns off the record-dependent buttons.
        MyID = ID
        If Not 載入記錄(FMainDa, MyBS, ID, Me.dgListGrid, Me.BindingNavigator1, MyIDFieldName) Then MyID = ""     '找不到時沒有目前的記錄
        ' TextBox8 is bound to PhotoPath, so the photo follows the record just loaded;
        ' mblnPhotoExist records whether the file was found.
        mblnPhotoExist = 顯示照片(Me.TextBox8.Text, Me.picDst2, Me.picSrc2, Me.imgView2)
        設定狀態("0")
    End Sub

    ''' <summary>
    ''' FStatus must change first because SetTextBox and SetButtons both read it.
    ''' </summary>
    Sub 設定狀態(ByVal Status As String)
        MyTableStatus = Status
        SetTextBox()
        SetButtons()
    End Sub

    ''' <summary>
    ''' FristNoTxt 之後接四位流水號，為現有最大編號的下一號 (第一號為 TM0001)。
    ''' </summary>
    Public Function GetNewId() As String
        ' MAX over keys LIKE 'TM%' returns the highest existing number; the prefix goes in as
        ' parameter @p0 rather than being concatenated.
        Dim LastNo As String = NoNull(SqlScalarFun("SELECT MAX(" & MyIDFieldName & ") FROM " & MyTableName & " WHERE " & MyIDFieldName & " LIKE @p0", FristNoTxt & "%"))
        ' Example: LastNo "TM0041" gives Mid from position 3 = "0041", Val 41, plus 1 = 42,
        ' formatted "0000", so "TM0042". An empty LastNo gives Val 0, hence TM0001.
        Return FristNoTxt & Format(Val(Mid(LastNo, FristNoTxt.Length + 1)) + 1, "0000")
    End Function
#End Region

#Region "事件"
    ''' <summary>
    ''' Also bound to CombSort's Click event rather than a selection-change event.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, CombSort.Click
        重新整理()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress, TextBox8.KeyPress, TextBox9.KeyPress, TextBox10.KeyPress
        下一欄(sender, e)
    End Sub

    Private Sub bnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAddNew.Click
        If BeforeAddNew() = False Then Exit Sub
        ' With IdType 0 the new row is prefilled with the next generated key; otherwise the key is
        ' left for the user, and txtID is writable only in status "1".
        If IdType = 0 Then 新增記錄(MyBS, MyIDFieldName, GetNewId()) Else 新增記錄(MyBS)
        設定狀態("1")
    End Sub

    Private Sub bnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        設定狀態("2")
    End Sub

    Private Sub bnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnSave.Click
        ' Status "1" tells 存檔記錄 the row is new. On success the list is rebuilt and the saved key
        ' reloaded, which returns to browse; on failure the form stays in add or edit mode so the
        ' input is kept.
        If 存檔記錄(MyBS, FStatus = "1", FMainDa, FDs.Tables(MyTableName)) Then
            重新整理()
            顯示記錄(Me.txtID.Text)
        End If
    End Sub

    Private Sub bnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        ' CancelEdit ends the binding edit, then RejectChanges drops the added or modified row
        ' from the DataSet before the old record is reloaded.
        MyBS.CancelEdit()
        ' bnAddNew never changes MyID, so after a cancelled add this reloads the record that was
        ' showing before.
        FDs.RejectChanges()
        顯示記錄(MyID)
    End Sub

    Private Sub bnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDelete.Click
        ' After a successful delete the list is rebuilt and a record from the list is shown, since
        ' MyID no longer exists.
        If 刪除記錄(MyBS, MyID, FMainDa, FDs.Tables(MyTableName)) Then
            重新整理()
            最後一筆()
        End If
    End Sub

    ''' <summary>
    ''' All four move buttons share this handler; 移動方向 turns the clicked button into a direction for
    ''' 清單移動, and the ID it returns is loaded.
    ''' </summary>
    Private Sub bnMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnMoveFirst.Click, bnMovePrevious.Click, bnMoveNext.Click, bnMoveLast.Click
        顯示記錄(清單移動(Me.dgListGrid, 移動方向(sender), MyIDFieldName))
    End Sub

    Private Sub bnPosition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bnPosition.KeyPress
        ' Enter loads the typed key directly; the box is read-only outside browse mode, so this
        ' cannot interrupt an edit.
        If e.KeyChar = ChrW(Keys.Enter) Then 顯示記錄(Me.bnPosition.Text.Trim)
    End Sub

    Private Sub dgListGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgListGrid.CellContentClick
        ' RowIndex -1 is the header row; clicks while adding or editing are ignored so unsaved
        ' input is not replaced by another record.
        If e.RowIndex >= 0 And FStatus = "0" Then 顯示記錄(NoNull(Me.dgListGrid.Rows(e.RowIndex).Cells(MyIDFieldName).Value))
    End Sub

    Private Sub bnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnList.Click
        切換清單(Me.SplitContainer1)
    End Sub

    Private Sub bnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnExit.Click
        Me.Close()
    End Sub
#End Region

End Class
