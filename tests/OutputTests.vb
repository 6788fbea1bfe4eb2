Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>Saving, printing, the version dialog and the links, through frmMair's menus.</summary>
Public Class OutputTests
    ''' <summary>
    ''' Returns the control and all its descendants, depth first and parent before children. The
    ''' save test uses it to find the file name box and the Save button.
    ''' </summary>
    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control) From {parent}
        For Each child As Control In parent.Controls
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    <Fact>
    Public Sub ResultsAreSavedAsQuotedShiftJisCsv()
        Dim f As frmMair = Main()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "25", "", "50")
        Dim csv As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        ' The timer fires inside the dialog's modal loop while the menu click below waits. It
        ' fills the editable file name box with the temporary path and presses Save.
        OnModal(Sub(dialog)
                    Dim controls As List(Of Control) = AllControls(dialog)
                    controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = csv
                    controls.OfType(Of Button).First(Function(c) c.Text = "Save").PerformClick()
                End Sub)
        f.名前を付けて保存ToolStripMenuItem.PerformClick()
        Dim lines As String() = File.ReadAllLines(csv, Text.Encoding.GetEncoding(932))
        Assert.Equal("""乾球温度[℃]"",""湿球温度[℃]"",""相対湿度[%]"",""絶対湿度[kg/kg(DA]"",""露点温度[℃]"",""比エンタルピ[kJ/kg(DA)]"",""比熱[kJ/kg(DA)K]"",""比容積[m^3/kg(DA)]""", lines(0))
        Assert.Equal("""25"",""17.9"",""50"",""0.00988"",""13.9"",""50.29"",""1.023"",""0.858""", lines(1))
        Assert.Equal(3, lines.Length)
    End Sub

    ''' <summary>
    ''' Renders page 1 on a bitmap as PrintDocument1 would, after the menu's currentPage = 1, and
    ''' gives the leftmost inked x of each text line (-1 where a line has no ink).
    ''' </summary>
    Private Shared Function PrintPage(f As frmMair, ByRef lineInk As Integer()) As Boolean
        ' Sets the private currentPage field to 1, as the print menu does, so rendering starts
        ' from the first row.
        GetType(frmMair).GetField("currentPage", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 1)
        Using page As New Bitmap(850, 1100), canvas As Graphics = Graphics.FromImage(page)
            canvas.Clear(Color.White)
            ' The margin bounds leave 100 on every side of the 850 by 1100 page.
            Dim e As New PrintPageEventArgs(canvas, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), New PageSettings())
            ' Invoking the protected OnPrintPage makes PrintDocument1 raise its PrintPage handler
            ' on this canvas, with no printer involved.
            GetType(PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.PrintDocument1, {e})
            Dim lineHeight As Single = New Font("ＭＳ 明朝", 10.5F).GetHeight(canvas)
            Dim inked = Function(x As Integer, line As Integer) Enumerable.Range(CInt((line + 1) * lineHeight) + 1, CInt(lineHeight) - 2).
                Any(Function(y) page.GetPixel(x, y).ToArgb() <> Color.White.ToArgb())
            ' Takes the leftmost inked x of each of the first four lines, or -1 for a line with no
            ' ink.
            lineInk = Enumerable.Range(0, 4).Select(Function(line) Enumerable.Range(0, 850).Where(Function(x) inked(x, line)).DefaultIfEmpty(-1).First()).ToArray()
            ' HasMorePages tells whether the handler asked for another page.
            Return e.HasMorePages
        End Using
    End Function

    <Fact>
    Public Sub PrintDrawsTheHeadersAndSixtyRowsAPage()
        Dim f As frmMair = Main()
        Dim g As DataGridView = Fresh()
        TypeRow(g, 0, "25", "", "50")
        TypeRow(g, 1, "", "", "50")
        Dim lineInk As Integer() = Nothing
        ' Two rows fit on one page, so no further page is asked for.
        Assert.False(PrintPage(f, lineInk))
        Assert.True(lineInk(0) >= 0)
        ' Row 1 has only its relative humidity, which prints in the third column, not the first.
        Assert.True(lineInk(3) > lineInk(2) + 100, String.Join(" ", lineInk))
        ' Adding 70 rows goes past sixty a page, so page 1 must ask for more.
        g.Rows.Add(70)
        Assert.True(PrintPage(f, lineInk))
    End Sub

    <Fact>
    Public Sub VersionDialogShowsThePictureAndClosesOnOk()
        Dim f As frmMair = Main()
        f.バージョンAToolStripMenuItem.PerformClick()
        Dim about As AboutMAir = MoistAir2.My.MyProject.Forms.AboutMAir
        Assert.True(about.Visible)
        Assert.NotNull(about.PictureBox1.Image)
        about.Button1.PerformClick()
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub LinksOpenTheBrowser()
        Dim f As frmMair = Main()
        Dim opened As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim browser As String = opened & ".sh"
        ' The shell script appends its first argument to a file. Setting BROWSER to it is how the
        ' test expects to capture the URL the program opens.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" >> " & opened & vbLf)
        Process.Start("chmod", "+x " & browser).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", browser)
        ' Runs the click, then polls every 100 ms for up to 100 tries, about 10 s, until the file
        ' has a line. The file is deleted afterwards so the next check starts empty.
        Dim openedAfter = Function(click As Action) As String
                              click()
                              Dim lines As String() = {}
                              For i As Integer = 1 To 100
                                  If File.Exists(opened) Then lines = File.ReadAllLines(opened)
                                  If lines.Length > 0 Then Exit For
                                  Threading.Thread.Sleep(100)
                              Next
                              File.Delete(opened)
                              Return String.Join(" ", lines)
                          End Function
        Assert.Equal("https://support.example/contents2/contact/contact.php", openedAfter(Sub() f.問い合わせQToolStripMenuItem.PerformClick()))
        f.バージョンAToolStripMenuItem.PerformClick()
        Dim about As AboutMAir = MoistAir2.My.MyProject.Forms.AboutMAir
        ' lblURL is clicked by invoking Control's protected OnClick, since a label has no
        ' PerformClick.
        Assert.Equal("https://elledor.net/", openedAfter(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(about.lblURL, {EventArgs.Empty})))
        about.Button1.PerformClick()
    End Sub
End Class
