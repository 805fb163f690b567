Imports LabPrintNet

Public Class RecordScreenTests
    Inherits DatabaseTest

    Private Shared Sub Click(ByVal Nav As BindingNavigator, ByVal Button As String)
        Nav.Items(Button).PerformClick()
    End Sub

    Private Shared Sub Find(ByVal Nav As BindingNavigator, ByVal No As String)
        Nav.Items("bnPosition").Text = No
        GetType(ToolStripTextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Nav.Items("bnPosition"), {New KeyPressEventArgs(ChrW(Keys.Enter))})
    End Sub

    Private Shared Function Listed(ByVal Grid As DataGridView, ByVal Column As String) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) NoNull(r.Cells(Column).Value)).ToArray()
    End Function

    Private Shared Function PhotoFile() As String
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using Photo As New Bitmap(400, 300)
            Photo.Save(Path, Imaging.ImageFormat.Png)
        End Using
        Return Path
    End Function

    ''' <summary>
    ''' A new mold is numbered TM0001, then TM0002; saved, it is listed and shown with its photo.
    ''' </summary>
    <Fact>
    Public Sub Mold_AddedSavedListedAndShownWithItsPhoto()
        Dim Photo As String = PhotoFile()
        Using Frm As New F034_刀模管理
            Frm.Show()
            Click(Frm.BindingNavigator1, "bnAddNew")
            Assert.Equal("TM0001", Frm.txtID.Text)
            Frm.TextBox4.Text = "紙盒A"
            Frm.TextBox8.Text = Photo
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.Equal({"TM0001"}, Listed(Frm.dgListGrid, "TmNo"))
            Assert.Equal("紙盒A", SqlScalarFun("SELECT ProductName FROM D012_TmManager WHERE TmNo='TM0001'"))
            Assert.True(Frm.imgView2.Visible)

            Click(Frm.BindingNavigator1, "bnAddNew")
            Assert.Equal("TM0002", Frm.txtID.Text)
            Frm.TextBox8.Text = "/nowhere/none.png"
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.False(Frm.imgView2.Visible)
        End Using
        IO.File.Delete(Photo)
    End Sub

    ''' <summary>
    ''' Browsing allows adding, editing and moving; adding and editing allow only save and cancel.
    ''' </summary>
    <Fact>
    Public Sub Mold_ButtonsFollowTheStatus()
        SqlCommandFun("INSERT INTO D012_TmManager (TmNo, ProductName) VALUES ('TM0001', '紙盒A')")
        Using Frm As New F034_刀模管理
            Frm.Show()
            Dim Enabled = Function() String.Join(",", {"bnAddNew", "bnEdit", "bnDelete", "bnSave", "bnCancel", "bnMoveNext"}.Where(Function(b) Frm.BindingNavigator1.Items(b).Enabled))
            Assert.Equal("bnAddNew,bnEdit,bnDelete,bnMoveNext", Enabled())
            Click(Frm.BindingNavigator1, "bnEdit")
            Assert.Equal("bnSave,bnCancel", Enabled())
            Assert.False(Frm.TextBox4.ReadOnly)
            Click(Frm.BindingNavigator1, "bnCancel")
            Assert.True(Frm.TextBox4.ReadOnly)
            Click(Frm.BindingNavigator1, "bnAddNew")
            Assert.Equal("bnSave,bnCancel", Enabled())
        End Using
    End Sub

    ''' <summary>
    ''' The list is sorted by the chosen field and filtered by a field's text; a number typed
    ''' into the toolbar shows that mold; a mold is deleted once confirmed; after a number that
    ''' isn't there nothing can be edited or deleted.
    ''' </summary>
    <Fact>
    Public Sub Mold_ListSortedFilteredFoundAndDeleted()
        SqlCommandFun("INSERT INTO D012_TmManager (TmNo, ProductName, FactoryName) VALUES ('TM0001', '紙盒C', '甲廠'), ('TM0002', '紙盒A', '乙廠'), ('TM0003', '紙盒B', '乙廠')")
        Using Frm As New F034_刀模管理
            Frm.Show()
            Click(Frm.BindingNavigator1, "bnList")
            Frm.CombSort.Text = "產品名稱"
            Frm.Button1.PerformClick()
            Assert.Equal({"TM0002", "TM0003", "TM0001"}, Listed(Frm.dgListGrid, "TmNo"))
            Frm.ComboBox4.Text = "廠商"
            Frm.ComboBox5.Text = "乙"
            Frm.Button1.PerformClick()
            Assert.Equal({"TM0002", "TM0003"}, Listed(Frm.dgListGrid, "TmNo"))

            Find(Frm.BindingNavigator1, "TM0001")
            Assert.Equal("紙盒C", Frm.TextBox4.Text)
            CloseDialog(Sub() Click(Frm.BindingNavigator1, "bnDelete"), DialogResult.No)
            Assert.Equal(3, SqlScalarFun("SELECT COUNT(*) FROM D012_TmManager"))
            CloseDialog(Sub() Click(Frm.BindingNavigator1, "bnDelete"), DialogResult.Yes)
            Assert.Equal(0, SqlScalarFun("SELECT COUNT(*) FROM D012_TmManager WHERE TmNo='TM0001'"))

            Find(Frm.BindingNavigator1, "TM9999")
            Assert.False(Frm.BindingNavigator1.Items("bnEdit").Enabled Or Frm.BindingNavigator1.Items("bnDelete").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' A product is added under the number typed; a number that exists, or none, is refused by the
    ''' database, the screen says so and stays in adding.
    ''' </summary>
    <Fact>
    Public Sub Product_AddedUnderItsNumberAndADuplicateRefused()
        Using Frm As New F015_產品基本資料
            Frm.Show()
            Click(Frm.BindingNavigator1, "bnAddNew")
            Frm.txtID.Text = "P001"
            Frm.TextBox2.Text = "紙盒"
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.Equal({"P001"}, Listed(Frm.dgListGrid, "ProductNo"))
            Assert.Equal("紙盒", Frm.TextBox2.Text)
            Assert.False(Frm.imgView2.Visible)

            Click(Frm.BindingNavigator1, "bnAddNew")
            Frm.txtID.Text = "P001"
            Assert.StartsWith("存檔失敗", CStr(CloseDialog(Sub() Click(Frm.BindingNavigator1, "bnSave"))))
            Assert.True(Frm.BindingNavigator1.Items("bnSave").Enabled)
            Frm.txtID.Text = ""
            Assert.StartsWith("存檔失敗", CStr(CloseDialog(Sub() Click(Frm.BindingNavigator1, "bnSave"))))
            Assert.Equal(1, SqlScalarFun("SELECT COUNT(*) FROM D011_Product"))
        End Using
    End Sub

    ''' <summary>
    ''' A purchase with two lines is numbered by its date, saved with its lines, listed in its
    ''' date range and shown with its total; a line and then the whole purchase are deleted.
    ''' </summary>
    <Fact>
    Public Sub Purchase_SavedWithItsLinesThenALineAndThePurchaseDeleted()
        Dim Today8 As String = Format(Now, "yyyyMMdd")
        Using Frm As New F016_進貨管理
            Frm.Show()
            Click(Frm.BindingNavigator1, "bnAddNew")
            Frm.TxtFactoryName.Text = "甲廠"
            Dim Lines As DataTable = Frm.DGDetails.DataSource
            Lines.Rows.Add(Nothing, Nothing, "P001", "紙盒", 10, 5, 50)
            Lines.Rows.Add(Nothing, Nothing, "P002", "紙袋", 4, 2.5, 10)
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.Equal({Today8 & "001"}, Listed(Frm.dgListGrid, "PurchaseNo"))
            Assert.Equal("60", Frm.labSumTtotal.Text)
            Assert.Equal(2, SqlScalarFun("SELECT COUNT(*) FROM D010_PurchaseManagement_Details WHERE PurchaseNo=@p0", Today8 & "001"))

            Click(Frm.BindingNavigator1, "bnEdit")
            Lines.Rows(0).Delete()
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.Equal("10", Frm.labSumTtotal.Text)
            Assert.Equal("P002", SqlScalarFun("SELECT ProductNo FROM D010_PurchaseManagement_Details"))

            CloseDialog(Sub() Click(Frm.BindingNavigator1, "bnDelete"), DialogResult.Yes)
            Assert.Empty(Listed(Frm.dgListGrid, "PurchaseNo"))
            Assert.Equal(0, SqlScalarFun("SELECT COUNT(*) FROM D010_PurchaseManagement_Details"))
        End Using
    End Sub

    ''' <summary>
    ''' A line changed in the grid and saved without leaving its row is stored; a line typed into and
    ''' erased (text and number) is not, and cell changes keep one blank line at the end; a purchase
    ''' without a yyyyMMdd date is refused with a message and nothing is stored.
    ''' </summary>
    <Fact>
    Public Sub Purchase_EditedLineSavedErasedLineNotAndOneWithoutADateRefused()
        Dim No As String = Format(Now, "yyyyMMdd") & "001"
        SqlCommandFun("INSERT INTO D010_PurchaseManagement_Main (PurchaseNo, PurchaseControlDate) VALUES (@p0, @p1)", No, CInt(Format(Now, "yyyyMMdd")))
        SqlCommandFun("INSERT INTO D010_PurchaseManagement_Details (PurchaseNo, ItemNo, ProductNo, Quantity) VALUES (@p0, 1, 'P001', 10)", No)
        Using Frm As New F016_進貨管理
            Frm.Show()
            Click(Frm.BindingNavigator1, "bnEdit")
            Frm.DGDetails.CurrentCell = Frm.DGDetails.Rows(0).Cells("Quantity")
            Frm.DGDetails.BeginEdit(True)
            Frm.DGDetails.EditingControl.Text = "12"
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.Equal(12.0, SqlScalarFun("SELECT Quantity FROM D010_PurchaseManagement_Details"))
            Assert.Equal(1, SqlScalarFun("SELECT COUNT(*) FROM D010_PurchaseManagement_Details"))

            Click(Frm.BindingNavigator1, "bnEdit")
            For Each Column As String In {"ProductNo", "Quantity"}
                For Each Text As String In {"5", ""}
                    Frm.DGDetails.CurrentCell = Frm.DGDetails.Rows(1).Cells(Column)
                    Frm.DGDetails.BeginEdit(True)
                    Frm.DGDetails.EditingControl.Text = Text
                    Frm.DGDetails.EndEdit()
                Next
            Next
            Assert.Equal(2, Frm.DGDetails.Rows.Count)      'the stored line and one blank line
            Click(Frm.BindingNavigator1, "bnSave")
            Assert.Equal(1, SqlScalarFun("SELECT COUNT(*) FROM D010_PurchaseManagement_Details"))

            Click(Frm.BindingNavigator1, "bnAddNew")
            Frm.txtPurchaseControlDate.Text = ""
            Assert.StartsWith("進貨日期須為", CStr(CloseDialog(Sub() Click(Frm.BindingNavigator1, "bnSave"))))
            Assert.Equal(1, SqlScalarFun("SELECT COUNT(*) FROM D010_PurchaseManagement_Main"))
        End Using
    End Sub
End Class
