Public Class frmCcnd
    Private Sub btnCcnd_Click(sender As Object, e As EventArgs) Handles btnCcnd.Click
        ' Records whether frmTbl was showing, so it is made visible again at the end only if it
        ' was visible before.
        Dim flgVisible As Integer = 0
        '
        If frmTbl.Visible = True Then
            '湿り空気表の表示中は一旦隠す
            flgVisible = 1
            frmTbl.Visible = False
        End If
        '表示しているテーブルのデータを記録する
        Dim idx1, idx2 As Integer
        ' The selections are read before ccset and written back after it, so frmTbl shows the same
        ' table afterwards.
        idx1 = frmTbl.cmbVData.SelectedIndex
        idx2 = frmTbl.cmbHData.SelectedIndex
        '
        Call ccset() '計算条件設定
        Me.Visible = False
        '表示するテーブルを元に戻す
        frmTbl.cmbVData.SelectedIndex = idx1
        frmTbl.cmbHData.SelectedIndex = idx2
        '
        If flgVisible = 1 Then '湿り空気表の表示中ならば
            frmTbl.Visible = True    '再表示
        End If

    End Sub

    Private Sub rbtnTUnitC_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnTUnitC.CheckedChanged
        ' CheckedChanged also fires on unchecking, so the Else branch switches the labels and
        ' boxes to kelvin.
        If rbtnTUnitC.Checked Then
            sTUnit = "℃"
            ' cTUnit is subtracted from stored temperatures for display: with ℃ a stored 273.15
            ' shows as 0, and with K (offset 0) it shows 273.15.
            cTUnit = 273.15
        Else
            sTUnit = "K"
            cTUnit = 0
        End If
        lblWBi.Text = "湿球の凍結温度(" & sTUnit & ")"
        lblDPi.Text = "霜点になる温度(" & sTUnit & ")"
        txtTdpi.Text = Tdpi - cTUnit
        txtTwbi.Text = Twbi - cTUnit
    End Sub

End Class
