Imports LabPrintNet

' The program keeps its connection string and user in shared fields, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the SQL Server stand-in in-process on a free loopback port with a new database (schema
''' and seed) and points the program at it, as the user "admin" of the seed.
''' </summary>
Public MustInherit Class DatabaseTest
    Implements IDisposable

    Private ReadOnly Server As SqlServer.TdsServer
    Private ReadOnly DatabaseFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")

    Protected Sub New()
        Dim Scripts As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
        Server = New SqlServer.TdsServer(0, DatabaseFile, IO.Path.Combine(Scripts, "schema.sql"), IO.Path.Combine(Scripts, "seed.sql"))
        Server.Start()
        M001_StarModule.PwsSourceString = "Data Source=127.0.0.1," & Server.Port & ";Initial Catalog=LabPrintNet;User ID=sa;Password=sa"
        M001_StarModule.TelverelConn = New SqlClient.SqlConnection(M001_StarModule.PwsSourceString)
        M001_StarModule.SqlVerFlag = True
        M001_StarModule.UserName = "admin"
        M001_StarModule.CompanyName1 = "測試公司"
    End Sub

    ''' <summary>
    ''' A voucher with its lines, each line given as account code, side and amount.
    ''' </summary>
    Protected Sub AddVoucher(ByVal No As String, ByVal SubpoenaDate As Integer, ByVal InsAndOutAcc As Integer, ByVal ParamArray Lines As Object())
        SqlCommandFun("INSERT INTO D004_Subpoena_Main (SubpoenaNo, SubpoenaDate, AccNo, InsAndOutAcc, Explain) VALUES (@p0, @p1, '001', @p2, '測試')", No, SubpoenaDate, InsAndOutAcc)
        For i As Integer = 0 To Lines.Length - 1 Step 3
            SqlCommandFun("INSERT INTO D004_Subpoena_Details (SubpoenaNo, ItemNo, SubjectCode, SubjectName, Borrow, Amount, Explain) VALUES (@p0, @p1, @p2, '', @p3, @p4, '')",
                          No, i \ 3 + 1, Lines(i), Lines(i + 1), Lines(i + 2))
        Next
    End Sub

    ''' <summary>
    ''' Runs the action and closes the first modal dialog it shows: the report viewer, a message box
    ''' (answered with Answer when given) or F004 (confirmed). Returns the report that the viewer
    ''' showed, the message box's text or F004's message.
    ''' </summary>
    Protected Function CloseDialog(ByVal Action As Action, Optional ByVal Answer As DialogResult = DialogResult.None) As Object
        Dim Shown As Object = Nothing
        Using Ticker As New Timer With {.Interval = 50}
            AddHandler Ticker.Tick,
                Sub()
                    For Each Dialog As Form In Application.OpenForms
                        If Not Dialog.Modal Then Continue For
                        Ticker.Stop()
                        Dim Choice As Button = Dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = Answer.ToString())
                        If TypeOf Dialog Is Frm_DeliveryReport2 Then
                            Shown = CType(Dialog, Frm_DeliveryReport2).CrystalReportViewer1.ReportSource
                        ElseIf TypeOf Dialog Is F004_新增留言 Then
                            Shown = CType(Dialog, F004_新增留言).TextBox1.Text
                            Choice = CType(Dialog, F004_新增留言).OK_Button
                        Else
                            Shown = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog)
                        End If
                        If Choice Is Nothing Then Dialog.Close() Else Choice.PerformClick()
                        Exit For
                    Next
                End Sub
            Ticker.Start()
            Action()
        End Using
        Return Shown
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlClient.SqlConnection.ClearAllPools()
        Server.Stop()
        IO.File.Delete(DatabaseFile)
    End Sub
End Class
