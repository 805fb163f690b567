Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' 日記帳報表：公司名稱、內外帳、期間與科目、帳冊。
''' </summary>
Public Class P015_日記帳報表
    Inherits ReportDocument

    Public Sub New()
        ' Each name becomes a text object in ReportDefinition.ReportObjects; looking up a name not
        ' listed here throws.
        MyBase.New("CompanyText", "Text19", "Text21", "Text22")
    End Sub
End Class

''' <summary>
''' 分類帳報表：公司名稱、期間、帳冊。
''' </summary>
Public Class P016_分類帳報表
    Inherits ReportDocument

    Public Sub New()
        ' The same list as the journal report, without Text19.
        MyBase.New("CompanyText", "Text21", "Text22")
    End Sub
End Class

''' <summary>
''' 損益表：公司名稱、期間、帳冊。
''' </summary>
Public Class P017_損益表
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("CompanyText", "Text21", "Text22")
    End Sub
End Class
