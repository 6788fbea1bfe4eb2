' Lets the user enter humidity values row by row in DataGridView1 and fills in the rest by calling
' calMair, keeping each row's results in the shared tblData array at the same index as its grid
' row. Recalculation runs from the row enter/leave handler only while the shared mode mCal is 1;
' showing the table form sets it to 0, and row deletion sets it to 2 until the shift of tblData is
' done. Deleting and clearing rows keep tblData aligned with the grid, and the row handler
' compares the grid against tblData to find which inputs the user changed. Other handlers restore
' and save calculation conditions between frmCcnd and My.Settings, copy to the clipboard, write
' the grid as quoted CSV in code page 932 and print it in pages of 60 rows.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Text

Public Class frmMair
    Public crnRow As Integer

    ''' <summary>
    ''' Kept across PrintPage calls: currentPage is reset to 1 before each print job and advanced
    ''' after every page, and totalPage is computed only while page 1 is drawn.
    ''' </summary>
    Private currentPage As Integer
    Private totalPage As Integer

    ''' <summary>
    ''' Pushes the last saved calculation conditions from My.Settings into frmCcnd's controls before
    ''' calling ccset, then sets frmTbl's default combo selections and the grid header colours.
    ''' Setting mCal to 1 here is what lets the row enter/leave handler calculate from the first
    ''' edit.
    ''' </summary>
    Private Sub frmMair_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '' 空白行
        crnRow = -999

        '' データグリッドビューの設定初期化
        mCal = 1

        '' 前回の計算条件をセット
        '' 温度単位
        If My.Settings._Tunit = "℃" Then
            ' Only the exact stored string ℃ selects Celsius; any other value, including the K
            ' written by the save handler, selects the K button.
            frmCcnd.rbtnTUnitC.Checked = True
        Else
            frmCcnd.rbtnTUnitK.Checked = True
        End If
        '' 空気線図の傾き WB,温度?
        If My.Settings._WB = "sprung" Then
            ' Likewise only sprung selects rbtnSprung; the save handler writes twb for the other
            ' choice.
            frmCcnd.rbtnSprung.Checked = True
        Else
            frmCcnd.rbtnTWB.Checked = True
        End If
        '' 湿度表用データ作成時の
        '' 基準湿球温度等をテキストボックスにセット
        frmCcnd.txtTwbi.Text = My.Settings._Twbi
        frmCcnd.txtTdpi.Text = My.Settings._Tdpi

        ccset()

        '' ComboBoxの設定
        frmTbl.cmbVData.SelectedIndex = 0
        ' SelectedIndex 2 needs cmbHData to hold at least three items, or the setter throws
        ' ArgumentOutOfRangeException.
        frmTbl.cmbHData.SelectedIndex = 2

        ' The grid needs at least eight columns: 0 to 5 are the inputs read by the row handler and
        ' get the lighter header, while 6 and 7 are result-only columns with the darker one.
        ' EnableHeadersVisualStyles must be False first, or the header BackColor is ignored under
        ' visual styles.
        With DataGridView1
            '' DataGridViewの表示設定初期化
            .EnableHeadersVisualStyles = False
            .Columns(0).HeaderCell.Style.BackColor = Color.WhiteSmoke
            .Columns(1).HeaderCell.Style.BackColor = Color.WhiteSmoke
            .Columns(2).HeaderCell.Style.BackColor = Color.WhiteSmoke
            .Columns(3).HeaderCell.Style.BackColor = Color.WhiteSmoke
            .Columns(4).HeaderCell.Style.BackColor = Color.WhiteSmoke
            .Columns(5).HeaderCell.Style.BackColor = Color.WhiteSmoke
            .Columns(6).HeaderCell.Style.BackColor = Color.Gainsboro
            .Columns(7).HeaderCell.Style.BackColor = Color.Gainsboro
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Empty
        End With
    End Sub

    ''' <summary>
    ''' Handles both RowEnter and RowLeave, so the current row is recalculated on arrival and again
    ''' on departure. Inputs come from CurrentRow columns 0 to 5; calMair fills ans, whose columns 0
    ''' to 7 go into tblData and into the cells that were blank.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, _
        ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter, DataGridView1.RowLeave
        ' rc collects the column indexes of changed inputs; only rc(0) and rc(1) are used to pick
        ' the two inputs that are kept.
        Dim rc(2) As Integer
        Dim tx(10) As String
        Dim ans(10) As String

        Dim curRow As Integer
        Dim reR As Integer
        Dim mWB As String
        Dim mDP As String


        ' Only mode 1 recalculates; mode 0 while the table form is shown and mode 2 during row
        ' deletion leave the grid untouched.
        If mCal <> 1 Then Exit Sub

        reR = DataGridView1.RowCount
        ' From 500 rows on, every enter or leave only shows this message, so no row is calculated
        ' any more.
        If reR >= 500 Then
            MessageBox.Show("行数は最大500までです。", "入力エラー")
            Exit Sub
        End If
        '' 計算する場合
        ' ファイルから読んできたデーターだとRow enter が発生してしまうので　記録件数が２行以上になったら　処理を行うようにされている

        ' 文字色を黒にセット
        Me.DataGridView1.RowsDefaultCellStyle.ForeColor = Color.Black

        ' データを更新
        If reR > 1 And mCal = 1 Then
            Dim Msg As String = "OK"
            Try
                ' CurrentRow is Nothing when the grid has no current cell; the resulting exception
                ' ends the handler.
                curRow = DataGridView1.CurrentRow.Index      'フォーカスのある行インデックスの取得
            Catch ex As Exception
                Exit Sub
            End Try

            For curCol As Integer = 0 To 5
                Try
                    ' A cell whose Value is Nothing leaves tx(curCol) as Nothing, which VB string
                    ' comparison treats as equal to an empty string, so it counts as blank below;
                    ' a value that cannot be converted to String also becomes blank.
                    tx(curCol) = DataGridView1.CurrentRow.Cells(curCol).Value
                Catch ex As Exception
                    tx(curCol) = ""

                End Try
            Next

            ' A filled column 6 marks a row that was calculated before, so its inputs are compared
            ' with the stored tblData results and only the user's edits are kept as inputs.
            If Not DataGridView1.Rows(curRow).Cells(6).Value = "" Then
                '' 2022/06/30 空白処理ミスを修正
                reR = 0
                ' reR is reused here as the count of columns that differ from tblData, with at
                ' most three recorded in rc.
                For curCol As Integer = 0 To 5
                    If tblData(curRow, curCol) <> tx(curCol) And reR < 3 Then
                        rc(reR) = curCol
                        reR = reR + 1
                    End If
                Next
                ' Nothing differs from the stored results, so the row is left as it is.
                If reR = 0 Then Exit Sub
                ' With a single change, column 0 is paired with it as the second input. Example:
                ' if only column 2 differs, rc(0)=0 and rc(1)=2, so columns 0 and 2 stay; if only
                ' column 0 differs, columns 0 and 1 stay; if columns 1, 2 and 4 differ, 1 and 2
                ' stay and 4 is dropped.
                If reR = 1 Then
                    If rc(0) = 0 Then
                        rc(0) = 0
                        rc(1) = 1
                    Else
                        rc(1) = rc(0)
                        rc(0) = 0
                    End If
                End If
                ' The two kept columns keep their text and are painted black as user input; every
                ' other column is blanked so calMair treats it as unknown, and its result is
                ' written back below.
                For curCol As Integer = 0 To 5
                    If curCol = rc(0) Then
                        tx(curCol) = tx(rc(0))
                        DataGridView1.CurrentRow.Cells(curCol).Style.ForeColor = Color.Black
                    ElseIf curCol = rc(1) Then
                        tx(curCol) = tx(rc(1))
                        DataGridView1.CurrentRow.Cells(curCol).Style.ForeColor = Color.Black
                    Else
                        tx(curCol) = ""
                    End If
                Next

            End If

            ' Cleared before the call; afterwards the value ice makes column 1 (for mWB) or column
            ' 4 (for mDP) italic.
            mWB = ""
            mDP = ""
            Call calMair(tx, ans, mWB, mDP, Msg)        '計算実行
            ' Any other Msg leaves both tblData and the grid unchanged for this row.
            If Msg = "OK" Then
                For curCol As Integer = 0 To 7
                    ' tblData keeps all eight results for the row; these are what the
                    ' changed-input comparison above reads on the next visit.
                    tblData(curRow, curCol) = ans(curCol)
                    If (curCol = 1 And mWB = "ice") Or (curCol = 4 And mDP = "ice") Then
                        Me.DataGridView1.CurrentRow.Cells(curCol).Style.Font = New Font("MS UI Gothic", 9, FontStyle.Italic)
                    Else
                        Me.DataGridView1.CurrentRow.Cells(curCol).Style.Font = New Font("MS UI Gothic", 9, FontStyle.Regular)
                    End If
                    ' Only blank inputs receive the computed value, coloured blue when mXa is 0
                    ' and green otherwise. tx(6) and tx(7) are never read from the grid, so they
                    ' stay Nothing, and columns 6 and 7 are rewritten after every successful
                    ' calculation.
                    If tx(curCol) = "" Then
                        If mXa = 0 Then
                            DataGridView1.CurrentRow.Cells(curCol).Style.ForeColor = Color.Blue
                        Else
                            DataGridView1.CurrentRow.Cells(curCol).Style.ForeColor = Color.Green
                        End If
                        Me.DataGridView1.CurrentRow.Cells(curCol).Value = ans(curCol)
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub 特定点ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 特定点ToolStripMenuItem.Click
        frmTbl.Visible = False
        ' Back in point mode, entering or leaving a row recalculates again.
        mCal = 1
    End Sub

    Private Sub 湿度表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 湿度表ToolStripMenuItem.Click
        frmTbl.Visible = True
        ' Turns off row recalculation while the table form is shown.
        mCal = 0
    End Sub

    Private Sub 計算条件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計算条件ToolStripMenuItem.Click
        frmCcnd.Visible = True
    End Sub

    Private Sub コピーCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーCToolStripMenuItem.Click
        ' Copies the selected cells as text without the header row; the header variant below
        ' differs only in this mode.
        Me.DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent())
    End Sub

    ''' <summary>
    ''' mCal = 2 keeps the row handler from recalculating while removals move the current row; the
    ''' previous mode is restored once tblData has been shifted.
    ''' </summary>
    Private Sub 切り取りToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 切り取りToolStripMenuItem.Click
        Dim tmpMode As Integer
        tmpMode = mCal
        mCal = 2

        ' Row count before removal. It bounds the tblData shift below, whose last read is
        ' tblData(RowCountX), so tblData must have at least RowCountX + 1 rows.
        Dim RowCountX As Integer = Me.DataGridView1.RowCount

        ' The last selected row marks where the tblData shift starts; the current row can be any
        ' row of the selection.
        Dim lastRow As Integer = -1
        For Each r As DataGridViewRow In Me.DataGridView1.SelectedRows
            If r.IsNewRow = False And r.Index > lastRow Then lastRow = r.Index
        Next
        Dim rnp As Integer = 0

        For Each r As DataGridViewRow In Me.DataGridView1.SelectedRows
            ' rnp counts the removed rows; the new-row placeholder is not removed.
            If r.IsNewRow = False Then
                Me.DataGridView1.Rows.Remove(r)
                rnp += 1
            End If
        Next
        If rnp <> 0 Then
            ' Stored results move up by rnp rows so tblData indices keep matching grid rows. For
            ' example, rows 4 and 5 deleted of 10 rows before: rows 4..8 take the values of rows
            ' 6..10.
            For j As Integer = (lastRow - rnp) + 1 To ((RowCountX - rnp))
                For i As Integer = 0 To 7
                    tblData(j, i) = tblData((j + rnp), i)
                Next
            Next
        End If
        mCal = tmpMode
        ' Scrolls so that the last remaining row is the first one displayed.
        DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows.Count - 1
    End Sub

    Private Sub すべて削除DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべて削除DToolStripMenuItem.Click

        ' Taken before clearing; the loop below blanks tblData rows 0 through this count
        ' inclusive, one row past the last grid row.
        Dim RowCountX As Integer = Me.DataGridView1.RowCount

        ' Cleared first: the row left while clearing still matches its stored results, so it is
        ' not recalculated.
        Me.DataGridView1.Rows.Clear()

        For j As Integer = 0 To RowCountX
            For i As Integer = 0 To 7
                tblData(j, i) = ""
            Next
        Next
    End Sub
    Private Sub 印刷ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem.Click
        ' A fresh PrinterSettings means the dialog opens with default settings rather than the
        ' previous choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        PrintDialog1.AllowSelection = True '選択範囲の印刷を有効にする
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Each page started.
            currentPage = 1
            ' Print raises PrintPage once per page until a call sets HasMorePages to False.
            PrintDocument1.Print() ' ドキュメントを印刷する.
        End If

    End Sub

    ''' <summary>
    ''' Each call draws one page: a two-line header (the header text before the [ and the bracketed
    ''' rest), then up to 60 grid rows. Every column sits in a slot nHeader wide, starting 15 units
    ''' from the left edge, and is centred in its slot; each cell's italic style and blue or green
    ''' colour carry onto the page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Const fontSize As Single = 10.5
        Dim font As New Font("ＭＳ 明朝", fontSize, FontStyle.Regular)
        Dim fontItalic As New Font("ＭＳ 明朝", fontSize, FontStyle.Italic)
        Dim fontHeight As Single = font.GetHeight(e.Graphics)
        Dim mPosX, mPosY As Integer
        Dim CellLenX As Integer
        Dim nHeader As Integer
        Static nRows As Integer = 0
        Dim mRectangle As Rectangle = e.MarginBounds
        Dim strRow As Integer = mRectangle.Y
        Dim nCols As Integer = DataGridView1.ColumnCount
        Dim totalRow As Integer = DataGridView1.RowCount
        Dim mHeader As String
        Dim mHMesh As Integer
        Dim textHeader(20), valueHeader(20) As String
        Dim strStyle As String
        Dim mColor As String
        If (currentPage = 1) Then
            ' 行数からページ数を算出
            nRows = 60
            ' Ceiling of rows over 60: 125 rows give 125 \ 60 = 2, plus one for the remainder of
            ' 5, so three pages. nRows is Static, so later pages reuse the 60 set here.
            totalPage = totalRow
            totalPage = totalPage \ nRows
            If totalRow Mod nRows > 0 Then totalPage += 1
        End If
        nHeader = 0
        For j As Integer = 0 To nCols - 1
            mHeader = DataGridView1.Columns(j).HeaderText
            ' Every header must contain [; without it IndexOf returns -1 and Substring throws.
            mHMesh = mHeader.IndexOf("[")
            textHeader(j) = mHeader.Substring(0, mHMesh)
            valueHeader(j) = mHeader.Substring(mHMesh, mHeader.Length - mHMesh)
            CellLenX = e.Graphics.MeasureString((textHeader(j) & Convert.ToChar(65535)), font).Width
            ' nHeader ends as the widest header text, and all columns share that width.
            If (nHeader < CellLenX) Then nHeader = CellLenX
        Next
        mPosX = 15
        ' mPosY is a fresh local starting at 0 on each call, so the header begins one line below
        ' the page top whatever the margins are.
        mPosY = CInt(mPosY + fontHeight)

        For j As Integer = 0 To nCols - 1
            CellLenX = e.Graphics.MeasureString((textHeader(j) & Convert.ToChar(65535)), font).Width
            ' Centres the text in its slot: with nHeader 80 and a measured width of 50, the text
            ' starts 15 past the slot start.
            mPosX = CInt(mPosX + (nHeader - CellLenX) / 2)
            e.Graphics.DrawString(textHeader(j), font, Brushes.Black, mPosX, mPosY)
            mPosX = 15 + ((j + 1) * nHeader)
        Next j

        mPosY = CInt(mPosY + fontHeight)
        mPosX = 15
        For j As Integer = 0 To nCols - 1
            CellLenX = e.Graphics.MeasureString((valueHeader(j) & Convert.ToChar(65535)), font).Width
            mPosX = CInt(mPosX + (nHeader - CellLenX) / 2)
            e.Graphics.DrawString(valueHeader(j), font, Brushes.Black, mPosX, mPosY)
            mPosX = 15 + ((j + 1) * nHeader)
        Next j

        Dim frow As Integer
        Dim toRow As Integer
        ' The last-page case is tested first, so a one-page print of 30 rows draws rows 0 to 29
        ' rather than 0 to 59. With 125 rows, page 1 draws rows 0 to 59, page 2 rows 60 to 119 and
        ' page 3 rows 120 to 124.
        Select Case currentPage
            Case = totalPage
                frow = ((currentPage - 1) * nRows)
                toRow = totalRow - 1
            Case = 1
                frow = 0
                toRow = nRows - 1
            Case Else
                frow = ((currentPage - 1) * nRows)
                toRow = currentPage * nRows - 1
        End Select

        For i As Integer = frow To toRow
            mPosX = 15
            mPosY = CInt(mPosY + fontHeight)
            For j As Integer = 0 To nCols - 1
                ' textHeader is reused to hold this cell's text; empty cells are skipped but still
                ' advance to the next slot.
                textHeader(j) = DataGridView1.Rows(i).Cells(j).Value
                If textHeader(j) <> "" Then
                    ' Colours are matched by their ToString text, so only the named Color.Green
                    ' and Color.Blue set by the row handler print in colour, and anything else
                    ' prints black.
                    mColor = DataGridView1.Rows(i).Cells(j).Style.ForeColor.ToString
                    Try
                        ' Style.Font is Nothing for cells never given a font; the exception falls
                        ' back to Regular.
                        strStyle = DataGridView1.Rows(i).Cells(j).Style.Font.Style.ToString
                    Catch ex As Exception
                        strStyle = "Regular"
                    End Try
                    If strStyle = "Italic" Then
                        CellLenX = e.Graphics.MeasureString((textHeader(j) & Convert.ToChar(65535)), fontItalic).Width
                        mPosX = CInt(mPosX + (nHeader - CellLenX) / 2)
                        If mColor = "Color [Green]" Then
                            e.Graphics.DrawString(textHeader(j), fontItalic, Brushes.Green, mPosX, mPosY)
                        ElseIf mColor = "Color [Blue]" Then
                            e.Graphics.DrawString(textHeader(j), fontItalic, Brushes.Blue, mPosX, mPosY)
                        Else
                            e.Graphics.DrawString(textHeader(j), fontItalic, Brushes.Black, mPosX, mPosY)
                        End If
                    Else
                        CellLenX = e.Graphics.MeasureString((textHeader(j) & Convert.ToChar(65535)), font).Width
                        mPosX = CInt(mPosX + (nHeader - CellLenX) / 2)
                        If mColor = "Color [Green]" Then
                            e.Graphics.DrawString(textHeader(j), font, Brushes.Green, mPosX, mPosY)
                        ElseIf mColor = "Color [Blue]" Then
                            e.Graphics.DrawString(textHeader(j), font, Brushes.Blue, mPosX, mPosY)
                        Else
                            e.Graphics.DrawString(textHeader(j), font, Brushes.Black, mPosX, mPosY)
                        End If
                    End If
                End If
                mPosX = 15 + ((j + 1) * nHeader)
            Next j
        Next i

        ' More pages follow until the page just drawn is totalPage; currentPage then moves on for
        ' the next call.
        If (currentPage < totalPage) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        currentPage += 1
        font.Dispose()
        fontItalic.Dispose()

    End Sub

    ''' <summary>
    ''' End stops the program at once, without raising form closing events.
    ''' </summary>
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Writes the header texts and then every grid row as comma-separated fields, each wrapped in
    ''' double quotes, with CRLF after the last column, into the chosen file in code page 932.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click

        Dim rowX As Integer
        Dim colX As Integer
        'ファイルに書き込むテキスト
        Dim s As New System.Text.StringBuilder

        Dim CsvFileName As String
        'ファイル選択ダイアログを表示する
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then

            'タイトルをCSV形式で出力する
            For colX = 0 To DataGridView1.Columns.Count - 1
                ' Column 0 gets no leading comma, and the last column ends the line.
                Select Case colX
                    Case 0
                        s.Append("""" & DataGridView1.Columns(colX).HeaderText.ToString & """")
                    Case DataGridView1.Columns.Count - 1
                        s.Append(",""" & DataGridView1.Columns(colX).HeaderText.ToString & """" & vbCrLf)
                    Case Else
                        s.Append(",""" & DataGridView1.Columns(colX).HeaderText.ToString & """")
                End Select
            Next
            For rowX = 0 To DataGridView1.Rows.Count - 1
                For colX = 0 To DataGridView1.Columns.Count - 1
                    Select Case colX
                        Case 0
                            ' Convert.ToString turns a Nothing value into an empty string, so
                            ' empty cells become empty quoted fields.
                            s.Append("""" & Convert.ToString(DataGridView1.Rows(rowX).Cells(colX).Value) & """")
                        Case DataGridView1.Columns.Count - 1
                            s.Append(",""" & Convert.ToString(DataGridView1.Rows(rowX).Cells(colX).Value) & """" & vbCrLf)
                        Case Else
                            s.Append(",""" & Convert.ToString(DataGridView1.Rows(rowX).Cells(colX).Value) & """")
                    End Select

                Next
            Next

            'CSV用のファイル名を取得する
            CsvFileName = SaveFileDialog1.FileName
            'StreamWriterを作成する
            Dim sw As New System.IO.StreamWriter( _
                CsvFileName, False, System.Text.Encoding.GetEncoding(932))
            'ファイルに書き込む
            sw.Write(s.ToString)
            '閉じる
            sw.Dispose()
        End If

    End Sub

    Private Sub すべて選択ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべて選択ToolStripMenuItem.Click
        Me.DataGridView1.SelectAll()
    End Sub

    Private Sub コピーヘッダ有HToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーヘッダ有HToolStripMenuItem.Click
        Me.DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent())
    End Sub
    '' 2022/06/30 追加
    '' 条件を保存
    Private Sub 計算条件の保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計算条件の保存ToolStripMenuItem.Click
        ' 2022/06/30 設定を保存
        If (frmCcnd.rbtnTUnitC.Checked = True) Then
            ' The strings written here, ℃ or K and sprung or twb, are the ones the load handler
            ' tests.
            My.Settings._Tunit = "℃"
        Else
            My.Settings._Tunit = "K"
        End If
        If (frmCcnd.rbtnSprung.Checked = True) Then
            My.Settings._WB = "sprung"
        Else
            My.Settings._WB = "twb"
        End If
        ' CDbl needs numeric text in both boxes; otherwise nothing is saved.
        Try
            ' CDbl follows the current culture's number format. If only the second box fails,
            ' _Twbi has already changed in memory, but Save is not reached.
            My.Settings._Twbi = CDbl(frmCcnd.txtTwbi.Text)
            My.Settings._Tdpi = CDbl(frmCcnd.txtTdpi.Text)
        Catch ex As Exception
            MessageBox.Show("計算条件の入力値に誤りがあります", "入力エラー")
            Exit Sub
        End Try
        ' Persists the user settings so the next load restores them.
        My.Settings.Save()
    End Sub

    Private Sub バージョンAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョンAToolStripMenuItem.Click
        AboutMAir.Visible = True
    End Sub

    Private Sub 問い合わせQToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 問い合わせQToolStripMenuItem.Click
        Dim url As String = "https://support.example/contents2/contact/contact.php"
        Try
            Process.Start(url)
        Catch
            ' .Net Core以降でProcess.Start(url)がエラーになることへの対策
            If RuntimeInformation.IsOSPlatform(OSPlatform.Windows) Then
                ' The start command of cmd opens the address with its associated handler.
                Process.Start(New ProcessStartInfo("cmd", $"/c start {url}"))
            ElseIf RuntimeInformation.IsOSPlatform(OSPlatform.Linux) Then
                Process.Start("xdg-open", url)
            ElseIf RuntimeInformation.IsOSPlatform(OSPlatform.OSX) Then
                Process.Start("open", url)
            Else
                ' Shown with Yes and No buttons; the answer is not read.
                MessageBox.Show(
                    "https://support.example/contents2/contact/contact.phpに接続できません",
                    "確認",
                    MessageBoxButtons.YesNo)
            End If
        End Try

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
