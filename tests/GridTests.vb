''' <summary>Special points, edits and the grid's context menu, through frmMair as the program shows it.</summary>
Public Class GridTests
    ''' <summary>
    ''' Gives the first eight cell values of a row as strings, with empty cells as "".
    ''' </summary>
    Private Shared Function Row(g As DataGridView, r As Integer) As String()
        Return Enumerable.Range(0, 8).Select(Function(c) Cell(g, r, c)).ToArray()
    End Function

    <Fact>
    Public Sub SpecialPointFillsTheRowInTheColourOfTheMethod()
        Dim g As DataGridView = Fresh()
        ' Dry bulb 25 and humidity 50 fill the rest of the row. Computed cells take the colour of
        ' the wet bulb method, green for rbtnSprung and blue for rbtnTWB, while typed cells
        ' inherit black.
        TypeRow(g, 0, "25", "", "50")
        Assert.Equal({"25", "17.9", "50", "0.00988", "13.9", "50.29", "1.023", "0.858"}, Row(g, 0))
        Assert.Equal(Color.Green, g.Rows(0).Cells(1).Style.ForeColor)
        Assert.Equal(Color.Black, g.Rows(0).Cells(0).InheritedStyle.ForeColor)

        g = Fresh(adiabatic:=True)
        TypeRow(g, 0, "25", "", "50")
        Assert.Equal(Color.Blue, g.Rows(0).Cells(1).Style.ForeColor)
    End Sub

    <Fact>
    Public Sub IceShowsInItalics()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "-10", "", "50")
        ' At -10 the wet bulb and dew point are on ice, so only those two cells are italic;
        ' absolute humidity is not.
        Assert.True(g.Rows(0).Cells(1).Style.Font.Italic)
        Assert.True(g.Rows(0).Cells(4).Style.Font.Italic)
        Assert.False(g.Rows(0).Cells(3).Style.Font.Italic)
    End Sub

    <Fact>
    Public Sub EditedRowIsRecomputedFromTheEditAndTheDryBulb()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "25", "", "50")
        ' Editing only the humidity to 60 recomputes the row from that value and the existing dry
        ' bulb 25, giving wet bulb 19.5 and volume 0.861. The edited cell turns black, as an
        ' input.
        TypeRow(g, 0, "", "", "60")
        Assert.Equal("19.5", Cell(g, 0, 1))
        Assert.Equal("0.861", Cell(g, 0, 7))
        Assert.Equal(Color.Black, g.Rows(0).Cells(2).Style.ForeColor)
    End Sub

    <Fact>
    Public Sub RowWithOneInputStaysAsTyped()
        Dim g As DataGridView = Fresh()
        ' One value is too few to compute, so the rest of the row stays empty.
        TypeRow(g, 0, "25")
        Assert.Equal({"25", "", "", "", "", "", "", ""}, Row(g, 0))
    End Sub

    <Fact>
    Public Sub StoredResultsMoveWithDeletedRows()
        Dim f As frmMair = Main()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "25", "", "50")
        TypeRow(g, 1, "20", "", "40")
        g.CurrentCell = g.Rows(0).Cells(0)
        g.ClearSelection()
        g.Rows(0).Selected = True
        ' Cutting row 0 moves the 20 °C row up. Editing its humidity must then use that row's own
        ' dry bulb, which shows that stored results moved with the rows.
        f.切り取りToolStripMenuItem.PerformClick()
        Assert.Equal("20", Cell(g, 0, 0))
        TypeRow(g, 0, "", "", "60")
        Assert.Equal({"20", "15.2", "60", "0.00873", "12", "42.27", "1.021", "0.842"}, Row(g, 0))
        ' Two rows selected from the top, with the current row the first of them.
        TypeRow(g, 1, "25", "", "50")
        g.CurrentCell = g.Rows(0).Cells(0)
        g.ClearSelection()
        g.Rows(0).Selected = True
        g.Rows(1).Selected = True
        ' Cutting both rows leaves only the new row. A row typed there afterwards is computed from
        ' its own inputs alone.
        f.切り取りToolStripMenuItem.PerformClick()
        Assert.Equal(1, g.RowCount)
        TypeRow(g, 0, "25", "", "50")
        Assert.Equal("17.9", Cell(g, 0, 1))
    End Sub

    <Fact>
    Public Sub CopyWithoutAndWithHeaders()
        Dim f As frmMair = Main()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "25", "", "50")
        ' Selects all, runs the given copy item and returns the clipboard's non-empty lines with
        ' outer tabs trimmed.
        Dim copied = Function(item As ToolStripMenuItem)
                         f.すべて選択ToolStripMenuItem.PerformClick()
                         item.PerformClick()
                         Return Clipboard.GetText().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).
                             Select(Function(l) l.Trim(CChar(vbTab))).Where(Function(l) l <> "").ToArray()
                     End Function
        Dim plain As String() = copied(f.コピーCToolStripMenuItem)
        ' A plain copy gives only the tab-separated data row. With headers, the header line comes
        ' first and the rest matches the plain copy.
        Assert.Equal({String.Join(vbTab, Row(g, 0))}, plain)
        Dim withHeaders As String() = copied(f.コピーヘッダ有HToolStripMenuItem)
        Assert.Equal(String.Join(vbTab, g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)), withHeaders(0))
        Assert.Equal(plain, withHeaders.Skip(1))
    End Sub

    <Fact>
    Public Sub SelectAllThenDeleteAllLeavesTheNewRow()
        Dim f As frmMair = Main()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "25", "", "50")
        TypeRow(g, 1, "20", "", "40")
        g.CurrentCell = g.Rows(0).Cells(0)
        f.すべて選択ToolStripMenuItem.PerformClick()
        f.すべて削除DToolStripMenuItem.PerformClick()
        Assert.Equal(1, g.RowCount)
        ' Deleting all also empties tblData, so a row typed afterwards computes as on a fresh
        ' grid.
        Assert.Equal("", tblData(0, 0))
        TypeRow(g, 0, "25", "", "50")
        Assert.Equal("17.9", Cell(g, 0, 1))
    End Sub
End Class
