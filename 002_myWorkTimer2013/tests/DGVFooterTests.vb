''' <summary>
''' Tests DGVFooter, a control that holds the data grid Dgv and a second grid that acts as a footer
''' of column totals. Each test puts the control in a shown Form so that the grids have handles and
''' layout. It then binds, edits or changes Dgv and reads the result back from the footer grid that
''' Footer finds.
''' </summary>
Public Class DGVFooterTests

    ''' <summary>
    ''' The footer is the child DataGridView that is not Dgv; First throws if the control holds no
    ''' second grid.
    ''' </summary>
    Private Shared Function Footer(control As DGVFooter) As DataGridView
        Return control.Controls.OfType(Of DataGridView)().First(Function(g) g IsNot control.Dgv)
    End Function

    ' Only the decimal-hours list is set; the other lists keep their default, Nothing.
    <Fact>
    Public Sub TotalsEachColumnTypeAndFollowsAnEditWhenOnlyTheDecimalHoursListIsSet()
        Dim table As New Data.DataTable
        table.Columns.Add("Days", GetType(Integer))
        table.Columns.Add("Amount", GetType(Decimal))
        table.Columns.Add("Hours", GetType(String))
        ' The hours are stored as text in the current culture, like the expected
        ' (8.75).ToString("0.00"), so the test holds under any decimal separator.
        table.Rows.Add(2, 1.5D, (7.5).ToString)
        table.Rows.Add(3, 2.25D, (1.25).ToString)
        Dim control As New DGVFooter With {.Dock = DockStyle.Fill, .CalcHeaderStringHourMinutesDec = {"Hours"}}
        Using host As New Form
            host.Controls.Add(control)
            host.Show()
            control.Dgv.DataSource = table
            Dim foot As DataGridView = Footer(control)
            ' Each column is summed in its own type: Days 2 + 3 = 5 as Integer, Amount 1.5 + 2.25
            ' = 3.75 as Decimal, and Hours 7.5 + 1.25 = 8.75 as text with two decimals.
            Assert.Equal(New Object() {5, 3.75D, (8.75).ToString("0.00")}, {foot.Rows(0).Cells(0).Value, foot.Rows(0).Cells(1).Value, foot.Rows(0).Cells(2).Value})
            ' Changing row 0's Amount from 1.5 to 4 must move the total to 4 + 2.25 = 6.25 without
            ' binding again.
            control.Dgv.Rows(0).Cells("Amount").Value = 4D
            Assert.Equal(6.25D, foot.Rows(0).Cells(1).Value)
        End Using
    End Sub

    ' A column added in code has no DataPropertyName.
    <Fact>
    Public Sub FooterFollowsTheWidthAndRemovalOfAnUnboundColumn()
        Dim control As New DGVFooter With {.Dock = DockStyle.Fill}
        Dim note As New DataGridViewTextBoxColumn With {.Name = "Note"}
        Using host As New Form
            host.Controls.Add(control)
            host.Show()
            control.Dgv.Columns.Add(note)
            note.Width = 90
            ' The footer column is looked up by Name, because an unbound column has no
            ' DataPropertyName to match on.
            Assert.Equal(90, Footer(control).Columns("Note").Width)
            control.Dgv.Columns.Remove(note)
            Assert.False(Footer(control).Columns.Contains("Note"))
        End Using
    End Sub

End Class
