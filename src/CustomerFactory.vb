''' <summary>
''' Looks up customer and staff rows in the EL12, EL12B, EL17 and EL17A tables to work out a
''' customer's billing month, fill combo boxes and return delivery details. GetCustomMon and the
''' delivery-name loader run their queries through SA000_設定連線 and close the reader and connection it
''' hands back. The other two open their own connection: SqlClient with PwsSourceString as the
''' connection string when SqlVerFlag is set, otherwise the Jet OLE DB provider with PwsSourceString
''' as the data file. Each text argument placed in a query has its single quotes doubled.
''' </summary>
Module CustomerFactory
    '取得客戶結帳日
    '功能:以Table31代碼及要取第幾筆之值來取得相對應的資料
    Public Function GetCustomMon(ByVal Custom_Tx As String, ByRef ErrMessage As String) As String

        Dim Conn As Object = Nothing
        Dim RsTemp As Object
        Dim Bill_Day As Integer
        Dim Bill_Month As String

        ' The customer code is trimmed before use, and only the first returned row is read.
        RsTemp = SA000_設定連線("Select EL12.EL1212 From EL12 Where (EL12.EL121 = '" & Replace(Trim(Custom_Tx), "'", "''") & "' ) Order By EL12.EL121", Conn)
        If RsTemp.Read Then
            ' Val gives 0 for a null, blank, non-numeric or zero value, and 0 counts as False, so
            ' each of these ends as Bill_Day = 0, the same as a missing customer.
            If Val(NoNull(RsTemp.Item("EL1212"))) Then
                Bill_Day = RsTemp.Item("EL1212")
            Else
                Bill_Day = 0
            End If
        Else
            Bill_Day = 0
        End If

        ' ErrMessage is written only on the no-billing-day path; otherwise the caller's value is
        ' left unchanged.
        If Bill_Day = 0 Then
            '無結帳日
            ErrMessage = "不清楚客戶 " & Custom_Tx & " 的結帳日,結帳至" & Format(Now, "yyyy 年 M 月")
            Bill_Month = Format(Now, "yyyyMM")
            GetCustomMon = Bill_Month
        Else
            '有結帳日
            If Val(Format(Now, "dd")) <= Bill_Day Then
                ' A day of the month up to and including the billing day falls in the current
                ' month, and later days fall in the next: with billing day 25, the 25th gives this
                ' month's yyyyMM and the 26th gives next month's.
                Bill_Month = Format(Now, "yyyyMM")
            Else
                ' Only the year and month of the shifted date are kept, so DateAdd clamping the
                ' 31st to a shorter month does not matter; December rolls into January of the
                ' following year.
                Bill_Month = Format(DateAdd("m", 1, Now), "yyyyMM")
            End If
            GetCustomMon = Bill_Month
        End If

        RsTemp.CLOSE(): Conn.CLOSE()
    End Function


    ''' <summary>
    ''' Appends to Comb, without clearing it, every non-blank delivery name joined to customer Tf
    ''' through EL12.EL120 = EL12B.EL12B0, in name order; Tf is not trimmed here.
    ''' </summary>
    Public Sub 載入客戶全部送貨地點(ByVal Tf As String, ByVal Comb As System.Windows.Forms.ComboBox)
        Dim SQLStr As String
        Dim Conn As Object = Nothing
        Dim Rs As Object

        SQLStr = "Select EL12B.DeliveryName From EL12,EL12B Where (EL12.EL121 = '" + Replace(Tf, "'", "''") + "' ) And (EL12.EL120=EL12B.EL12B0) Order By EL12B.DeliveryName"

        Rs = SA000_設定連線(SQLStr, Conn)
        While Rs.Read
            If NoNull(Rs.Item("DeliveryName")) <> "" Then
                Comb.Items.Add(NoNull(Rs.Item("DeliveryName")))
            End If
        End While
        Rs.CLOSE(): Conn.CLOSE()
    End Sub


    ''' <summary>
    ''' Copies DeliveryName, el12b2, el12b3 and el12b5 from the first row matching both the customer
    ''' and the delivery name into the ByRef outputs and returns True. When no row matches it
    ''' returns False and leaves the outputs untouched. Exceptions are swallowed, so the result is
    ''' then False unless True was already assigned.
    ''' </summary>
    Public Function 取得送貨資訊(ByVal T客戶 As String, ByVal T送貨名稱 As String, ByRef T收貨公司 As String, ByRef T聯絡人 As String, ByRef T電話 As String, ByRef T收貨地址 As String) As Boolean
        Dim sqlx As String
        sqlx = "Select EL12.*,EL12B.* From EL12,EL12B Where (EL12B.DeliveryName = '" + Replace(T送貨名稱, "'", "''") + "' ) And (EL12.EL121 = '" + Replace(T客戶, "'", "''") + "' ) And EL12.EL120=EL12B.EL12B0"
        Try

            'SQL Server Select
            If SqlVerFlag Then
                Using sqlconn As New SqlClient.SqlConnection(PwsSourceString)
                    sqlconn.Open()
                    Dim mSqlComm As New SqlClient.SqlCommand(sqlx, sqlconn)
                    mSqlComm.ExecuteNonQuery()
                    Dim mmSqlDr As SqlClient.SqlDataReader = mSqlComm.ExecuteReader()
                    If mmSqlDr.Read Then
                        T收貨公司 = NoNull(mmSqlDr.Item("DeliveryName"))
                        T聯絡人 = NoNull(mmSqlDr.Item("el12b2"))
                        T電話 = NoNull(mmSqlDr.Item("el12b3"))
                        T收貨地址 = NoNull(mmSqlDr.Item("el12b5"))
                        取得送貨資訊 = True
                    Else
                        Return False
                    End If
                End Using
            Else
                'Access Select
                Dim Builder As New OleDb.OleDbConnectionStringBuilder
                Dim mOLEComm As OleDb.OleDbCommand
                Dim mmOLEDr As OleDb.OleDbDataReader
                Builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                Builder.DataSource = PwsSourceString
                Using oleConn As New OleDb.OleDbConnection(Builder.ConnectionString)
                    oleConn.Open()
                    mOLEComm = New OleDb.OleDbCommand(sqlx, oleConn)
                    mmOLEDr = mOLEComm.ExecuteReader
                    If mmOLEDr.Read Then
                        T收貨公司 = NoNull(mmOLEDr.Item("DeliveryName"))
                        T聯絡人 = NoNull(mmOLEDr.Item("el12b2"))
                        T電話 = NoNull(mmOLEDr.Item("el12b3"))
                        T收貨地址 = NoNull(mmOLEDr.Item("el12b5"))
                        取得送貨資訊 = True
                    Else
                        Return False
                    End If
                    oleConn.Close()
                    mmOLEDr = Nothing
                End Using

            End If

        Catch ex As Exception

        End Try

        Return 取得送貨資訊
    End Function

    ''' <summary>
    ''' Reloads Comb with the names of staff whose EL17A13 is null or empty. When Ft is given,
    ''' only names linked to an EL17 row whose EL171 starts with Ft are loaded, without duplicates.
    ''' Errors appear in a message box, and any names added before the failure stay in the list.
    ''' </summary>
    Public Sub 載入員工資料comb(ByVal Comb As ComboBox, ByVal Ft As String)
        Dim sqlx As String
        If Ft <> "" Then
            ' The join to EL17 can repeat a staff name once for each matching EL17 row, and
            ' DISTINCT collapses these repeats; any % or _ inside Ft still acts as a LIKE
            ' wildcard.
            sqlx = "Select DISTINCT EL17A2  From EL17,EL17A Where (EL17.EL171 like '" + Replace(Ft, "'", "''") + "%' ) And  (EL17A13 is null Or EL17A13 ='' )  AND  (EL17.EL170=EL17A.EL17A0) Order By EL17A.EL17A2"
        Else
            sqlx = "Select EL17A2 From EL17A WHERE ((EL17A13 is null Or EL17A13 ='' ) ) Order By EL17A.EL17A2"
        End If

        Comb.Items.Clear()
        Try
            If SqlVerFlag Then
                Using sqlconn As New SqlClient.SqlConnection(PwsSourceString)
                    sqlconn.Open()
                    Dim mmSqlComm As New SqlClient.SqlCommand(sqlx, sqlconn)
                    mmSqlComm.ExecuteNonQuery()
                    Dim mmSqlDr As SqlClient.SqlDataReader = mmSqlComm.ExecuteReader()
                    While mmSqlDr.Read
                        If NoNull(mmSqlDr.Item("EL17A2")) <> "" Then
                            Comb.Items.Add(NoNull(mmSqlDr.Item("EL17A2")))
                        End If
                    End While
                    sqlconn.Close()
                    mmSqlDr = Nothing
                End Using

            Else

                Dim Builder As New OleDb.OleDbConnectionStringBuilder
                Dim oleComm As OleDb.OleDbCommand
                Dim oleDr As OleDb.OleDbDataReader
                Builder.Provider = "Microsoft.Jet.OLEDB.4.0"
                Builder.DataSource = PwsSourceString
                Using oleConn As New OleDb.OleDbConnection(Builder.ConnectionString)
                    oleConn.Open()
                    oleComm = New OleDb.OleDbCommand(sqlx, oleConn)
                    oleDr = oleComm.ExecuteReader
                    While oleDr.Read
                        If NoNull(oleDr.Item("EL17A2")) <> "" Then
                            Comb.Items.Add(NoNull(oleDr.Item("EL17A2")))
                        End If
                    End While
                    oleConn.Close()
                    oleDr = Nothing
                End Using
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub


End Module
