''' <summary>mdlMair.calMair and subMAir with the conditions that frmCcnd and ccset apply.</summary>
Public Class CalcTests
    ''' <summary>
    ''' Wet bulb and dew point phase labels, filled in by calMair and subMAir. The tests read them
    ''' after each call to see whether ice or water was used.
    ''' </summary>
    Private Shared mWB, mDP As String

    ''' <summary>
    ''' Copies the inputs into an 11-slot array in grid column order, leaving unset slots Nothing.
    ''' Calc("25", "", "50") therefore means dry bulb 25 and relative humidity 50. The test fails
    ''' unless calMair reports "OK"; otherwise the 11 answers are returned.
    ''' </summary>
    Private Shared Function Calc(ParamArray inputs() As String) As String()
        Dim tx(10), ans(10) As String
        inputs.CopyTo(tx, 0)
        Dim msg As String = "OK"
        calMair(tx, ans, mWB, mDP, msg)
        Assert.Equal("OK", msg)
        Return ans
    End Function

    <Fact>
    Public Sub SpecificVolumeCountsTheVapour()
        Fresh()
        ' Index 7 is the specific volume. At 25, raising the humidity from 50 to 60 raises it from
        ' 0.858 to 0.861.
        Assert.Equal("0.858", Calc("25", "", "50")(7))
        Assert.Equal("0.861", Calc("25", "", "60")(7))
    End Sub

    <Fact>
    Public Sub WetBulbAndEnthalpyOnIceGiveAConsistentRow()
        Fresh(adiabatic:=True)
        ' The inputs are wet bulb -12 and enthalpy -8.1 (slot 5), with no dry bulb. The answer
        ' must be dry bulb -10.2 and absolute humidity 0.000855, with the wet bulb taken on ice.
        Dim ans As String() = Calc("", "-12", "", "", "", "-8.1")
        Assert.Equal("ice", mWB)
        Assert.Equal("-10.2", ans(0))
        Assert.Equal("0.000855", ans(3))
    End Sub

    ''' <summary>Each of the 14 input pairs, taken from a known state, gives that state back.</summary>
    <Theory>
    <InlineData(25, False)>
    <InlineData(25, True)>
    <InlineData(-10, False)>
    <InlineData(-10, True)>
    Public Sub EveryInputPairGivesBackTheState(celsius As Double, adiabatic As Boolean)
        Fresh(adiabatic:=adiabatic)
        Dim s(5) As Double, e(5) As Double
        Dim cp, va As Double
        ' The reference state is dry bulb in kelvin at 50 % humidity. subMAir fills the other four
        ' slots of s in place.
        s(0) = celsius + 273.15 : s(2) = 50
        subMAir("DBRH", s(0), s(1), s(2), s(3), s(4), s(5), cp, va, mWB, mDP)
        ' With the default threshold of 0, the -10 cases must use ice for both values and the 25
        ' cases water.
        Assert.Equal(celsius < 0, mWB = "ice")
        Assert.Equal(celsius < 0, mDP = "ice")
        Assert.Equal(fnMAir.FH_DBXA(s(0), s(3)), s(5), 6)
        Dim codes As String() = {"DB", "WB", "RH", "XA", "DP", "HA"}
        Dim tolerance As Double() = {0.05, 0.05, 0.2, 0.00002, 0.05, 0.05}
        For i As Integer = 0 To 4
            For j As Integer = i + 1 To 5
                ' The XA with DP pair is left out, so 14 of the 15 pairs are checked.
                If codes(i) = "XA" And codes(j) = "DP" Then Continue For
                For k As Integer = 0 To 5
                    ' Only the two chosen inputs keep their true values; every other slot starts
                    ' at -999. For i=0 and j=2 the call is "DBRH" with e = {T, -999, 50, -999,
                    ' -999, -999}.
                    e(k) = If(k = i Or k = j, s(k), -999)
                Next
                subMAir(codes(i) & codes(j), e(0), e(1), e(2), e(3), e(4), e(5), cp, va, mWB, mDP)
                For k As Integer = 0 To 5
                    Assert.True(Math.Abs(e(k) - s(k)) < tolerance(k), $"{codes(i)}{codes(j)}: {codes(k)} {e(k)} <> {s(k)}")
                Next
                ' The va returned by subMAir must equal FVa_DBXA of the recovered dry bulb and
                ' humidity exactly.
                Assert.Equal(fnMAir.FVa_DBXA(e(0), e(3)), va)
            Next
        Next
    End Sub

    <Fact>
    Public Sub IceStartsAtTheThresholds()
        ' With ice only below -20, a -10 state uses water for both. With the threshold at -10
        ' itself, both switch to ice, so a state at the threshold already counts as ice.
        Fresh(iceBelowCelsius:=-20)
        Calc("-10", "", "50")
        Assert.Equal({"water", "water"}, {mWB, mDP})
        Fresh(iceBelowCelsius:=-10)
        Calc("-10", "", "50")
        Assert.Equal({"ice", "ice"}, {mWB, mDP})
    End Sub

    <Fact>
    Public Sub FewerThanTwoInputsWriteNothing()
        Fresh()
        ' Only a dry bulb is given, so calMair reports the no-input message and leaves every
        ' answer slot Nothing.
        Dim tx() As String = {"25", "", "", "", "", ""}, ans(10) As String, msg As String = "OK"
        calMair(tx, ans, "", "", msg)
        Assert.Equal("入力データがありません", msg)
        Assert.All(ans, Sub(a) Assert.Null(a))
    End Sub
End Class
