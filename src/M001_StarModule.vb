Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' 程式進入點與共用變數、共用函數。
''' </summary>
Module M001_StarModule
    ''' <summary>
    ''' Every setting below is read before the first form is created, since the helper functions in
    ''' this module read PwsSourceString, SqlVerFlag and UserName on each call.
    ''' </summary>
    Public UserName As String           '使用者名稱
    Public LanguageID As String         '介面語系
    Public SqlVerFlag As Boolean        'True: SQL Server 版；False: Access (Jet) 版
    Public PwsSourceString As String    '連線字串 (Jet 時為資料庫檔案路徑)
    Public CompanyName1 As String       '公司名稱
    Public TelverelConn As SqlConnection

    ''' <summary>
    ''' 讀入設定後開啟第一個參數所指的畫面，沒有參數時開啟會計傳票。
    ''' </summary>
    Public Sub Main(ByVal args As String())
        PwsSourceString = My.Settings.SqlConnectionString
        SqlVerFlag = My.Settings.SqlVerFlag
        UserName = My.Settings.UserName
        LanguageID = My.Settings.LanguageID
        CompanyName1 = My.Settings.CompanyName
        TelverelConn = New SqlConnection(PwsSourceString)
        Application.EnableVisualStyles()
        Dim FormName As String = If(args.Length > 0, args(0), "F005A_會計傳票")
        ' With no argument the voucher form opens. An argument such as F016_分類帳 becomes the type
        ' name LabPrintNet.F016_分類帳, which must be a Form with a parameterless constructor.
        ' Type.GetType with True throws when the name is unknown, and CType throws when the
        ' instance is not a Form.
        Application.Run(CType(Activator.CreateInstance(Type.GetType("LabPrintNet." & FormName, True)), Form))
    End Sub

    Public Function NoNull(ByVal Value As Object) As String
        ' Nothing and DBNull both become "", so callers can pass the result to Val and get 0 for a
        ' missing value.
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return Value.ToString
    End Function

    ''' <summary>
    ''' 依 SqlVerFlag 開啟連線，由 Conn 傳回，並傳回該語法已開啟的 DataReader。
    ''' </summary>
    Public Function SA000_設定連線(ByVal SqlStr As String, ByRef Conn As Object) As Object
        ' The caller gets back both the open connection, through Conn, and the open reader, and
        ' must close them. The SQL Server branch and the Jet branch return readers of different
        ' classes, so the result is used late-bound.
        If SqlVerFlag Then
            Conn = New SqlConnection(PwsSourceString)
            Conn.Open()
            Return New SqlCommand(SqlStr, Conn).ExecuteReader()
        Else
            Dim Builder As New OleDbConnectionStringBuilder
            Builder.Provider = "Microsoft.Jet.OLEDB.4.0"
            Builder.DataSource = PwsSourceString
            Conn = New OleDbConnection(Builder.ConnectionString)
            Conn.Open()
            Return New OleDbCommand(SqlStr, Conn).ExecuteReader()
        End If
    End Function

    ''' <summary>
    ''' 執行一段不傳回資料的語法，傳回影響筆數。
    ''' </summary>
    Public Function SqlCommandFun(ByVal SqlStr As String, ByVal ParamArray Values As Object()) As Integer
        Using Conn As New SqlConnection(PwsSourceString)
            Return 建立命令(SqlStr, Conn, Values).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' 執行查詢並傳回第一列第一欄，無資料時傳回 DBNull。
    ''' </summary>
    Public Function SqlScalarFun(ByVal SqlStr As String, ByVal ParamArray Values As Object()) As Object
        Using Conn As New SqlConnection(PwsSourceString)
            Dim Result As Object = 建立命令(SqlStr, Conn, Values).ExecuteScalar()
            ' ExecuteScalar gives Nothing when the query returns no row and DBNull when the first
            ' value is NULL. Both become DBNull here, so callers only need to test IsDBNull.
            Return If(Result Is Nothing, DBNull.Value, Result)
        End Using
    End Function

    ''' <summary>
    ''' 開啟連線並建立語法命令，@p0、@p1… 依序取 Values。
    ''' </summary>
    Private Function 建立命令(ByVal SqlStr As String, ByVal Conn As SqlConnection, ByVal Values As Object()) As SqlCommand
        ' Conn must still be closed when it is passed in; it is opened here, so closing it belongs
        ' to the caller's Using block.
        Conn.Open()
        Dim Cmd As New SqlCommand(SqlStr, Conn)
        For i As Integer = 0 To Values.Length - 1
            ' Placeholders are matched by name, so Values(0) fills @p0 and Values(1) fills @p1.
            ' AddWithValue takes the SQL type from each value's .NET type.
            Cmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Return Cmd
    End Function

    ''' <summary>
    ''' 模式 1：四捨五入 (中間值遠離零) 至指定小數位數。
    ''' </summary>
    Public Function RoundA(ByVal Value As Decimal, ByVal Digits As Integer, ByVal Mode As Integer) As Decimal
        ' Example: 2.345 with Digits 2 gives 2.35, and -2.5 with Digits 0 gives -3. Banker's
        ' rounding would give 2.34 and -2.
        Return Math.Round(Value, Digits, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' 目前使用者對該程式 (繁簡任一名稱) 是否有此權限；沒有時依 ShowMsg 顯示訊息。
    ''' </summary>
    Public Function GetUserAdmission(ByVal ProgramName As String, ByVal ProgramNameGB As String, ByVal RightField As String, ByVal ShowMsg As Boolean) As Boolean
        ' A user without a matching row gets DBNull, which NoNull and Val turn into 0, so a
        ' missing row counts as no permission.
        Dim Right As Object = SqlScalarFun("SELECT " & RightField & " FROM A000_UserAdmission WHERE UserName=@p0 AND (ProgramName=@p1 OR ProgramName=@p2)", UserName, ProgramName, ProgramNameGB)
        If Val(NoNull(Right)) <> 0 Then Return True
        If ShowMsg Then MsgBox("您沒有「" & ProgramName & "」的" & RightField & "權限。", MsgBoxStyle.Exclamation)
        Return False
    End Function

    ''' <summary>
    ''' 該年度是否已經結轉。
    ''' </summary>
    Public Function 是否轉結(ByVal 年度 As Long) As Boolean
        Return Val(NoNull(SqlScalarFun("SELECT COUNT(*) FROM D005_YearClosing WHERE ClosingYear=@p0", 年度))) > 0
    End Function
End Module
