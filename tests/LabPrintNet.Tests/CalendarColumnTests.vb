Imports LabPrintNet

Public Class CalendarColumnTests
    ''' <summary>
    ''' A yyyyMMdd cell opens in the DateTimePicker as that date, and a date picked there is
    ''' written back to the cell.
    ''' </summary>
    <Fact>
    Public Sub CalendarColumn_EditsACellDate()
        Using Frm As New Form
            Dim Grid As New DataGridView With {.Dock = DockStyle.Fill}
            Frm.Controls.Add(Grid)
            Grid.Columns.Add(New CalendarColumn With {.Name = "SubpoenaDate"})
            Grid.Rows.Add()
            Grid.Rows(0).Cells(0).Value = "20261215"
            Frm.Show()
            Grid.CurrentCell = Grid.Rows(0).Cells(0)
            Assert.True(Grid.BeginEdit(False))
            Dim Picker As DateTimePicker = Grid.EditingControl
            Assert.Equal(#12/15/2026#, Picker.Value.Date)
            Picker.Value = #1/2/2027#
            Assert.True(Grid.EndEdit())
            Assert.Equal(#1/2/2027#, CDate(Grid.Rows(0).Cells(0).Value).Date)
        End Using
    End Sub

    <Fact>
    Public Sub CalendarColumn_RefusesAnotherCellTemplate()
        Dim Column As New CalendarColumn
        Assert.Throws(Of InvalidCastException)(Sub() Column.CellTemplate = New DataGridViewCheckBoxCell)
    End Sub
End Class
