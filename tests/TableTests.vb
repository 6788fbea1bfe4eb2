''' <summary>計算環境 > 湿度表 (frmTbl), and 特定点 to go back to special points.</summary>
Public Class TableTests
    ''' <summary>
    ''' Opens 湿度表 and sets a range of dry bulbs (vertical item 0) at relative humidity 50
    ''' (horizontal item 2). It then presses calculate, appending if asked, and returns the main
    ''' grid.
    ''' </summary>
    Private Shared Function Table(vmin As String, vmax As String, vinc As String, Optional append As Boolean = False) As DataGridView
        Dim f As frmMair = Main()
        f.湿度表ToolStripMenuItem.PerformClick()
        Tbl().cmbVData.SelectedIndex = 0
        Tbl().txtVmin.Text = vmin
        Tbl().txtVmax.Text = vmax
        Tbl().txtVinc.Text = vinc
        Tbl().cmbHData.SelectedIndex = 2
        Tbl().txtHData.Text = "50"
        Tbl().chkAdd.Checked = append
        Tbl().btnCalTbl.PerformClick()
        Return f.DataGridView1
    End Function

    ''' <summary>
    ''' Joins column 0 of every row, including the empty new row, which is why each expected string
    ''' ends in a space.
    ''' </summary>
    Private Shared Function DryBulbs(g As DataGridView) As String
        Return String.Join(" ", Enumerable.Range(0, g.RowCount).Select(Function(r) Cell(g, r, 0)))
    End Function

    <Fact>
    Public Sub TableFillsTheRangeAndAppendsOnRequest()
        Fresh()
        Dim g As DataGridView = Table("0", "30", "5")
        ' The range 0 to 30 by 5 gives seven rows. Row 5 is 25 °C, with wet bulb 17.9 in the
        ' Sprung green.
        Assert.Equal("0 5 10 15 20 25 30 ", DryBulbs(g))
        Assert.Equal("17.9", Cell(g, 5, 1))
        Assert.Equal(Color.Green, g.Rows(5).Cells(1).Style.ForeColor)
        Table("0", "10", "5", append:=True)
        ' Appending keeps the first table and adds 0 5 10 after it. The double space is a row with
        ' an empty dry bulb lying between the two tables.
        Assert.Equal("0 5 10 15 20 25 30  0 5 10 ", DryBulbs(g))
        ' Once the table is done, a row typed below it is computed without 特定点.
        TypeRow(g, g.RowCount - 1, "25", "", "50")
        ' Once the typed row is left, it sits second to last, above a new row.
        Assert.Equal("17.9", Cell(g, g.RowCount - 2, 1))
        Assert.Equal("0 5 10 15 20 25 30  0 5 10 25 ", DryBulbs(g))
        Tbl().btntblend.PerformClick()
        Assert.False(Tbl().Visible)
    End Sub

    <Fact>
    Public Sub TableEndsAtTheLastStepWithinTheMaximum()
        Fresh()
        ' Steps stop at the last value within the maximum, so 0 to 10 by 3 gives 0 3 6 9. Steps of
        ' 0.1 reach 0.3 exactly, and a maximum below the minimum counts down.
        Assert.Equal("0 3 6 9 ", DryBulbs(Table("0", "10", "3")))
        Assert.Equal("0 0.1 0.2 0.3 ", DryBulbs(Table("0", "0.3", "0.1")))
        Assert.Equal("0.3 0.2 0.1 0 ", DryBulbs(Table("0.3", "0", "0.1")))
    End Sub

    <Fact>
    Public Sub InputErrorsLeaveTheGridAsItWas()
        Fresh()
        Dim g As DataGridView = Table("0", "10", "5")
        ' A missing horizontal item, then the range 0 to 90 by 0.1, each give 入力エラー. The grid
        ' still holds the earlier table.
        Tbl().cmbHData.SelectedIndex = -1
        Assert.Equal("入力エラー", MessageCaption(Sub() Tbl().btnCalTbl.PerformClick()))
        Tbl().cmbHData.SelectedIndex = 2
        Tbl().txtVmax.Text = "90"
        Tbl().txtVinc.Text = "0.1"
        Assert.Equal("入力エラー", MessageCaption(Sub() Tbl().btnCalTbl.PerformClick()))
        Assert.Equal("0 5 10 ", DryBulbs(g))
    End Sub

    <Fact>
    Public Sub RowsAreComputedOnlyInSpecialPointMode()
        Dim f As frmMair = Main()
        Dim g As DataGridView = Fresh()
        ' While 湿度表 is open, a typed row is not computed. 特定点 hides the table dialog, and typed
        ' rows are computed again.
        f.湿度表ToolStripMenuItem.PerformClick()
        TypeRow(g, 0, "25", "", "50")
        Assert.Equal("", Cell(g, 0, 1))
        f.特定点ToolStripMenuItem.PerformClick()
        Assert.False(Tbl().Visible)
        TypeRow(g, 1, "25", "", "50")
        Assert.Equal("17.9", Cell(g, 1, 1))
    End Sub
End Class
