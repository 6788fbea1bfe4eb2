' Derives the full set of moist-air properties from any two of six inputs. calMair reads inDATA(0)
' to inDATA(5) in a fixed order, range-checks them and adds cTUnit so temperatures are held in
' kelvin. It builds a four-letter code from the first two usable fields. subMAir switches on that
' code, calls fnMAir to fill in the missing values, and reports in mWB and mDP whether the
' wet-bulb and dew point were taken over water or ice; calMair then converts back to the display
' unit and formats outDATA. ccset reads the condition form to set the shared sTUnit, cTUnit, mXa,
' Twbi and Tdpi and relabels the tables, so it has to run before calMair gives results in the
' chosen unit.
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返しません。
Module mdlMair

    ''' <summary>
    ''' Unit symbol set by ccset to "℃" or "K" and appended to every temperature label and range
    ''' message.
    ''' </summary>
    Public sTUnit As String
    ''' <summary>
    ''' Offset set by ccset: 273.15 for ℃, 0 for K. It is added to every temperature read in and
    ''' subtracted from every temperature written out, so all internal temperatures are kelvin.
    ''' </summary>
    Public cTUnit As Double
    Public snProp(10) As String
    ''' <summary>
    ''' Threshold in kelvin: a wet-bulb at or below it is computed with the ice functions and
    ''' flagged "ice" in mWB.
    ''' </summary>
    Public Twbi As Double
    ''' <summary>
    ''' Threshold in kelvin: a dew point at or below it is recomputed with the ice function and
    ''' flagged "ice" in mDP.
    ''' </summary>
    Public Tdpi As Double

    ''' <summary>
    ''' Set by ccset to 1 for the Sprung formula and 0 for the adiabatic saturation temperature;
    ''' subMAir uses it to choose between the ...sw/...si and ...tw/...ti function pairs.
    ''' </summary>
    Public mXa As Integer
    Public nWB As String
    Public mCal As Integer

    'Rev1- add--------------------
    Public DBKmax As Double = 363.1501
    ''' <summary>
    ''' The dry-bulb and wet-bulb checks in calMair compare against literals just inside these
    ''' bounds, so these four fields feed only the range shown in the error messages.
    ''' </summary>
    Public DBKmin As Double = 233.1499
    Public WBKmax As Double = 363.1501
    Public WBKmin As Double = 232.8499
    ''' <summary>
    ''' Unlike the temperature bounds, the RH, X and HA limits here are what calMair actually tests
    ''' against.
    ''' </summary>
    Public RHmax As Double = 100
    Public RHmin As Double = 0
    Public Xmax As Double = 1.015
    Public Xmin As Double = 0
    Public DPKmax As Double = 363.1501
    Public DPKmin As Double = 0
    Public HAmax As Double = 3829
    Public HAmin As Double = -40.2
    '------------------------------

    Public fnMAir As New ClsMAir
    Public tblData(500, 7) As String

    ''' <summary>
    ''' Works on the caller's arrays in place: inDATA needs indices 0 to 5 and outDATA 0 to 7. On a
    ''' range error it shows a message box and returns, with outDATA and ErrInData untouched.
    ''' </summary>
    Sub calMair(ByRef inDATA() As String,
                ByRef outDATA() As String,
                ByRef mWB As String,
                ByRef mDP As String,
                ByRef ErrInData As String)

        'calculation of Moist ait properties
        Dim nCal = ""
        ' Holds the name of the last field whose text failed to convert. A later failure
        ' overwrites an earlier one, and it is shown only if fewer than two fields end up usable.
        Dim mMsg As String = ""
        ' -999 marks a value not given or not yet derived, and the DBK and WBK checks test for it.
        ' Any value still -999 after subMAir is formatted into outDATA as is, e.g. RH gives
        ' "-999".
        Dim DBK As Double = -999
        Dim WBK As Double = -999
        Dim RH As Double = -999
        Dim X As Double = -999
        Dim DPK As Double = -999
        Dim HA As Double = -999
        Dim Cp As Double = -999
        Dim Va As Double = -999

        '---Rev1--add ----------------------
        'check input parameter
        If inDATA(0) <> "" Then 'DBK
            Try
                ' The string is converted implicitly and offset by cTUnit, so "20" in ℃ becomes
                ' 293.15 K. Text that does not convert throws, leaving DBK at -999, so the range
                ' test is skipped and the field is simply not used.
                DBK = inDATA(0) + cTUnit
            Catch ex As Exception
                mMsg = "乾球温度"
            End Try
            If DBK <> -999 Then
                ' With cTUnit 273.15, -40 ℃ (233.15 K) and 90 ℃ (363.15 K) both pass, while
                ' -40.001 ℃ gives 233.149 and is rejected.
                If DBK >= 363.151 Or DBK <= 233.149 Then
                    mMsg = "乾球温度は" & DBKmin - cTUnit & "～" & DBKmax - cTUnit & sTUnit & "の範囲で入力してください"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                Else
                    nCal = "DB"
                End If
            End If
        End If
        If inDATA(1) <> "" Then 'WBK
            Try
                WBK = inDATA(1) + cTUnit
            Catch ex As Exception
                mMsg = "湿球温度"
            End Try
            If WBK <> -999 Then
                ' The lower literal is 0.3 K below the dry-bulb one, so with cTUnit 273.15 a
                ' wet-bulb of -40.3 ℃ still passes.
                If WBK >= 363.151 Or WBK <= 232.849 Then
                    mMsg = "湿球温度は" & WBKmin - cTUnit & "～" & WBKmax - cTUnit & sTUnit & "の範囲で入力してください"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                Else
                    ' The wet-bulb can only be compared with a dry-bulb that was accepted, and at
                    ' this point nCal equals "DB" exactly when that happened.
                    If nCal = "DB" And WBK > DBK Then
                        mMsg = "湿球温度が乾球温度を超えています"
                        MessageBox.Show(mMsg, "入力エラー")
                        Exit Sub
                    End If
                    nCal = nCal & "WB"
                End If
            End If
        End If
        ' From here on, each field is read only while nCal holds fewer than two tags, so later
        ' fields are ignored once two are found. A field that fails to convert is skipped, and the
        ' next usable one takes its place.
        If inDATA(2) <> "" And nCal.Length < 4 Then
            Try
                ' RH carries no unit offset, and both 0 and 100 are accepted.
                RH = inDATA(2)
                If RH <= RHmax And RH >= RHmin Then
                    nCal = nCal & "RH"
                Else
                    mMsg = "相対湿度は0～100の範囲で入力してください"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                End If
            Catch ex As Exception
                mMsg = "相対湿度"
            End Try
        End If
        If inDATA(3) <> "" And nCal.Length < 4 Then
            Try
                X = inDATA(3)
                ' Xmax itself is excluded, unlike the other upper bounds, which are inclusive.
                If X < Xmax And X >= Xmin Then
                    nCal = nCal & "XA"
                Else
                    mMsg = "絶対湿度は0～" & Xmax & "の範囲で入力してください"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                End If
            Catch ex As Exception
                mMsg = "絶対湿度"
            End Try
        End If
        If inDATA(4) <> "" And nCal.Length < 4 Then 'DPK
            Try
                ' Apart from the comparison with an accepted dry-bulb below, the converted dew
                ' point is passed on as is.
                DPK = inDATA(4) + cTUnit
                If nCal = "DB" And DPK > DBK Then
                    mMsg = "露点温度が乾球温度を超えています"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                End If
                ' An absolute humidity plus a dew point would make the code "XADP", which subMAir
                ' has no case for. The pair is refused here with a message saying that the two are
                ' not independent.
                If nCal = "XA" Then
                    mMsg = "絶対湿度と露点温度は独立でないために計算できません"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                Else
                    nCal = nCal & "DP"
                End If
            Catch ex As Exception
                mMsg = "露点温度"
            End Try
        End If
        If inDATA(5) <> "" And nCal.Length < 4 Then 'HA
            Try
                HA = inDATA(5)
                ' Both -40.2 and 3829 are accepted.
                If HA > HAmax Or HA < HAmin Then
                    mMsg = "比エンタルピは" & HAmin & "～" & HAmax & "の範囲で入力してください"
                    MessageBox.Show(mMsg, "入力エラー")
                    Exit Sub
                Else
                    nCal = nCal & "HA"
                End If
            Catch ex As Exception
                mMsg = "比エンタルピ"
            End Try
        End If

        ' A length of 0 or 2 means fewer than two fields were usable. A conversion failure, if
        ' any, is reported first, and ErrInData is then set in every such case; this is the only
        ' place it is written.
        If nCal.Length <> 4 Then  ''Rev1-changed 3 to 4
            If mMsg <> "" Then
                mMsg = mMsg & "の入力に誤りがあります"
                MessageBox.Show(mMsg, "入力エラー")
            End If
            ErrInData = "入力データがありません"
            Exit Sub
        End If

        ' subMAir overwrites both with "water" as its first step, so these blanks never reach the
        ' caller.
        mWB = ""
        mDP = ""
        ' Every argument is ByRef, so subMAir writes the derived values straight into these
        ' locals. Each of its cases leaves the two given values unchanged.
        subMAir(nCal, DBK, WBK, RH, X, DPK, HA, Cp, Va, mWB, mDP)

        ' Temperatures go back to the display unit and are shown with at most one decimal: 299.65
        ' K with cTUnit 273.15 gives "26.5", and 293.15 K gives "20".
        outDATA(0) = (DBK - cTUnit).ToString("##0.#")
        outDATA(1) = (WBK - cTUnit).ToString("##0.#")
        outDATA(2) = RH.ToString("##0.#")
        ' The "g3" round trip keeps three significant digits, e.g. 0.0072834 becomes 0.00728, and
        ' the Double is then implicitly turned back into a string.
        outDATA(3) = CDbl(X.ToString("g3"))
        outDATA(4) = (DPK - cTUnit).ToString("##0.#")
        ' Enthalpy keeps four significant digits the same way, e.g. 58.347 becomes 58.35.
        outDATA(5) = CDbl(HA.ToString("g4"))
        outDATA(6) = Cp.ToString("##0.###")
        outDATA(7) = Va.ToString("##0.###")
    End Sub

    ''' <summary>
    ''' Expects nCal to be one of the fourteen codes that calMair can build, and DBK, WBK and DPK in
    ''' kelvin. A code that matches no case leaves everything but Cp and VA as passed in.
    ''' </summary>
    Sub subMAir(ByRef nCal As String,
                ByRef DBK As Double,
                ByRef WBK As Double,
                ByRef RH As Double,
                ByRef X As Double,
                ByRef DPK As Double,
                ByRef HA As Double,
                ByRef Cp As Double,
                ByRef VA As Double,
                ByRef mWB As String,
                ByRef mDP As String)
        ' Both flags start as "water". Each case switches one to "ice" only when it takes an ice
        ' branch, so the caller sees which phase each wet-bulb and dew-point value was computed
        ' over.
        mWB = "water"
        mDP = "water"

        Select Case nCal
            ' With two temperatures given, the phase is fixed by the given wet-bulb against Twbi,
            ' and mXa chooses the formula family; no second pass is needed.
            Case "DBWB"
                If mXa = 0 Then
                    If WBK > Twbi Then
                        X = fnMAir.FXa_DBWBtw(DBK, WBK)
                    Else
                        X = fnMAir.FXa_DBWBti(DBK, WBK)
                        mWB = "ice"
                    End If
                Else
                    If WBK > Twbi Then
                        X = fnMAir.FXa_DBWBsw(DBK, WBK)
                    Else
                        X = fnMAir.FXa_DBWBsi(DBK, WBK)
                        mWB = "ice"
                    End If
                End If
                ' A negative X ends the sub at once: RH, DPK and HA stay -999 and Cp and VA are
                ' skipped, so calMair formats -999-based values for them.
                If X >= 0 Then
                    RH = fnMAir.FRH_TX(DBK, X)
                    DPK = fnMAir.FDP_Xa(X)
                    ' The dew point is first found over water and redone with the ice function if
                    ' it lands at or below Tdpi; e.g. with Tdpi 273.15 K, a first result of 270 K
                    ' is replaced.
                    If DPK <= Tdpi Then
                        DPK = fnMAir.FDPi_Xa(X)
                        mDP = "ice"
                    End If
                    HA = fnMAir.FH_DBXA(DBK, X)
                Else
                    Exit Sub
                End If
            Case "DBRH"
                X = fnMAir.FXa_DBRH(DBK, RH)
                If X >= 0 Then
                    ' The wet-bulb phase is chosen in two steps. A dry-bulb at or below Twbi goes
                    ' straight to the ice function; otherwise the water result is tried first and
                    ' redone over ice if it comes out at or below Twbi. The same block recurs in
                    ' every case that derives WBK from DBK and X.
                    If DBK <= Twbi Then
                        mWB = "ice"
                        If mXa = 0 Then
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        Else
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    Else
                        If mXa = 0 Then
                            WBK = fnMAir.FWBtw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBti_DBXa(DBK, X)
                            End If
                        Else
                            WBK = fnMAir.FWBsw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBsi_DBXa(DBK, X)
                            End If
                        End If
                    End If
                    DPK = fnMAir.FDP_Xa(X)
                    If DPK <= Tdpi Then
                        DPK = fnMAir.FDPi_Xa(X)
                        mDP = "ice"
                    End If
                    HA = fnMAir.FH_DBXA(DBK, X)
                Else
                    Exit Sub
                End If
            ' X is the given absolute humidity, which calMair only accepts at Xmin or above.
            Case "DBXA" 'DBK,XA
                If X >= 0 Then
                    If DBK <= Twbi Then
                        mWB = "ice"
                        If mXa = 0 Then
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        Else
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    Else
                        If mXa = 0 Then
                            WBK = fnMAir.FWBtw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBti_DBXa(DBK, X)
                            End If
                        Else
                            WBK = fnMAir.FWBsw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBsi_DBXa(DBK, X)
                            End If
                        End If
                    End If
                    RH = fnMAir.FRH_TX(DBK, X)
                    DPK = fnMAir.FDP_Xa(X)
                    If DPK <= Tdpi Then
                        DPK = fnMAir.FDPi_Xa(X)
                        mDP = "ice"
                    End If
                    HA = fnMAir.FH_DBXA(DBK, X)
                Else
                    Exit Sub
                End If
            Case "DBDP" 'DBK,DPK
                ' The given dew point decides the phase: at or below Tdpi, X comes from the ice
                ' function and mDP reports "ice". DPK itself is kept as entered.
                If DPK <= Tdpi Then
                    mDP = "ice"
                    X = fnMAir.FXs_DPi(DPK)
                Else
                    X = fnMAir.FXs_DP(DPK)
                End If
                If X >= 0 Then
                    If DBK <= Twbi Then
                        mWB = "ice"
                        If mXa = 0 Then
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        Else
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    Else
                        If mXa = 0 Then
                            WBK = fnMAir.FWBtw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBti_DBXa(DBK, X)
                            End If
                        Else
                            WBK = fnMAir.FWBsw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBsi_DBXa(DBK, X)
                            End If
                        End If
                    End If
                    RH = fnMAir.FRH_TX(DBK, X)
                    HA = fnMAir.FH_DBXA(DBK, X)
                Else
                    Exit Sub
                End If
            Case "DBHA"
                ' X comes from the dry-bulb and enthalpy, and HA is kept as given. The rest
                ' follows from DBK and X as in the other dry-bulb cases.
                X = fnMAir.FX_DBH(DBK, HA)
                If X >= 0 Then
                    If DBK <= Twbi Then
                        mWB = "ice"
                        If mXa = 0 Then
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        Else
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    Else
                        If mXa = 0 Then
                            WBK = fnMAir.FWBtw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBti_DBXa(DBK, X)
                            End If
                        Else
                            WBK = fnMAir.FWBsw_DBXa(DBK, X)
                            If WBK <= Twbi Then
                                mWB = "ice"
                                WBK = fnMAir.FWBsi_DBXa(DBK, X)
                            End If
                        End If
                    End If
                    DPK = fnMAir.FDP_Xa(X)
                    If DPK <= Tdpi Then
                        mDP = "ice"
                        DPK = fnMAir.FDPi_Xa(X)
                    End If
                    RH = fnMAir.FRH_TX(DBK, X)
                Else
                    Exit Sub
                End If
            Case "WBRH"
                ' Without a dry-bulb, DBK is derived first from WBK and the second value. The
                ' wet-bulb phase is then known from the given WBK alone.
                If mXa = 0 Then
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBtwRH(WBK, RH)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBtiRH(WBK, RH)
                    End If
                Else
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBswRH(WBK, RH)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBsiRH(WBK, RH)
                    End If
                End If
                ' X then follows from the derived DBK and the given RH.
                X = fnMAir.FXa_DBRH(DBK, RH)
                DPK = fnMAir.FDP_Xa(X)
                If DPK <= Tdpi Then
                    mDP = "ice"
                    DPK = fnMAir.FDPi_Xa(X)
                End If
                HA = fnMAir.FH_DBXA(DBK, X)
            Case "WBXA"
                If mXa = 0 Then
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBtwXa(WBK, X)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBtiXa(WBK, X)
                    End If
                Else
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBswXa(WBK, X)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBsiXa(WBK, X)
                    End If
                End If
                RH = fnMAir.FRH_TX(DBK, X)
                DPK = fnMAir.FDP_Xa(X)
                If DPK <= Tdpi Then
                    mDP = "ice"
                    DPK = fnMAir.FDPi_Xa(X)
                End If
                HA = fnMAir.FH_DBXA(DBK, X)
            Case "WBDP"
                ' X is fixed by the dew point alone; DBK is then found from WBK and that X.
                If DPK > Tdpi Then
                    X = fnMAir.FXs_DP(DPK)
                Else
                    mDP = "ice"
                    X = fnMAir.FXs_DPi(DPK)
                End If
                If mXa = 0 Then
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBtwXa(WBK, X)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBtiXa(WBK, X)
                    End If
                Else
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBswXa(WBK, X)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBsiXa(WBK, X)
                    End If
                End If
                RH = fnMAir.FRH_TX(DBK, X)
                HA = fnMAir.FH_DBXA(DBK, X)
            Case "WBHA"
                If mXa = 0 Then
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBtwHA(WBK, HA)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBtiHA(WBK, HA)
                    End If
                Else
                    If WBK > Twbi Then
                        DBK = fnMAir.FDB_WBswHA(WBK, HA)
                    Else
                        mWB = "ice"
                        DBK = fnMAir.FDB_WBsiHA(WBK, HA)
                    End If
                End If
                ' X comes from the computed DBK and the given WBK, on ice when mWB says so.
                X = fnMAir.FXa_DBWB(DBK, WBK, mXa, mWB)
                RH = fnMAir.FRH_TX(DBK, X)
                DPK = fnMAir.FDP_Xa(X)
                If DPK <= Tdpi Then
                    mDP = "ice"
                    DPK = fnMAir.FDPi_Xa(X)
                End If
            Case "RHXA"
                ' DBK is found from RH and X, then WBK is derived from DBK and X with the same
                ' two-step phase choice as in the dry-bulb cases.
                DBK = fnMAir.FDB_RHXA(RH, X)
                If DBK <= Twbi Then
                    mWB = "ice"
                    If mXa = 0 Then
                        WBK = fnMAir.FWBti_DBXa(DBK, X)
                    Else
                        WBK = fnMAir.FWBsi_DBXa(DBK, X)
                    End If
                Else
                    If mXa = 0 Then
                        WBK = fnMAir.FWBtw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        End If
                    Else
                        WBK = fnMAir.FWBsw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    End If
                End If
                DPK = fnMAir.FDP_Xa(X)
                If DPK <= Tdpi Then
                    mDP = "ice"
                    DPK = fnMAir.FDPi_Xa(X)
                End If
                HA = fnMAir.FH_DBXA(DBK, X)
            Case "RHDP"
                ' The dew point gives X, and DBK then follows from RH and X.
                If DPK > Tdpi Then
                    X = fnMAir.FXs_DP(DPK)
                Else
                    mDP = "ice"
                    X = fnMAir.FXs_DPi(DPK)
                End If
                DBK = fnMAir.FDB_RHXA(RH, X)
                If DBK <= Twbi Then
                    mWB = "ice"
                    If mXa = 0 Then
                        WBK = fnMAir.FWBti_DBXa(DBK, X)
                    Else
                        WBK = fnMAir.FWBsi_DBXa(DBK, X)
                    End If
                Else
                    If mXa = 0 Then
                        WBK = fnMAir.FWBtw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        End If
                    Else
                        WBK = fnMAir.FWBsw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    End If
                End If
                HA = fnMAir.FH_DBXA(DBK, X)
            Case "RHHA"
                ' DBK comes from RH and HA, and X comes from that DBK and RH; HA itself is kept as
                ' given.
                DBK = fnMAir.FDB_RHHA(RH, HA)
                X = fnMAir.FXa_DBRH(DBK, RH)
                If DBK <= Twbi Then
                    mWB = "ice"
                    If mXa = 0 Then
                        WBK = fnMAir.FWBti_DBXa(DBK, X)
                    Else
                        WBK = fnMAir.FWBsi_DBXa(DBK, X)
                    End If
                Else
                    If mXa = 0 Then
                        WBK = fnMAir.FWBtw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        End If
                    Else
                        WBK = fnMAir.FWBsw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    End If
                End If
                DPK = fnMAir.FDP_Xa(X)
                If DPK <= Tdpi Then
                    mDP = "ice"
                    DPK = fnMAir.FDPi_Xa(X)
                End If
            Case "XAHA"
                ' DBK comes from X and HA; X and HA are kept as given.
                DBK = fnMAir.FDB_XAHA(X, HA)
                If DBK <= Twbi Then
                    mWB = "ice"
                    If mXa = 0 Then
                        WBK = fnMAir.FWBti_DBXa(DBK, X)
                    Else
                        WBK = fnMAir.FWBsi_DBXa(DBK, X)
                    End If
                Else
                    If mXa = 0 Then
                        WBK = fnMAir.FWBtw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        End If
                    Else
                        WBK = fnMAir.FWBsw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    End If
                End If
                RH = fnMAir.FRH_TX(DBK, X)
                DPK = fnMAir.FDP_Xa(X)
                If DPK <= Tdpi Then
                    mDP = "ice"
                    DPK = fnMAir.FDPi_Xa(X)
                End If
            Case "DPHA"
                ' Works like the XAHA case, except that X is first obtained from the dew point,
                ' with the phase chosen against Tdpi.
                If DPK > Tdpi Then
                    X = fnMAir.FXs_DP(DPK)
                Else
                    mDP = "ice"
                    X = fnMAir.FXs_DPi(DPK)
                End If
                DBK = fnMAir.FDB_XAHA(X, HA)
                If DBK <= Twbi Then
                    mWB = "ice"
                    If mXa = 0 Then
                        WBK = fnMAir.FWBti_DBXa(DBK, X)
                    Else
                        WBK = fnMAir.FWBsi_DBXa(DBK, X)
                    End If
                Else
                    If mXa = 0 Then
                        WBK = fnMAir.FWBtw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBti_DBXa(DBK, X)
                        End If
                    Else
                        WBK = fnMAir.FWBsw_DBXa(DBK, X)
                        If WBK <= Twbi Then
                            mWB = "ice"
                            WBK = fnMAir.FWBsi_DBXa(DBK, X)
                        End If
                    End If
                End If
                RH = fnMAir.FRH_TX(DBK, X)
        End Select

        ' Every case that gets here has set both DBK and X, so specific heat and specific volume
        ' come last from those two. The early exits on a negative X skip this.
        Cp = fnMAir.FCp_DBXA(DBK, X)
        VA = fnMAir.FVa_DBXA(DBK, X)
    End Sub

    ''' <summary>
    ''' Must run before calMair, because it sets the unit offset and the freezing thresholds that
    ''' calMair and subMAir read. It changes only settings and labels and does not convert values
    ''' already in the grid.
    ''' </summary>
    Public Sub ccset()

        Dim mTitle As String = "湿り空気"
        ' ℃ selects an offset of 273.15 so that entered temperatures become kelvin; K uses 0.
        If frmCcnd.rbtnTUnitC.Checked = True Then
            sTUnit = "℃"
            cTUnit = 273.15
        Else
            sTUnit = "K"
            cTUnit = 0
        End If

        ' The Sprung radio button gives mXa 1; any other choice gives 0 and the adiabatic
        ' saturation title.
        If frmCcnd.rbtnSprung.Checked = True Then
            mXa = 1
            mTitle = mTitle & "(スプルングの式)"
        Else
            mXa = 0
            mTitle = mTitle & "(断熱飽和温度)"
        End If
        ' cTUnit is set above, before these parses, so both thresholds are stored in kelvin: 0
        ' entered in ℃ gives Twbi 273.15.
        Try
            ' If the text does not parse, the previous value (initially 0 K) is kept and a
            ' message is shown.
            Twbi = CDbl(frmCcnd.txtTwbi.Text) + cTUnit
        Catch ex As Exception
            MessageBox.Show("湿球の凍結温度の入力値に誤りがあります", "入力エラー")
        End Try
        Try
            Tdpi = CDbl(frmCcnd.txtTdpi.Text) + cTUnit
        Catch ex As Exception
            MessageBox.Show("霜点になる温度の入力値に誤りがあります", "入力エラー")
        End Try
        frmMair.Text = mTitle
        ' The six items follow the same order as inDATA fields 0 to 5, with temperature labels in
        ' the current unit.
        frmTbl.cmbHData.Items.Clear()
        frmTbl.cmbHData.Items.Add("乾球温度[" & sTUnit & "]")
        frmTbl.cmbHData.Items.Add("湿球温度[" & sTUnit & "]")
        frmTbl.cmbHData.Items.Add("相対湿度[%]")
        frmTbl.cmbHData.Items.Add("絶対湿度[kg/kg(DA]")
        frmTbl.cmbHData.Items.Add("露点温度[" & sTUnit & "]")
        frmTbl.cmbHData.Items.Add("比ｴﾝﾀﾙﾋﾟ[kJ/kg(DA]")
        frmTbl.cmbVData.Items.Clear()
        frmTbl.cmbVData.Items.Add("乾球温度[" & sTUnit & "]")
        frmTbl.cmbVData.Items.Add("湿球温度[" & sTUnit & "]")
        frmTbl.cmbVData.Items.Add("相対湿度[%]")
        frmTbl.cmbVData.Items.Add("絶対湿度[kg/kg(DA]")
        frmTbl.cmbVData.Items.Add("露点温度[" & sTUnit & "]")
        frmTbl.cmbVData.Items.Add("比ｴﾝﾀﾙﾋﾟ[kJ/kg(DA]")
        ' Grid columns 0 to 7 follow the order of outDATA 0 to 7; the last two hold the specific
        ' heat and specific volume.
        frmMair.DataGridView1.Columns(0).HeaderText = "乾球温度[" & sTUnit & "]"
        frmMair.DataGridView1.Columns(1).HeaderText = "湿球温度[" & sTUnit & "]"
        frmMair.DataGridView1.Columns(2).HeaderText = "相対湿度[%]"
        frmMair.DataGridView1.Columns(3).HeaderText = "絶対湿度[kg/kg(DA]"
        frmMair.DataGridView1.Columns(4).HeaderText = "露点温度[" & sTUnit & "]"
        frmMair.DataGridView1.Columns(5).HeaderText = "比エンタルピ[kJ/kg(DA)]"
        frmMair.DataGridView1.Columns(6).HeaderText = "比熱[kJ/kg(DA)K]"
        frmMair.DataGridView1.Columns(7).HeaderText = "比容積[m^3/kg(DA)]"

        ' The threshold labels show the current unit, because Twbi and Tdpi are entered in that
        ' unit and converted above.
        frmCcnd.lblWBi.Text = "湿球の凍結温度(" & sTUnit & ")"
        frmCcnd.lblDPi.Text = "霜点になる温度(" & sTUnit & ")"
    End Sub

End Module
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返しません。
