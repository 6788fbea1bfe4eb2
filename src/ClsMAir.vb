''' <summary>
''' Computes moist-air properties at the fixed pressure in Patm. It converts among dry-bulb and
''' wet-bulb temperature (kelvin), humidity ratio, relative humidity (percent), enthalpy, dew point
''' and specific volume. Saturation pressure comes from FPs_T or FPsi_T, and FXs_T turns it into a
''' saturation humidity ratio. The forward formulas (FXa_DBWB*, FH_DBX, FRH_TX) are closed form, and
''' most inverses find a temperature by secant iteration over them. Variants are picked by name
''' suffix (tw, ti, sw, si) or by iXA (0 enthalpy-balance form, 1 psychrometer-coefficient form,
''' anything else unsupported) together with nWB = "ice" at or below 273.15 K. No method writes
''' Patm, so calls need no particular order.
''' </summary>
Public Class ClsMAir
    ''' <summary>
    ''' Every pressure in the class is in kPa and is taken relative to this value. Nothing reassigns
    ''' it, so every result assumes this single pressure.
    ''' </summary>
    Dim Patm As Double = 101.325  '//大気圧 (kPa)

    ''' <summary>
    ''' Psychrometer-coefficient inverse of FXa_DBWBsw. It turns X into vapor pressure Pw =
    ''' X·Patm/(0.62198+X), then solves Pw = FPs_T(Tw) − 0.000662·Patm·(T − Tw) for T in closed
    ''' form.
    ''' </summary>
    Function FDB_WBswXa(ByRef WBK As Double, ByRef X As Double) As Double
        Dim STT, STB2, STDBA As Double

        '標準大気圧時には、以下のようにする
        '（下の値は、X＞0.0と仮定）
        STDBA = X * Patm / (0.62198 + X)
        STB2 = 0.000662
        ' The denominator is 0.000662 × 101.325 ≈ 0.06708 kPa per kelvin. A gap of 0.6708 kPa
        ' between FPs_T(WBK) and the vapor pressure therefore puts the dry bulb 10 K above WBK,
        ' and a zero gap returns WBK itself.
        STT = (FPs_T(WBK) - STDBA) / (STB2 * Patm) + WBK
        '   STDBA 湿り空気の水蒸気分圧
        '   STB2 係数　ドライカウントバルブを使用した時の測定値。
        '   STT   返り値

        Return STT
    End Function
    ''' <summary>
    ''' Finds the dry bulb T at which the RH from the FPsi_T/0.000583 psychrometer form,
    ''' (FPsi_T(WBK) − 0.000583·Patm·(T − WBK))/FPs_T(T)·100, matches RH. It runs a secant search
    ''' seeded at T = WBK and at T = WBK plus a polynomial step.
    ''' </summary>
    Function FDB_WBsiRH(ByRef WBK As Double, ByRef RH As Double) As Double
        '  STA 水蒸気分圧
        '  STB 飽和水蒸気分圧
        Dim STA, STB, STB2, STC, STD, STE, STF, STT, STU As Double
        Dim LRH As Double  '//相対湿度の計算下限,下限は、0.01
        ' LRH only scales the stopping test. With RH = 50 the loop stops once the earlier RH is
        ' within 0.0005 of 50, and any RH at or below 0.01 uses 0.01 so the division never meets
        ' zero.
        If RH > 0.01 Then LRH = RH Else LRH = 0.01
        STA = FPsi_T(WBK)
        STB2 = 0.000583 '// 係数　ドライカウントバルブを使用した時の測定値。
        ' Fourth-degree polynomial in WBK that gives the size of the second seed, so the first
        ' secant slope is taken over a span that grows with the wet bulb.
        STD = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027
        STC = WBK
        STB = FPs_T(STC)
        ' At the first seed T = WBK the depression term vanishes, so STF is
        ' FPsi_T(WBK)/FPs_T(WBK)×100.
        STF = (STA - STB2 * Patm * (STC - WBK)) / STB * 100
        STT = STC + STD
        STB = FPs_T(STT)
        STE = (STA - STB2 * Patm * (STT - WBK)) / STB * 100
        STU = STD / (STE - STF)
        ' Each pass moves STT by a secant step and keeps the previous RH in STF. There is no pass
        ' limit, so the loop ends only when the tolerance is met.
        Do
            STD = STU * (STE - RH)
            STF = STE
            STT = STD + STT
            STB = FPs_T(STT)
            STE = (STA - STB2 * Patm * (STT - WBK)) / STB * 100
            STU = STD / (STF - STE)
        Loop Until Math.Abs(STF - RH) / LRH < 0.00001
        ' The stopping test looks at STF, the RH before the last step, so the returned STT is one
        ' secant step past the point that passed.
        Return STT
    End Function
    ''' <summary>
    ''' Closed-form inverse of FXa_DBWBtw. It sets Xs = FXs_T(WBK) and K = (1.005+1.846·Xs)/(Xs −
    ''' X), then rearranges X = Xs − (1.005+1.846·Xs)(t − tw)/(2501 + 1.846·t − 4.186·tw) into t =
    ''' (2501 + K·tw − 4.186·tw)/(K − 1.846).
    ''' </summary>
    Function FDB_WBtwXa(ByRef WBK As Double, ByRef X As Double) As Double
        Dim STT, STA, STB, STB2, STDBA As Double

        '//WBTとXaを与えてDBTを求める。
        STDBA = WBK - 273.15
        STA = FXs_T(WBK)
        STB = 4.186 * (WBK - 273.15)  '//kjに合っている
        ' X equal to FXs_T(WBK) makes Xs − X zero, so saturated input yields no finite STB2.
        STB2 = (1.005 + 1.846 * STA) / (STA - X)
        STT = (2501.0 + STB2 * STDBA - STB) / (STB2 - 1.846) + 273.15
        Return STT
    End Function
    ''' <summary>
    ''' Same closed-form inversion as FDB_WBtwXa, with the 2.093·tw − 333.5 term in place of
    ''' 4.186·tw. It is the inverse of FXa_DBWBti, and Xs still comes from FXs_T.
    ''' </summary>
    Function FDB_WBtiXa(ByRef WBK As Double, ByRef X As Double) As Double
        Dim STT, STA, STB, STB2, STDBA As Double

        '//WBTとXaを与えてDBTを求める。
        STDBA = WBK - 273.15
        STA = FXs_T(WBK)
        STB = 2.093 * (WBK - 273.15) - 333.5  '//kjに合っている
        STB2 = (1.005 + 1.846 * STA) / (STA - X)
        STT = (2501.0 + STB2 * STDBA - STB) / (STB2 - 1.846) + 273.15
        Return STT
    End Function
    ''' <summary>
    ''' Same inversion as FDB_WBswXa but with FPsi_T and the coefficient 0.000583, making it the
    ''' inverse of FXa_DBWBsi.
    ''' </summary>
    Function FDB_WBsiXa(ByRef WBK As Double, ByRef X As Double) As Double
        Dim STT, STB2, STDBA As Double

        '標準大気圧時には、以下のようにする
        '（下の値は、X＞0.0と仮定）
        STDBA = X * Patm / (0.62198 + X)
        STB2 = 0.000583
        ' 0.000583 × 101.325 = 0.059072475. Each 0.0591 kPa by which FPsi_T(WBK) exceeds the vapor
        ' pressure adds 1 K to the dry bulb.
        STT = (FPsi_T(WBK) - STDBA) / (STB2 * Patm) + WBK
        '   STDBA 湿り空気の水蒸気分圧
        '   STB2 係数　ドライカウントバルブを使用した時の測定値。
        '   STT   返り値

        Return STT
    End Function

    ''' <summary>
    ''' Secant search for the dry bulb whose enthalpy, computed with the FH_DBX expression and X =
    ''' FXa_DBWBtw(T, WBK), equals H. Enthalpy must match to within 1e-6.
    ''' </summary>
    Function FDB_WBtwHA(ByRef WBK As Double, ByRef H As Double) As Double
        Dim STA, STB, STC, STD, STE, STF, STG, STU As Double

        ' Fifth-degree polynomial in WBK giving the first temperature step away from WBK.
        STF = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847 '//5次式で近似

        STA = WBK
        STB = STA - 273.15
        STG = FXa_DBWBtw(STA, WBK) '//DBTとWBTを与えてkXaを求める
        STC = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STA = STA + STF
        STG = FXa_DBWBtw(STA, WBK)
        ' This second enthalpy still uses STB from the starting temperature, so only the humidity
        ' ratio differs between the two seed evaluations.
        STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STU = STF / (STE - STC)
        Do Until Math.Abs(H - STE) < 0.000001
            STF = STU * (H - STE)
            ' Caps each step at 30 K either way. A computed step of -45 becomes -30, which keeps a
            ' poor slope estimate from throwing the temperature far off.
            If Math.Abs(STF) > 30.0 Then STF = 30.0 * STF / Math.Abs(STF)
            STD = STA
            STA = STA + STF
            STG = FXa_DBWBtw(STA, WBK)
            ' When the new dry bulb makes the humidity ratio negative, the step is halved from the
            ' last accepted temperature STD until X is zero or more. A 30 K step that overshoots
            ' becomes 15, then 7.5.
            Do Until STG >= 0
                STF = STF / 2
                STA = STD + STF
                STG = FXa_DBWBtw(STA, WBK)
            Loop
            STC = STE
            STB = STA - 273.15
            STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
            STU = STF / (STE - STC)
        Loop
        ' The loop tests before each pass. If the seed enthalpy is already within 1e-6 of H, WBK
        ' plus the polynomial step is returned unchanged.
        Return STA
    End Function

    ''' <summary>
    ''' Same enthalpy search as FDB_WBtwHA, with X from FXa_DBWBti and the fourth-degree polynomial
    ''' as the starting step.
    ''' </summary>
    Function FDB_WBtiHA(ByRef WBK As Double, ByRef H As Double) As Double
        Dim STA, STB, STC, STD, STE, STF, STG, STU As Double

        STF = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027 '//4次式で近似

        STA = WBK
        STB = STA - 273.15
        STG = FXa_DBWBti(STA, WBK) '//DBTとWBTを与えてkXaを求める
        STC = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STA = STA + STF
        STG = FXa_DBWBti(STA, WBK)
        STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STU = STF / (STE - STC)
        Do Until Math.Abs(H - STE) < 0.000001
            STF = STU * (H - STE)
            If Math.Abs(STF) > 30.0 Then STF = 30.0 * STF / Math.Abs(STF)
            STD = STA
            STA = STA + STF
            STG = FXa_DBWBti(STA, WBK)
            Do Until STG >= 0
                STF = STF / 2
                STA = STD + STF
                STG = FXa_DBWBti(STA, WBK)
            Loop
            STC = STE
            STB = STA - 273.15
            STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
            STU = STF / (STE - STC)
        Loop
        Return STA
    End Function

    ''' <summary>
    ''' Same enthalpy search as FDB_WBtwHA, with X from the psychrometer form FXa_DBWBsw.
    ''' </summary>
    Function FDB_WBswHA(ByRef WBK As Double, ByRef H As Double) As Double
        Dim STA, STB, STC, STD, STE, STF, STG, STU As Double

        STF = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847
        '//5次式で近似

        STA = WBK
        STB = STA - 273.15
        STG = FXa_DBWBsw(STA, WBK) '//DBTとWBTを与えてkXaを求める
        STC = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STA = STA + STF
        STG = FXa_DBWBsw(STA, WBK)
        STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STU = STF / (STE - STC)
        Do Until Math.Abs(H - STE) < 0.000001
            STF = STU * (H - STE)
            If Math.Abs(STF) > 30.0 Then STF = 30.0 * STF / Math.Abs(STF)
            STD = STA
            STA = STA + STF
            STG = FXa_DBWBsw(STA, WBK)
            Do Until STG >= 0
                STF = STF / 2
                STA = STD + STF
                STG = FXa_DBWBsw(STA, WBK)
            Loop
            STC = STE
            STB = STA - 273.15
            STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
            STU = STF / (STE - STC)
        Loop
        Return STA
    End Function
    ''' <summary>
    ''' Same enthalpy search as FDB_WBtwHA, with X from FXa_DBWBsi and the fourth-degree starting
    ''' step.
    ''' </summary>
    Function FDB_WBsiHA(ByRef WBK As Double, ByRef H As Double) As Double
        Dim STA, STB, STC, STD, STE, STF, STG, STU As Double

        STF = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027 '//4次式で近似

        STA = WBK
        STB = STA - 273.15
        STG = FXa_DBWBsi(STA, WBK) '//DBTとWBTを与えてkXaを求める
        STC = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STA = STA + STF
        STG = FXa_DBWBsi(STA, WBK)
        STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STU = STF / (STE - STC)
        Do Until Math.Abs(H - STE) < 0.000001
            STF = STU * (H - STE)
            If Math.Abs(STF) > 30.0 Then STF = 30.0 * STF / Math.Abs(STF)
            STD = STA
            STA = STA + STF
            STG = FXa_DBWBsi(STA, WBK)
            Do Until STG >= 0
                STF = STF / 2
                STA = STD + STF
                STG = FXa_DBWBsi(STA, WBK)
            Loop
            STC = STE
            STB = STA - 273.15
            STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
            STU = STF / (STE - STC)
        Loop
        Return STA
    End Function
    ''' <summary>
    ''' Humidity ratio from an enthalpy balance: Xs(Tw) − (1.005 + 1.846·Xs)(t − tw)/(2501 + 1.846·t
    ''' − 4.186·tw), with temperatures in °C inside the formula.
    ''' </summary>
    Function FXa_DBWBtw(ByRef DBK As Double, ByRef WBK As Double) As Double
        Dim STA, STC, STB2, STDBA As Double

        'DBTとWBTを与えるとkXaが求まる

        STDBA = DBK - 273.15
        STB2 = WBK - 273.15
        STA = 4.186 * STB2  '//kjに合っている
        STC = FXs_T(WBK)
        ' At DBK = WBK the second term is zero and the result is FXs_T(WBK). As DBK rises above
        ' WBK the result falls and can go negative, which the HA searches guard against.
        Return STC - (1.005 + 1.846 * STC) * (STDBA - STB2) / (2501.0 + 1.846 * STDBA - STA)
    End Function
    ''' <summary>
    ''' Same balance as FXa_DBWBtw with 2.093·tw − 333.5 in the denominator. The leading Xs is still
    ''' the FXs_T value, not an ice-based one.
    ''' </summary>
    Function FXa_DBWBti(ByRef DBK As Double, ByRef WBK As Double) As Double
        Dim STA, STC, STB2, STDBA As Double

        'DBTとWBTを与えるとkXaが求まる

        STDBA = DBK - 273.15
        STB2 = WBK - 273.15
        STA = 2.093 * STB2 - 333.5  '//kjに合っている
        STC = FXs_T(WBK)
        Return STC - (1.005 + 1.846 * STC) * (STDBA - STB2) / (2501.0 + 1.846 * STDBA - STA)
    End Function
    ''' <summary>
    ''' Psychrometer form: vapor pressure is FPs_T(WBK) minus 0.000662·Patm per kelvin of
    ''' depression, then X = 0.62198·Pw/(Patm − Pw).
    ''' </summary>
    Function FXa_DBWBsw(ByRef DBK As Double, ByRef WBK As Double) As Double
        Dim STA, STB, STD As Double
        'DBTとWBTを与えるとkXaが求まる

        STD = FPs_T(WBK)
        'FPs_T：飽和水蒸気分圧 kPa  DBT(K)
        STB = 0.000662  '// 係数　ドライカウントバルブを使用した時の測定値。
        ' Each kelvin of DBK − WBK lowers the vapor pressure by about 0.0671 kPa. A large
        ' depression makes it negative, and X follows.
        STA = STD - STB * Patm * (DBK - WBK)  '//水蒸気分圧(kPa)
        Return 0.62198 * STA / (Patm - STA)
    End Function
    ''' <summary>
    ''' Same psychrometer form with FPsi_T(WBK) and 0.000583, i.e. about 0.0591 kPa less vapor
    ''' pressure per kelvin of depression.
    ''' </summary>
    Function FXa_DBWBsi(ByRef DBK As Double, ByRef WBK As Double) As Double
        Dim STA, STB, STD As Double
        'DBTとWBTを与えるとkXaが求まる

        STD = FPsi_T(WBK)
        'FPsi_T：氷面飽和水蒸気分圧 kPa  DBT(K)
        STB = 0.000583  '// 係数　ドライカウントバルブを使用した時の測定値。
        STA = STD - STB * Patm * (DBK - WBK)  '//水蒸気分圧(kPa)
        Return 0.62198 * STA / (Patm - STA)
    End Function
    ''' <summary>
    ''' Vapor pressure is FPs_T(DBK)·RH/100, with RH in percent. At RH = 100 the result equals
    ''' FXs_T(DBK).
    ''' </summary>
    Function FXa_DBRH(ByRef DBK As Double, ByRef RH As Double) As Double
        Dim STA, STB As Double
        STA = FPs_T(DBK)
        'FPs_T：飽和水蒸気分圧 kPa  DBT(K)
        STB = 0.62198 * STA * 0.01 * RH / (Patm - STA * 0.01 * RH)
        Return STB
    End Function
    ''' <summary>
    ''' Saturation pressure in kPa as the exponential of a fitted expression in TK. TK must be a
    ''' positive kelvin value, because Math.Log of zero or a negative value gives -Infinity or NaN.
    ''' </summary>
    Private Function FPs_T(ByRef TK As Double) As Double
        ' TK：温度 (K)
        'H Perry's HandBook 7th p.2-55. saturation vapor pressure over water

        Return Math.Exp(-5800.2206 / TK - 5.516256 - 0.048640239 * TK + 0.000041764768 * TK ^ 2 - 0.000000014452093 * TK ^ 3 + 6.5459673 * Math.Log(TK))

    End Function
    ''' <summary>
    ''' Same kind of fit with its own coefficients. The callers in this class use it as the ice-side
    ''' counterpart of FPs_T.
    ''' </summary>
    Private Function FPsi_T(ByRef TK As Double) As Double
        ' TK：温度 (K)
        'H Perry's HandBook 7th p.2-55. saturation vapor pressure over Ice

        Return Math.Exp(-5674.5359 / TK - 0.51523058 - 0.009677843 * TK + 0.00000062215701 * TK ^ 2 + 0.0000000020747825 * TK ^ 3 - 0.0000000000009484024 * TK ^ 4 + 4.1635019 * Math.Log(TK))

    End Function
    ''' <summary>
    ''' Returns the saturation temperature in kelvin for a vapor pressure P, as a sixth-degree
    ''' polynomial in ln P. Pressures above 0.6112128546048 kPa and those at or below it use
    ''' separate coefficient sets.
    ''' </summary>
    Function FTs_P(ByRef P As Double) As Double
        ' P：水蒸気分圧 (kPa)
        Dim STA As Double
        If P > 0.6112128546048 Then    '0℃の飽和水蒸気分圧より上
            STA = Math.Log(P)
            Return 0.000031563162 * STA ^ 6 + 0.00012367356 * STA ^ 5 + 0.0037121246 * STA ^ 4 + 0.053467874 * STA ^ 3 + 0.85327909 * STA ^ 2 + 14.568256 * STA + 280.12147
        Else
            STA = Math.Log(P)
            Return 0.0000051851093 * STA ^ 6 + 0.00017170359 * STA ^ 5 + 0.0032965345 * STA ^ 4 + 0.053355678 * STA ^ 3 + 0.85288026 * STA ^ 2 + 14.567988 * STA + 280.12143
        End If
    End Function
    ''' <summary>
    ''' A single fourth-degree polynomial in ln P with no split. P must be positive for Math.Log.
    ''' </summary>
    Function FTsi_P(ByRef P As Double) As Double
        ' P：水蒸気分圧 (kPa)
        Dim STA As Double
        STA = Math.Log(P)
        Return 0.00079975927 * STA ^ 4 + 0.025816292 * STA ^ 3 + 0.58155924 * STA ^ 2 + 12.698643 * STA + 279.26515
    End Function
    ''' <summary>
    ''' The 0·TK term means temperature has no effect. For example, X = 0.01 gives 1.005 + 0.01805 =
    ''' 1.02305.
    ''' </summary>
    Function FCp_DBXA(ByRef TK As Double, ByRef X As Double) As Double
        '// 水蒸気を含んだ空気の定圧比熱 [kJ/kg/K]
        Return 1.005 + 0 * TK + 1.805 * X

    End Function
    ''' <summary>
    ''' Example: TK = 298.15 (25 °C) and X = 0.01 give 25.01 + 1.02346 × 25 = 50.5965 kJ/kgDA, the
    ''' same value FH_DBX returns.
    ''' </summary>
    Function FH_DBXA(ByRef TK As Double, ByRef X As Double) As Double
        '// Enthalpy [kJ/kgDA]     TK: Temp.(K)   X : Xa (kg/kgDA)

        Return 2501 * X + (1.005 + 1.846 * X) * (TK - 273.15)      '//kjに合っている
    End Function
    ''' <summary>
    ''' Example: X = 0 and TK = 293.15 give 29.27 × 293.15 × 0.00980665 / 101.325 ≈ 0.830 m3/kg.
    ''' Volume grows linearly with both X and TK.
    ''' </summary>
    Function FVa_DBXA(ByRef TK As Double, ByRef X As Double) As Double
        '// Specific volume  [m3/kg]
        '//              (TK 温度 (K)  ,X Xa (kg/kg(DA))

        Return (29.27 + 47.06 * X) * TK * 0.00980665 / Patm
    End Function
    ''' <summary>
    ''' Non-positive x returns 0.0 directly rather than reaching FTs_P, whose Math.Log cannot take a
    ''' zero pressure.
    ''' </summary>
    Function FDP_Xa(ByRef x As Double) As Double
        '//絶対湿度を与えると露点温度TDPが求められる。

        If x <= 0.0 Then Return 0.0
        ' Vapor pressure from humidity ratio; the saturation temperature at that pressure is the
        ' dew point.
        Dim STA As Double = Patm * x / (0.62198 + x)
        Return FTs_P(STA)
    End Function
    ''' <summary>
    ''' Same as FDP_Xa, but the temperature comes from the single-fit FTsi_P.
    ''' </summary>
    Function FDPi_Xa(ByRef x As Double) As Double
        '//絶対湿度を与えると露点温度TDPが求められる。

        If x <= 0.0 Then Return 0.0
        Dim STA As Double = Patm * x / (0.62198 + x)
        Return FTsi_P(STA)
    End Function
    ''' <summary>
    ''' Secant search for the wet bulb at which the FXa_DBWBtw expression with dry bulb DBK gives X.
    ''' It is seeded at Tw = DBK and at DBK minus a fifth-degree polynomial step.
    ''' </summary>
    Function FWBtw_DBXa(ByRef DBK As Double, ByRef X As Double) As Double
        'DBTとXaを与えてWBTを求める

        Dim STA, STB, STC, STD, STE, STF, STU, LXa As Double
        ' LXa floors the relative tolerance scale at 1e-5. X = 0 then stops when the humidity
        ' ratio is within 1e-10, while X = 0.01 stops within 1e-7.
        If X > 0.00001 Then LXa = X Else LXa = 0.00001

        ' At Tw = DBK the balance reduces to FXs_T(DBK), so STF is the exact humidity ratio of the
        ' first seed.
        STF = FXs_T(DBK)
        STA = 2.5733143E-09 * DBK ^ 5 - 3.6968429E-06 * DBK ^ 4 + 0.0020953733 * DBK ^ 3 - 0.58477299 * DBK ^ 2 + 80.361559 * DBK - 4353.8847
        STB = DBK - STA
        STC = 4.186 * (STB - 273.15)  '//kjに合っている
        STD = FXs_T(STB)
        STE = STD - (1.005 + 1.846 * STD) * (DBK - STB) / (2501.0 + 1.846 * (DBK - 273.15) - STC)

        ' Slope of wet bulb against humidity ratio between the two seeds. The wet bulb moved by
        ' -STA, hence the minus sign.
        STU = -STA / (STE - STF)
        Do
            STA = STU * (X - STE)
            STF = STE
            STB = STA + STB
            STC = 4.186 * (STB - 273.15)
            STD = FXs_T(STB)
            STE = STD - (1.005 + 1.846 * STD) * (DBK - STB) / (2501.0 + 1.846 * (DBK - 273.15) - STC)
            STU = STA / (STE - STF)
        Loop Until Math.Abs(STE - X) / LXa < 0.00001
        ' Returns the last wet bulb tried, whose humidity ratio STE passed the test against X.
        Return STB
    End Function
    ''' <summary>
    ''' Same search as FWBtw_DBXa with the 2.093·tw − 333.5 term, a fourth-degree starting step and
    ''' a looser 1e-4 relative tolerance.
    ''' </summary>
    Function FWBti_DBXa(ByRef DBK As Double, ByRef X As Double) As Double
        Dim STA, STB, STC, STD, STE, STF, STU, LXa As Double
        If X > 0.00001 Then LXa = X Else LXa = 0.00001

        STF = FXs_T(DBK)
        STA = -2.6685705E-07 * DBK ^ 4 + 0.00028419647 * DBK ^ 3 - 0.11142228 * DBK ^ 2 + 19.153875 * DBK - 1222.1027
        STB = DBK - STA
        STC = 2.093 * (STB - 273.15) - 333.5  '//kjに合っている
        STD = FXs_T(STB)
        STE = STD - (1.005 + 1.846 * STD) * (DBK - STB) / (2501.0 + 1.846 * (DBK - 273.15) - STC)

        STU = STA / (STE - STF)
        Do
            STA = STU * (X - STE)
            STF = STE
            STB = STA + STB
            STC = 2.093 * (STB - 273.15) - 333.5
            STD = FXs_T(STB)
            STE = STD - (1.005 + 1.846 * STD) * (DBK - STB) / (2501.0 + 1.846 * (DBK - 273.15) - STC)
            STU = STA / (STE - STF)
        Loop Until Math.Abs(STE - X) / LXa < 0.0001
        Return STB
    End Function
    ''' <summary>
    ''' Wet bulb by secant search on the psychrometer form of FXa_DBWBsw, seeded at Tw = DBK and at
    ''' DBK minus a fifth-degree step. It stops at a 1e-4 relative tolerance.
    ''' </summary>
    Function FWBsw_DBXa(ByRef DBK As Double, ByRef X As Double) As Double
        Dim STA, STB, STB2, STC, STD, STE, STU, STW, LXa As Double
        If X > 0.00001 Then LXa = X Else LXa = 0.00001

        STA = FPs_T(DBK)
        ' With zero depression the psychrometer form gives the saturation humidity ratio at DBK,
        ' so this is the exact X of the first seed.
        STC = 0.62198 * STA / (Patm - STA)

        STB = 2.5733143E-09 * DBK ^ 5 - 3.6968429E-06 * DBK ^ 4 + 0.0020953733 * DBK ^ 3 - 0.58477299 * DBK ^ 2 + 80.361559 * DBK - 4353.8847
        STB2 = 0.000662
        STW = DBK - STB
        STA = FPs_T(STW)
        STE = STA - STB2 * Patm * (DBK - STW)
        STD = 0.62198 * STE / (Patm - STE)

        STU = -STB / (STD - STC)
        Do
            STB = STU * (X - STD)
            STC = STD
            STW = STB + STW
            STA = FPs_T(STW)
            STE = STA - STB2 * Patm * (DBK - STW)
            STD = 0.62198 * STE / (Patm - STE)
            STU = STB / (STD - STC)
        Loop Until Math.Abs(STD - X) / LXa < 0.0001

        Return STW
    End Function
    ''' <summary>
    ''' Same search as FWBsw_DBXa with FPsi_T, 0.000583 and the fourth-degree starting step.
    ''' </summary>
    Function FWBsi_DBXa(ByRef DBK As Double, ByRef X As Double) As Double
        Dim STA, STB, STB2, STC, STD, STE, STU, STW, LXa As Double
        If X > 0.00001 Then LXa = X Else LXa = 0.00001

        STA = FPsi_T(DBK)
        STC = 0.62198 * STA / (Patm - STA)

        STB = -2.6685705E-07 * DBK ^ 4 + 0.00028419647 * DBK ^ 3 - 0.11142228 * DBK ^ 2 + 19.153875 * DBK - 1222.1027
        STB2 = 0.000583
        STW = DBK - STB
        STA = FPsi_T(STW)
        STE = STA - STB2 * Patm * (DBK - STW)
        STD = 0.62198 * STE / (Patm - STE)

        STU = STB / (STD - STC)
        Do
            STB = STU * (X - STD)
            STC = STD
            STW = STB + STW
            STA = FPsi_T(STW)
            STE = STA - STB2 * Patm * (DBK - STW)
            STD = 0.62198 * STE / (Patm - STE)
            STU = STB / (STD - STC)
        Loop Until Math.Abs(STD - X) / LXa < 0.0001

        Return STW
    End Function

    ''' <summary>
    ''' Finds the dry bulb at which air on the FXa_DBWBtw line for WBK has relative humidity RH. It
    ''' uses a secant search in T with RH in percent and a 1e-5 relative tolerance floored by LRH.
    ''' </summary>
    Function FDB_WBtwRH(ByRef WBK As Double, ByRef RH As Double) As Double
        Dim STA, STB, STB2, STC, STD, STE, STF, STG, STU, STW As Double

        Dim LRH As Double  '//相対湿度の計算下限,下限は、0.01
        If RH > 0.01 Then LRH = RH Else LRH = 0.01 'RHの下限を与える


        STF = FXs_T(WBK)
        STB = 4.186 * (WBK - 273.15)  '//kjに合っている
        STB2 = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847
        STW = WBK
        ' 100 is the RH at the first seed T = WBK. There the balance gives X = FXs_T(WBK), whose
        ' vapor pressure equals FPs_T(WBK).
        STG = 100
        STE = STW + STB2
        STD = STF - (1.005 + 1.846 * STF) * (STE - WBK) / ((2501.0 + 1.846 * (STE - 273.15)) - STB)
        STA = FPs_T(STE)
        ' Turns the humidity ratio into vapor pressure, Patm·X/(0.62198+X), and divides by FPs_T
        ' at the trial dry bulb.
        STC = STD * Patm / ((0.62198 + STD) * STA) * 100    '//RHにしないとだめ


        STU = STB2 / (STC - STG)

        Do
            STB2 = STU * (STC - RH)
            STG = STC
            STE = STB2 + STE

            STD = STF - (1.005 + 1.846 * STF) * (STE - WBK) / (2501.0 + 1.846 * (STE - 273.15) - STB)
            STA = FPs_T(STE)
            STC = STD * Patm / ((0.62198 + STD) * STA) * 100
            STU = STB2 / (STG - STC)
        Loop Until Math.Abs(STG - RH) / LRH < 0.00001

        ' The stopping test is on STG, the RH before the last step, so the returned STE is one
        ' step past the checked point.
        Return STE
    End Function

    ''' <summary>
    ''' Same search as FDB_WBtwRH with the 2.093·tw − 333.5 term and a fourth-degree step. The RH at
    ''' T = WBK is computed instead of fixed, but STC reduces to FXs_T(WBK) there, so it also comes
    ''' to 100.
    ''' </summary>
    Function FDB_WBtiRH(ByRef WBK As Double, ByRef RH As Double) As Double
        Dim STA, STB, STB2, STC, STD, STE, STF, STU, STW As Double

        Dim LRH As Double  '//相対湿度の計算下限,下限は、0.01
        If RH > 0.01 Then LRH = RH Else LRH = 0.01 'RHの下限を与える


        STF = FXs_T(WBK)
        STB = 2.093 * (WBK - 273.15) - 333.5  '//kjに合っている
        STB2 = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027
        STW = WBK

        STC = STF - (1.005 + 1.846 * STF) * (STW - WBK) / (2501.0 + 1.846 * (STW - 273.15) - STB)
        STA = FPs_T(STW)
        STE = STC * Patm / ((0.62198 + STC) * STA) * 100    '//RHにしないとだめ

        STD = STW + STB2
        STC = STF - (1.005 + 1.846 * STF) * (STD - WBK) / (2501.0 + 1.846 * (STD - 273.15) - STB)
        STA = FPs_T(STD)
        STU = STC * Patm / ((0.62198 + STC) * STA) * 100

        STW = STB2 / (STU - STE)
        Do
            STB2 = STW * (STU - RH)
            STE = STU
            STD = STB2 + STD

            STC = STF - (1.005 + 1.846 * STF) * (STD - WBK) / (2501.0 + 1.846 * (STD - 273.15) - STB)
            STA = FPs_T(STD)
            STU = STC * Patm / ((0.62198 + STC) * STA) * 100
            STW = STB2 / (STE - STU)
        Loop Until Math.Abs(STE - RH) / LRH < 0.00001

        Return STD
    End Function

    ''' <summary>
    ''' RH search on the psychrometer form: vapor pressure FPs_T(WBK) − 0.000662·Patm·(T − WBK)
    ''' divided by FPs_T(T). At T = WBK this is exactly 100, which seeds STG.
    ''' </summary>
    Function FDB_WBswRH(ByRef WBK As Double, ByRef RH As Double) As Double
        Dim STA, STB, STB2, STC, STD, STE, STF, STG, STU, STW As Double

        Dim LRH As Double  '//相対湿度の計算下限,下限は、0.01
        If RH > 0.01 Then LRH = RH Else LRH = 0.01 'RHの下限を与える


        STF = FPs_T(WBK)
        STB = 0.000662
        STB2 = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847
        STW = WBK
        STG = 100
        STE = STW + STB2

        STD = STF - STB * Patm * (STE - WBK)
        STA = FPs_T(STE)
        ' Vapor pressure over saturation pressure at the trial dry bulb, in percent.
        STC = STD / STA * 100

        STU = STB2 / (STC - STG)

        Do
            STB2 = STU * (STC - RH)
            STG = STC
            STE = STB2 + STE

            STD = STF - STB * Patm * (STE - WBK)
            STA = FPs_T(STE)
            STC = STD / STA * 100

            STU = STB2 / (STG - STC)
        Loop Until Math.Abs(STG - RH) / LRH < 0.00001

        Return STE
    End Function


    ''' <summary>
    ''' Selects the humidity-ratio formula. iXA = 0 uses the enthalpy balance, iXA = 1 uses the
    ''' psychrometer coefficient, and any other value returns -999.
    ''' </summary>
    Function FXa_DBWB(ByRef DBK As Double, ByRef WBK As Double, ByRef iXA As Integer,
                      ByRef nWB As String) As Double
        'DBTとWBTを与えるとkXaが求まる

        Dim STA, STB2, STC As Double
        Select Case iXA
            Case 0
                Dim Dtc As Double = DBK - 273.15
                Dim Dtw As Double = WBK - 273.15

                ' The ice terms apply only when both WBK is at or below 273.15 and nWB equals
                ' "ice". Otherwise the water terms are used even below freezing.
                If WBK <= 273.15 And nWB = "ice" Then
                    STC = 2.093 * Dtw - 333.5
                Else
                    STC = 4.186 * Dtw  '//kjに合っている
                End If
                Dim Dtp As Double = FXs_T(WBK)
                Return Dtp - (1.005 + 1.846 * Dtp) * (Dtc - Dtw) / (2501.0 + 1.846 * Dtc - STC)
            Case 1
                If WBK <= 273.15 And nWB = "ice" Then
                    STA = FPsi_T(WBK)
                    STB2 = 0.000583
                Else
                    STA = FPs_T(WBK)
                    STB2 = 0.000662
                End If
                ' Vapor pressure after subtracting the psychrometer depression, then converted to
                ' X as in FXa_DBWBsw.
                STC = STA - STB2 * Patm * (DBK - WBK)
                Return 0.62198 * STC / (Patm - STC)
            Case Else
                Return -999
        End Select
    End Function

    ''' <summary>
    ''' Saturation humidity ratio at TK from FPs_T. For example, FRH_TX(TK, FXs_T(TK)) returns 100.
    ''' </summary>
    Function FXs_T(ByRef TK As Double) As Double
        Dim STA As Double
        STA = FPs_T(TK)
        'FPs_T：飽和水蒸気分圧 kPa  DBT(K)
        Return 0.62198 * STA / (Patm - STA)
    End Function
    ''' <summary>
    ''' RH in percent: vapor pressure from X divided by FPs_T(TK).
    ''' </summary>
    Function FRH_TX(ByRef TK As Double, ByRef X As Double) As Double
        Dim STA As Double
        STA = FPs_T(TK)
        'FPs_T：飽和水蒸気分圧 kPa  DBT(K)
        Return Patm * X / (0.62198 + X) / STA * 100
    End Function

    ''' <summary>
    ''' Wet bulb from dry bulb and X, using the same secant schemes as FWBtw_DBXa/FWBti_DBXa (iXA =
    ''' 0) or FWBsw_DBXa/FWBsi_DBXa (iXA = 1). The ice branch is used only with nWB = "ice" and a
    ''' wet bulb judged to be at or below freezing.
    ''' </summary>
    Function FWB_DBXa(ByRef DBK As Double, ByRef X As Double, ByRef iXA As Integer,
       ByRef nWB As String) As Double

        'DBTとXaを与えてWBTを求める

        Dim STA, STB, STB2, STC, STD, STE, STF, STG, STW, LXa As Double
        If X > 0.00001 Then LXa = X Else LXa = 0.00001

        Select Case iXA
            Case 0

                ' For a dry bulb above freezing, STD becomes the humidity ratio whose wet bulb is
                ' exactly 273.15. Any X at or below it has a wet bulb at or below freezing.
                If DBK > 273.15 Then
                    STC = 273.15
                    STB = FXs_T(STC)
                    ' This is the enthalpy-balance expression with tw = 0 °C, where the water term
                    ' is zero, and with 2501 alone as its denominator.
                    STD = STB - (1.005 + 1.846 * STB) * (DBK - STC) / 2501.0
                End If

                ' When DBK is at or below 273.15, STD keeps its default 0, but the DBK test
                ' already makes the left side true.
                If (DBK <= 273.15 Or STD >= X) And nWB = "ice" Then
                    STD = FXs_T(DBK)
                    STA = -2.6685705E-07 * DBK ^ 4 + 0.00028419647 * DBK ^ 3 - 0.11142228 * DBK ^ 2 + 19.153875 * DBK - 1222.1027
                    STE = DBK - STA
                    STB = 2.093 * (STE - 273.15) - 333.5  '//kjに合っている
                    STB2 = FXs_T(STE)
                    STF = STB2 - (1.005 + 1.846 * STB2) * (DBK - STE) / (2501.0 + 1.846 * (DBK - 273.15) - STB)

                    STG = STA / (STF - STD)
                    Do

                        STA = STG * (X - STF)
                        STD = STF

                        STE = STA + STE
                        STB = 2.093 * (STE - 273.15) - 333.5
                        STB2 = FXs_T(STE)
                        STF = STB2 - (1.005 + 1.846 * STB2) * (DBK - STE) / (2501.0 + 1.846 * (DBK - 273.15) - STB)

                        STG = STA / (STF - STD)
                    Loop Until Math.Abs(STF - X) / LXa < 0.0001
                Else
                    STD = FXs_T(DBK)
                    STA = 2.5733143E-09 * DBK ^ 5 - 3.6968429E-06 * DBK ^ 4 + 0.0020953733 * DBK ^ 3 - 0.58477299 * DBK ^ 2 + 80.361559 * DBK - 4353.8847
                    STE = DBK - STA
                    STB = 4.186 * (STE - 273.15)  '//kjに合っている
                    STB2 = FXs_T(STE)
                    STF = STB2 - (1.005 + 1.846 * STB2) * (DBK - STE) / (2501.0 + 1.846 * (DBK - 273.15) - STB)

                    STG = -STA / (STF - STD)
                    Do

                        STA = STG * (X - STF)
                        STD = STF

                        STE = STA + STE
                        STB = 4.186 * (STE - 273.15)
                        STB2 = FXs_T(STE)
                        STF = STB2 - (1.005 + 1.846 * STB2) * (DBK - STE) / (2501.0 + 1.846 * (DBK - 273.15) - STB)

                        STG = STA / (STF - STD)
                    Loop Until Math.Abs(STF - X) / LXa < 0.00001
                End If




            ' Threshold check as in case 0, but built from the ice-side psychrometer form at Tw =
            ' 273.15.
            Case 1

                If DBK > 273.15 Then
                    STC = 273.15
                    STA = FPsi_T(STC)
                    ' 0.059072475 equals 0.000583 × 101.325, the FPsi_T-side coefficient times
                    ' Patm, so this is that depression formula at Tw = 273.15.
                    STE = STA - 0.059072475 * (DBK - STC)
                    STD = 0.62198 * STE / (Patm - STE)
                End If
                If (DBK <= 273.15 Or STD >= X) And nWB = "ice" Then

                    STA = FPsi_T(DBK)
                    STD = 0.62198 * STA / (Patm - STA)

                    STB = -2.6685705E-07 * DBK ^ 4 + 0.00028419647 * DBK ^ 3 - 0.11142228 * DBK ^ 2 + 19.153875 * DBK - 1222.1027
                    STB2 = 0.000583
                    STE = DBK - STB
                    STA = FPsi_T(STE)
                    STF = STA - STB2 * Patm * (DBK - STE)
                    STG = 0.62198 * STF / (Patm - STF)

                    STW = STB / (STG - STD)
                    Do
                        STB = STW * (X - STG)
                        STD = STG
                        STE = STB + STE
                        STA = FPsi_T(STE)
                        STF = STA - STB2 * Patm * (DBK - STE)
                        STG = 0.62198 * STF / (Patm - STF)
                        STW = STB / (STG - STD)
                    Loop Until Math.Abs(STG - X) / LXa < 0.0001

                Else

                    STA = FPs_T(DBK)
                    STD = 0.62198 * STA / (Patm - STA)

                    STB = 2.5733143E-09 * DBK ^ 5 - 3.6968429E-06 * DBK ^ 4 + 0.0020953733 * DBK ^ 3 - 0.58477299 * DBK ^ 2 + 80.361559 * DBK - 4353.8847
                    STB2 = 0.000662
                    STE = DBK - STB
                    STA = FPs_T(STE)
                    STF = STA - STB2 * Patm * (DBK - STE)
                    STG = 0.62198 * STF / (Patm - STF)

                    STW = -STB / (STG - STD)
                    Do
                        STB = STW * (X - STG)
                        STD = STG
                        STE = STB + STE
                        STA = FPs_T(STE)
                        STF = STA - STB2 * Patm * (DBK - STE)
                        STG = 0.62198 * STF / (Patm - STF)
                        STW = STB / (STG - STD)
                    Loop Until Math.Abs(STG - X) / LXa < 0.0001

                End If
        End Select

        ' Returns the last wet bulb tried. Any iXA other than 0 or 1 skips every branch and
        ' returns STE's default of 0.
        Return STE
    End Function
    Function FXs_DP(ByRef DPK As Double) As Double
        ' DPK ≤ 0 returns 0 kg/kgDA.
        If DPK <= 0.0 Then Return 0D
        ' Humidity ratio of air saturated at DPK, which is the humidity ratio of any air whose dew
        ' point is DPK.
        Dim STB As Double = FPs_T(DPK)
        Return 0.62198 * STB / (Patm - STB)
    End Function
    ''' <summary>
    ''' Same as FXs_DP with FPsi_T as the saturation pressure.
    ''' </summary>
    Function FXs_DPi(ByRef DPK As Double) As Double
        ' DPK ≤ 0 returns 0 kg/kgDA.
        If DPK <= 0.0 Then Return 0D
        Dim STB As Double = FPsi_T(DPK)
        Return 0.62198 * STB / (Patm - STB)
    End Function

    ''' <summary>
    ''' Enthalpy in kJ/kgDA; the same expression as FH_DBXA, with °C formed first.
    ''' </summary>
    Function FH_DBX(ByRef DBK As Double, ByRef X As Double) As Double
        Dim STA As Double
        STA = DBK - 273.15
        Return 1.005 * STA + (2501.0 + 1.846 * STA) * X

    End Function

    ''' <summary>
    ''' Solves the FH_DBX expression for X. DBK = 298.15 and H = 50.5965 give 25.4715/2547.15 =
    ''' 0.01.
    ''' </summary>
    Function FX_DBH(ByRef DBK As Double, ByRef H As Double) As Double

        Dim STA As Double = DBK - 273.15
        Return (H - 1.005 * STA) / (2501.0 + 1.846 * STA)

    End Function

    ''' <summary>
    ''' Closed-form dry bulb from wet bulb and X. iXA = 0 matches FDB_WBtwXa or FDB_WBtiXa, iXA = 1
    ''' matches FDB_WBswXa or FDB_WBsiXa, and any other value returns -999.
    ''' </summary>
    Function FDB_WBX(ByRef WBK As Double, ByRef X As Double, ByRef iXA As Integer,
        ByRef nWB As String) As Double

        Dim STA, STB2, STC, STD As Double
        Select Case iXA
            Case 0
                Dim Dtw As Double = WBK - 273.15
                Dim Dtp As Double = FXs_T(WBK)
                Dim STE As Double

                ' The water term is used whenever WBK is above freezing or nWB is not "ice". This
                ' is the mirror of the test in FXa_DBWB.
                If WBK > 273.15 Or nWB <> "ice" Then
                    STE = 4.186 * (WBK - 273.15)  '//kjに合っている
                Else
                    STE = 2.093 * (WBK - 273.15) - 333.5
                End If

                ' Same K = (1.005+1.846·Xs)/(Xs − X) rearrangement as FDB_WBtwXa. X equal to Dtp
                ' leaves no finite result.
                STA = (1.005 + 1.846 * Dtp) / (Dtp - X)
                Return (2501.0 + STA * Dtw - STE) / (STA - 1.846) + 273.15

            Case 1
                STC = X * Patm / (0.62198 + X)
                If WBK > 273.15 Or nWB <> "ice" Then
                    STB2 = 0.000662
                    STD = FPs_T(WBK)
                Else
                    STB2 = 0.000583
                    STD = FPsi_T(WBK)
                End If
                ' This is the inverse of FXa_DBWB case 1: T = Tw + (Ps(Tw) − Pw)/(A·Patm). When
                ' Pw equals Ps(Tw), T = Tw, which is saturated air.
                Return (STD - STC) / (STB2 * Patm) + WBK

            Case Else
                Return -999
        End Select

    End Function

    ''' <summary>
    ''' General form of the FDB_WB*HA searches. It builds X with FXa_DBWB(iXA, nWB), starts from a
    ''' fifth- or fourth-degree step, caps steps at 30 K and halves any step that makes X negative.
    ''' </summary>
    Function FDB_WBHA(ByRef WBK As Double, ByRef H As Double, ByRef iXA As Integer, ByRef nWB As String) As Double
        Dim STA, STB, STC, STD, STE, STF, STG, STU As Double

        ' The polynomial choice follows the same water/ice test as FXa_DBWB, so the starting step
        ' matches the formula used in the search.
        If WBK > 273.15 Or nWB <> "ice" Then
            STF = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847
        Else
            STF = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027
        End If


        STA = WBK
        STB = STA - 273.15
        STG = FXa_DBWB(STA, WBK, iXA, nWB)
        STC = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STA = STA + STF
        STG = FXa_DBWB(STA, WBK, iXA, nWB)
        STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
        STU = STF / (STE - STC)
        Do Until Math.Abs(H - STE) < 0.000001
            STF = STU * (H - STE)

            If Math.Abs(STF) > 30.0 Then STF = 30.0 * STF / Math.Abs(STF)
            STD = STA
            STA = STA + STF
            STG = FXa_DBWB(STA, WBK, iXA, nWB)
            Do Until STG >= 0
                STF = STF / 2
                STA = STD + STF
                STG = FXa_DBWB(STA, WBK, iXA, nWB)
            Loop
            STC = STE
            STB = STA - 273.15
            STE = 1.005 * STB + (2501.0 + 1.846 * STB) * STG
            STU = STF / (STE - STC)
        Loop
        Return STA
    End Function

    ''' <summary>
    ''' General form of the FDB_WB*RH searches, dispatching on iXA and nWB. It runs a secant in dry
    ''' bulb with a 1e-5 relative tolerance floored by LRH, and returns the last trial temperature.
    ''' </summary>
    Function FDB_WBRH(ByRef WBK As Double, ByRef RH As Double, ByRef iXA As Integer,
       ByRef nWB As String) As Double

        Dim STA, STB, STB2, STC, STD, STE, STF, STG, STU, STW, LRH As Double

        If RH > 0.01 Then LRH = RH Else LRH = 0.01 'RHの下限を与える

        Select Case iXA
            Case 0
                ' On the water side the start at T = WBK is saturated, so the seed RH STU is set
                ' to 100 without computing it.
                If WBK > 273.15 Or nWB <> "ice" Then
                    STC = 4.186 * (WBK - 273.15)
                    STB2 = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847
                    STW = WBK
                    STU = 100
                    STE = FXs_T(WBK)
                Else
                    STC = 2.093 * (WBK - 273.15) - 333.5  '//kjに合っている
                    STB2 = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027

                    STW = WBK
                    STE = FXs_T(WBK)   'Xa


                    ' At STW = WBK the (STW − WBK) factor is zero, so STD is FXs_T(WBK) and STU
                    ' comes out at 100, the same start as the water side.
                    STD = STE - (1.005 + 1.846 * STE) * (STW - WBK) / (2501.0 + 1.846 * (STW - 273.15) - STC)
                    STA = FPs_T(STW)
                    STU = STD * Patm / ((0.62198 + STD) * STA) * 100

                End If

                STF = STW + STB2
                STD = STE - (1.005 + 1.846 * STE) * (STF - WBK) / (2501.0 + 1.846 * (STF - 273.15) - STC)
                STA = FPs_T(STF)
                STG = STD * Patm / ((0.62198 + STD) * STA) * 100

                STW = STB2 / (STG - STU)

                Do
                    STB2 = STW * (STG - RH)
                    STU = STG

                    STF = STB2 + STF
                    STD = STE - (1.005 + 1.846 * STE) * (STF - WBK) /
                     (2501.0 + 1.846 * (STF - 273.15) - STC)
                    STA = FPs_T(STF)
                    STG = STD * Patm / ((0.62198 + STD) * STA) * 100
                    STW = STB2 / (STU - STG)
                Loop Until Math.Abs(STU - RH) / LRH < 0.00001

            ' Psychrometer form: STA holds the saturation pressure at WBK (FPs_T or FPsi_T), and
            ' STB holds the matching coefficient.
            Case 1
                If WBK > 273.15 Or nWB <> "ice" Then
                    STA = FPs_T(WBK)
                    STB = 0.000662
                    STB2 = 2.5733143E-09 * WBK ^ 5 - 3.6968429E-06 * WBK ^ 4 + 0.0020953733 * WBK ^ 3 - 0.58477299 * WBK ^ 2 + 80.361559 * WBK - 4353.8847

                    STW = WBK
                    STU = 100
                Else
                    STA = FPsi_T(WBK)
                    STB = 0.000583

                    STB2 = -2.6685705E-07 * WBK ^ 4 + 0.00028419647 * WBK ^ 3 - 0.11142228 * WBK ^ 2 + 19.153875 * WBK - 1222.1027

                    STW = WBK

                    STD = FPs_T(STW)

                    ' At T = WBK this ice-side start is FPsi_T(WBK)/FPs_T(WBK)×100 rather than a
                    ' fixed 100.
                    STU = (STA - STB * Patm * (STW - WBK)) / STD * 100.0
                End If


                STF = STW + STB2
                STD = FPs_T(STF)
                STG = (STA - STB * Patm * (STF - WBK)) / STD * 100.0  '//RHにしないとだめ

                STW = STB2 / (STG - STU)


                Do
                    STB2 = STW * (STG - RH)
                    STU = STG

                    STF = STB2 + STF
                    STD = FPs_T(STF)
                    STG = (STA - STB * Patm * (STF - WBK)) / STD * 100.0
                    STW = STB2 / (STU - STG)
                Loop Until Math.Abs(STU - RH) / LRH < 0.00001

        End Select


        ' Returns the last dry bulb tried. Any other iXA skips both cases and returns STF's
        ' default of 0.
        Return STF
    End Function

    ''' <summary>
    ''' Dividing the vapor pressure by RH/100 gives the saturation pressure at the dry bulb, which
    ''' FTs_P turns into a temperature. RH = 100 returns the dew point, and RH = 0 divides by zero.
    ''' </summary>
    Function FDB_RHXA(ByRef RH As Double, ByRef X As Double) As Double
        Dim STA As Double
        STA = X * Patm / (0.62198 + X) / (0.01 * RH)

        Return FTs_P(STA)
    End Function

    ''' <summary>
    ''' Secant search for the dry bulb on the constant-enthalpy line H whose RH equals RH. At each
    ''' trial T, X comes from the FX_DBH expression and RH from the FRH_TX expression.
    ''' </summary>
    Function FDB_RHHA(ByRef RH As Double, ByRef H As Double) As Double

        'Hを与えた時, RHから求めたHの数値となるKを求める

        Dim STA, STB, STG, STH, STE, STJ, LRH As Double
        Dim iFlag As Double

        'KからRHを求める場合、最初にA<RHであるとKはAより小さくなる
        '　　A>RHの時は、Kは大きくなる。
        'Hが0以下の時は、Xas= 0.0023*rhsにて求める。

        If RH > 0.01 Then
            LRH = RH
        Else
            LRH = 0.01 'RHの下限を与える
        End If

        ' Seeds X as H/2501, the humidity ratio that would give H at 0 °C. For H ≤ 0 it uses
        ' 0.0023·RH/100 instead.
        If H > 0.0 Then
            STH = H / 2501.0
        Else
            STH = 0.0023 * RH * 0.01
        End If
        ' Dry bulb for the seed X and H, the same expression as FDB_XAHA.
        STG = (H - 2501.0 * STH) / (1.005 + 1.846 * STH) + 273.15

        STB = FPs_T(STG)
        STA = STH * Patm / ((0.62198 + STH) * STB) * 100

        '再計算
        If STA > RH Then
            ' If the seed RH is above the target, the temperature must rise (+1 K), because at
            ' fixed H warmer air has a lower RH. Otherwise it drops by 1 K.
            iFlag = 1
        Else
            iFlag = -1
        End If

        STG = STG + iFlag
        STH = (H - (STG - 273.15) * 1.005) / (2501.0 + 1.846 * (STG - 273.15))
        STB = FPs_T(STG)
        STE = STH * Patm / ((0.62198 + STH) * STB) * 100

        ' Slope of temperature against RH over the 1 K probe. iFlag is then reused as each secant
        ' step in kelvin.
        STJ = iFlag / (STE - STA)

        Do
            ' Secant step toward RH. The loop stops when the RH of the new point is within 1e-4
            ' relative to LRH.
            iFlag = STJ * (RH - STE)
            STA = STE
            STG = iFlag + STG
            STH = (H - (STG - 273.15) * 1.005) / (2501.0 + 1.846 * (STG - 273.15))
            STB = FPs_T(STG)
            STE = STH * Patm / ((0.62198 + STH) * STB) * 100

            STJ = iFlag / (STE - STA)
        Loop Until Math.Abs(STE - RH) / LRH < 0.0001

        Return STG
    End Function

    ''' <summary>
    ''' Solves the FH_DBX expression for temperature. X = 0.01 and H = 50.5965 give 25.5865/1.02346
    ''' = 25 °C, returned as 298.15 K.
    ''' </summary>
    Function FDB_XAHA(ByRef X As Double, ByRef H As Double) As Double

        Return (H - 2501.0 * X) / (1.005 + 1.846 * X) + 273.15

    End Function

End Class
