''' <summary>
''' Builds a table of moist-air properties: one property (chosen in cmbHData) is held at a fixed
''' value while another (chosen in cmbVData) steps from Vmin toward Vmax by Vinc. The six indices
''' stand for dry-bulb temperature, wet-bulb temperature, relative humidity, absolute humidity, dew
''' point and specific enthalpy, as the error messages name them. For each step the two known values
''' go into the array dt and are passed to calMair, and its eight outputs in ot are copied into
''' tblData and frmMair.DataGridView1. mCal is cleared at the start and set only after the whole
''' table is written.
''' </summary>
Public Class frmTbl
    ''' <summary>
    ''' All inputs are checked before the grid is touched, so any Exit Sub up to the row-limit check
    ''' leaves the existing table and tblData unchanged.
    ''' </summary>
    Private Sub btnCalTbl_Click(sender As Object, e As EventArgs) Handles btnCalTbl.Click
        Dim dt(10) As String
        Dim ot(10) As String
        Dim Msg As String
        Dim mWB As String
        Dim mDP As String
        Dim i As Integer
        Dim row As Integer
        Dim maxrow As Integer
        Dim addrow As Integer
        Dim selVindex As Integer
        Dim selHindex As Integer
        Dim Vdata As Double
        Dim Vmax As Double
        Dim Vmin As Double
        Dim Vinc As Double
        Dim Hdata As Double
        ' Cleared first so that every early exit below leaves mCal at 0; only a completed loop
        ' sets it back to 1.
        mCal = 0

        selHindex = cmbHData.SelectedIndex
        selVindex = cmbVData.SelectedIndex
        ' A SelectedIndex of -1 means nothing is chosen. Using the same property for both roles
        ' would leave only one known value.
        If selHindex = selVindex Or selHindex < 0 Or selVindex < 0 Then
            MessageBox.Show("変動物性と固定物性は異なったものを選択して下さい", "入力エラー")
            Exit Sub
        End If
        ' And binds tighter than Or, so this matches either order of indices 3 and 4.
        If (selHindex = 3) And (selVindex = 4) Or _
           (selHindex = 4) And (selVindex = 3) Then
            MessageBox.Show("絶対湿度と露点温度は独立でないために計算できません", "入力エラー")
            Exit Sub
        End If

        ' Slots 0 to 6 are emptied so that only the two chosen slots hold text. Later, an empty
        ' slot marks a column as computed rather than entered.
        For i = 0 To 6
            dt(i) = ""
        Next
        Try
            ' CDbl throws on text it cannot convert. Each field is parsed in its own Try so that
            ' the message names the field at fault.
            Hdata = CDbl(txtHData.Text)
        Catch ex As Exception
            MessageBox.Show("固定物性の入力値に誤りがあります", "入力エラー")
            Exit Sub
        End Try

        Try
            Vmax = CDbl(txtVmax.Text)
        Catch ex As Exception
            MessageBox.Show("最大値の入力値に誤りがあります。", "入力エラー")
            Exit Sub
        End Try
        Try
            Vmin = CDbl(txtVmin.Text)
        Catch ex As Exception
            MessageBox.Show("最小値の入力値に誤りがあります", "入力エラー")
            Exit Sub
        End Try
        Try
            Vinc = CDbl(txtVinc.Text)
            ' The sign of the step is dropped because the direction is taken later from comparing
            ' Vmax with Vmin. An entry of -2 works the same as 2.
            Vinc = Math.Abs(Vinc)
        Catch ex As Exception
            MessageBox.Show("増分の入力値に誤りがあります", "入力エラー")
            Exit Sub
        End Try
        ' A zero step would divide by zero in maxrow and would never move Vdata, so it is rejected
        ' here.
        If Vinc = 0 Then
            MessageBox.Show("増分の入力値に誤りがあります", "入力エラー")
            Exit Sub
        End If
        ' The temperature bounds (indices 0, 1 and 4) are compared with the input plus cTUnit. The
        ' message shows each bound minus cTUnit, so the user reads the limits in the same unit,
        ' sTUnit, as the entry. Only the two ends are checked, since every step lies between them.
        Select Case selVindex
            Case 0
                If (Vmax + cTUnit > DBKmax) Or (Vmax + cTUnit < DBKmin) Then
                    MessageBox.Show("最大値が計算可能範囲外です。" & _
                                    "乾球温度は" & CStr(DBKmin - cTUnit) & "～" & _
                                    CStr(DBKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
                If (Vmin + cTUnit > DBKmax) Or (Vmin + cTUnit < DBKmin) Then
                    MessageBox.Show("最小値が計算可能範囲外です。" & _
                                    "乾球温度は" & CStr(DBKmin - cTUnit) & "～" & _
                                    CStr(DBKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 1
                If (Vmax + cTUnit > WBKmax) Or (Vmax + cTUnit < WBKmin) Then
                    MessageBox.Show("最大値が計算可能範囲外です。" & _
                                    "湿球温度は" & CStr(WBKmin - cTUnit) & "～" & _
                                    CStr(WBKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
                If (Vmin + cTUnit > WBKmax) Or (Vmin + cTUnit < WBKmin) Then
                    MessageBox.Show("最小値が計算可能範囲外です。" & _
                                    "湿球温度は" & CStr(WBKmin - cTUnit) & "～" & _
                                    CStr(WBKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 2
                If (Vmax > RHmax) Or (Vmax < RHmin) Then
                    MessageBox.Show("最大値が計算可能範囲外です。" & _
                                    "相対湿度は" & CStr(RHmin) & "～" & _
                                    CStr(RHmax) & "%の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
                If (Vmin > RHmax) Or (Vmin < RHmin) Then
                    MessageBox.Show("最小値が計算可能範囲外です。" & _
                                    "相対湿度は" & CStr(RHmin) & "～" & _
                                    CStr(RHmax) & "%の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 3
                If (Vmax > Xmax) Or (Vmax < Xmin) Then
                    MessageBox.Show("最大値が計算可能範囲外です。" & _
                                    "絶対湿度は" & CStr(Xmin) & "～" & _
                                    CStr(Xmax) & "%の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
                If (Vmin > Xmax) Or (Vmin < Xmin) Then
                    MessageBox.Show("最小値が計算可能範囲外です。" & _
                                    "絶対湿度は" & CStr(Xmin) & "～" & _
                                    CStr(Xmax) & "%の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 4
                If (Vmax + cTUnit > DPKmax) Or (Vmax + cTUnit < DPKmin) Then
                    MessageBox.Show("最大値が計算可能範囲外です。" & _
                                    "露点温度は" & CStr(DPKmin - cTUnit) & "～" & _
                                    CStr(DPKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
                If (Vmin + cTUnit > DPKmax) Or (Vmin + cTUnit < DPKmin) Then
                    MessageBox.Show("最小値が計算可能範囲外です。" & _
                                    "露点温度は" & CStr(DPKmin - cTUnit) & "～" & _
                                    CStr(DPKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 5
                If (Vmax > HAmax) Or (Vmax < HAmin) Then
                    MessageBox.Show("最大値が計算可能範囲外です。" & _
                                    "比エンタルピは" & CStr(HAmin) & "～" & _
                                    CStr(HAmax) & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
                If (Vmin > HAmax) Or (Vmin < HAmin) Then
                    MessageBox.Show("最小値が計算可能範囲外です。" & _
                                    "比エンタルピは" & CStr(HAmin) & "～" & _
                                    CStr(HAmax) & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
        End Select

        ' The fixed value gets the same range check as the ends of the varied range, keyed on its
        ' own index.
        Select Case selHindex
            Case 0
                If (Hdata + cTUnit > DBKmax) Or (Hdata + cTUnit < DBKmin) Then
                    MessageBox.Show("固定物性が計算可能範囲外です。" & _
                                    "乾球温度は" & CStr(DBKmin - cTUnit) & "～" & _
                                    CStr(DBKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 1
                If (Hdata + cTUnit > WBKmax) Or (Hdata + cTUnit < WBKmin) Then
                    MessageBox.Show("固定物性が計算可能範囲外です。" & _
                                    "湿球温度は" & CStr(WBKmin - cTUnit) & "～" & _
                                    CStr(WBKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If

            Case 2
                If (Hdata > RHmax) Or (Hdata < RHmin) Then
                    MessageBox.Show("固定物性が計算可能範囲外です。" & _
                                    "相対湿度は" & CStr(RHmin) & "～" & _
                                    CStr(RHmax) & "%の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
            Case 3
                If (Hdata > Xmax) Or (Hdata < Xmin) Then
                    MessageBox.Show("固定物性が計算可能範囲外です。" & _
                                    "絶対湿度は" & CStr(Xmin) & "～" & _
                                    CStr(Xmax) & "%の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
            Case 4
                If (Hdata + cTUnit > DPKmax) Or (Hdata + cTUnit < DPKmin) Then
                    MessageBox.Show("固定物性が計算可能範囲外です。" & _
                                    "露点温度は" & CStr(DPKmin - cTUnit) & "～" & _
                                    CStr(DPKmax - cTUnit) & sTUnit & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
            Case 5
                If (Hdata > HAmax) Or (Hdata < HAmin) Then
                    MessageBox.Show("固定物性が計算可能範囲外です。" & _
                                    "比エンタルピは" & CStr(HAmin) & "～" & _
                                    CStr(HAmax) & "の範囲です。", _
                                    "入力エラー")
                    Exit Sub
                End If
        End Select

        ' Int drops the part of a step that does not reach the end: 0 to 10 with a step of 4
        ' gives 3 rows (0, 4, 8). The small allowance keeps Vmax when the step divides the range
        ' but the division falls just short of a whole number, as with 0.3 / 0.1.
        maxrow = Int(Math.Abs(Vmax - Vmin) / Vinc + 0.000001) + 1
        ' In append mode the existing rows are kept and also count toward the 500-row limit.
        addrow = frmMair.DataGridView1.Rows.Count ' 行の数を取得
        ' tblData keeps the results of 500 rows at most, as for special points.
        If maxrow + If(chkAdd.Checked, addrow, 0) > 500 Then
            MessageBox.Show("行数は最大500までです。", "入力エラー")
            Exit Sub
        End If
        ' In append mode writing starts just after the last existing row. Otherwise the grid is
        ' emptied, writing starts at row 0 and addrow restarts at 1.
        If (chkAdd.Checked = True) Then
            row = addrow
        Else
            frmMair.DataGridView1.Rows.Clear()
            row = 0
            addrow = 1
        End If
        ' Rows are added while addrow is at most row + maxrow. For example, after a clear with row
        ' = 0, addrow = 1 and maxrow = 3, rows are added at addrow 1, 2 and 3, giving exactly
        ' three grid rows.
        Do While (row + maxrow >= addrow)
            frmMair.DataGridView1.Rows.Add()
            addrow = addrow + 1
        Loop

        ' The fixed value is written once. Only the varied slot is rewritten on each pass.
        dt(selHindex) = CStr(Hdata)
        Vdata = Vmin
        ' Both flags are passed by the same variables on every call and are read after each call
        ' to choose italic cells.
        mWB = ""
        mDP = ""
        Do While (True)
            dt(selVindex) = CStr(Vdata)
            ' Msg is reset before each call. Any other value after the call skips writing this
            ' step.
            Msg = "OK"
            calMair(dt, ot, mWB, mDP, Msg)
            If Msg = "OK" Then
                ' Columns 0 to 7 take the eight outputs. tblData receives them whether or not the
                ' grid cell styling below changes.
                For i = 0 To 7
                    tblData(row, i) = ot(i)
                    ' Italic marks an ice result: column 1 when mWB is "ice", column 4 when mDP is
                    ' "ice".
                    If (((i = 1) And (mWB = "ice")) Or _
                    ((i = 4) And (mDP = "ice"))) Then
                        frmMair.DataGridView1.Rows(row).Cells(i).Style.Font _
                            = New Font("MS UI Gothic", 9, FontStyle.Italic)
                    Else
                        frmMair.DataGridView1.Rows(row).Cells(i).Style.Font _
                            = New Font("MS UI Gothic", 9, FontStyle.Regular)
                    End If
                    ' Entered values are shown black and computed ones blue, or green when mXa is
                    ' nonzero. dt(7) is never assigned, and VB compares a Nothing string as equal
                    ' to "", so column 7 is always coloured as a computed value.
                    If dt(i) = "" Then 'mXaに関係なしに計算結果を表示
                        If mXa = 0 Then
                            frmMair.DataGridView1.Rows(row).Cells(i).Style.ForeColor _
                                = System.Drawing.Color.Blue
                        Else
                            frmMair.DataGridView1.Rows(row).Cells(i).Style.ForeColor _
                                = System.Drawing.Color.Green
                        End If
                        frmMair.DataGridView1.Rows(row).Cells(i).Value = ot(i)

                    Else
                        frmMair.DataGridView1.Rows(row).Cells(i).Style.ForeColor _
                            = System.Drawing.Color.Black
                        frmMair.DataGridView1.Rows(row).Cells(i).Value = ot(i)
                    End If
                Next
            End If
            ' The row advances even when calMair did not return "OK", so a failed step leaves its
            ' grid row without new values.
            row = row + 1

            ' The next value is taken only if it does not pass Vmax (with the same allowance as
            ' maxrow for the sums of a decimal step), so Vmax itself appears only when the range
            ' is a multiple of the step. When Vmax is less than Vmin the table runs downward. When
            ' they are equal, one row is written.
            If Vmax > Vmin Then
                If (Vdata + Vinc) > Vmax + Vinc * 0.000001 Then
                    Exit Do
                Else
                    Vdata = Vdata + Vinc
                End If
            Else
                If (Vdata - Vinc) < Vmax - Vinc * 0.000001 Then
                    Exit Do
                Else
                    Vdata = Vdata - Vinc
                End If
            End If
        Loop
        ' Reached only after the loop ends normally, so mCal = 1 means every step from Vmin to the
        ' last value not past Vmax has been processed.
        mCal = 1 ' 表に計算結果を表示
    End Sub

    Private Sub btntblend_Click(sender As Object, e As EventArgs) Handles btntblend.Click
        ' Hiding keeps the form object and its entered values, so they are still there when the
        ' form is shown again.
        Me.Visible = False ' 最小化表示ではなく非表示
    End Sub

    Private Sub frmTbl_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
