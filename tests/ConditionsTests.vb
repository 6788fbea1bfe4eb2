''' <summary>計算環境 > 計算条件 (frmCcnd) and ファイル > 計算条件の保存.</summary>
Public Class ConditionsTests
    <Fact>
    Public Sub UnitChangeConvertsTheThresholds()
        Dim f As frmMair = Main()
        Fresh()
        f.計算条件ToolStripMenuItem.PerformClick()
        ' Switching the unit on the open dialog rewrites both thresholds, 0 to 273.15 and back to
        ' 0.
        Ccnd().rbtnTUnitK.Checked = True
        Assert.Equal({"273.15", "273.15"}, {Ccnd().txtTwbi.Text, Ccnd().txtTdpi.Text})
        Ccnd().rbtnTUnitC.Checked = True
        Assert.Equal({"0", "0"}, {Ccnd().txtTwbi.Text, Ccnd().txtTdpi.Text})
        ' Pressing 設定 applies the Celsius conditions again, as Fresh left them.
        Ccnd().btnCcnd.PerformClick()
    End Sub

    <Fact>
    Public Sub KelvinRelabelsAndComputesTheSameState()
        Dim g As DataGridView = Fresh(kelvin:=True)
        Assert.Equal("乾球温度[K]", g.Columns(0).HeaderText)
        Assert.Equal("露点温度[K]", g.Columns(4).HeaderText)
        Assert.Equal("湿球温度[K]", Tbl().cmbVData.Items(1))
        Assert.Equal("露点温度[K]", Tbl().cmbHData.Items(4))
        ' 298.15 K is 25 °C, so absolute humidity and enthalpy match the Celsius row. The wet bulb
        ' is 17.9 + 273.15 = 291.05.
        TypeRow(g, 0, "298.15", "", "50")
        Assert.Equal({"0.00988", "50.29"}, {Cell(g, 0, 3), Cell(g, 0, 5)})
        Assert.Equal(291.05, CDbl(Cell(g, 0, 1)), 0.1)
    End Sub

    <Fact>
    Public Sub SavedConditionsAreReadBack()
        Dim f As frmMair = Main()
        Fresh(kelvin:=True, adiabatic:=True, iceBelowCelsius:=-5)
        ' Saves kelvin, adiabatic wet bulb and a threshold of -5 + 273.15 = 268.15. Fresh then
        ' changes the live conditions, so Reload must return the stored values.
        f.計算条件の保存ToolStripMenuItem.PerformClick()
        Fresh()
        Dim saved As MoistAir2.My.MySettings = MoistAir2.My.MySettings.Default
        saved.Reload()
        Assert.Equal({"K", "twb"}, {saved._Tunit, saved._WB})
        Assert.Equal({268.15, 268.15}, {saved._Twbi, saved._Tdpi})
        ' A threshold that is not a number is an input error, and nothing is saved.
        Ccnd().txtTwbi.Text = ""
        Assert.Equal("入力エラー", MessageCaption(Sub() f.計算条件の保存ToolStripMenuItem.PerformClick()))
        saved.Reload()
        Assert.Equal({"K", "twb"}, {saved._Tunit, saved._WB})
    End Sub
End Class
