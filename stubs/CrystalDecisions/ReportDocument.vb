' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine), which is not
' served for Linux: a report holds its named text objects and the rows handed to SetDataSource.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private ReadOnly FDefinition As New ReportDefinition
        Private FData As DataTable

        ''' <summary>
        ''' A report class of the program names the text objects its layout has.
        ''' </summary>
        Protected Sub New(ByVal ParamArray TextObjectNames As String())
            For Each Name As String In TextObjectNames
                FDefinition.ReportObjects.Add(New TextObject(Name))
            Next
        End Sub

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return FDefinition
            End Get
        End Property

        Public ReadOnly Property DataSource() As DataTable
            Get
                Return FData
            End Get
        End Property

        Public Sub SetDataSource(ByVal Data As DataTable)
            FData = Data
        End Sub
    End Class

    Public Class ReportDefinition
        Private ReadOnly FObjects As New ReportObjects

        Public ReadOnly Property ReportObjects() As ReportObjects
            Get
                Return FObjects
            End Get
        End Property
    End Class

    Public Class ReportObjects
        Inherits List(Of ReportObject)

        ''' <summary>
        ''' The object of that name; an unknown name fails, as in the real runtime.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal Name As String) As ReportObject
            Get
                Dim Found As ReportObject = Find(Function(o) o.Name = Name)
                If Found Is Nothing Then Throw New IndexOutOfRangeException("Invalid report object name: " & Name)
                Return Found
            End Get
        End Property
    End Class

    Public Class ReportObject
        Public ReadOnly Property Name As String

        Public Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub
    End Class

    Public Class TextObject
        Inherits ReportObject

        Public Property Text As String = ""

        Public Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub
    End Class
End Namespace
