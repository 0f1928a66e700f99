''' <summary>
''' Derives calendar indices for one date and time from four record tables given to the constructor:
''' a Julian-day-mod-7 weekday index, mod-10 and mod-12 indices for year, month, day and hour, mod-9
''' indices for the same four, and the most recent boundary moments found in the tables. Rows are
''' read as row(column); columns 1 to 5 hold year, month, day, hour and minute, except in the ton
''' table, which uses columns 0 to 2 for the date. calcCal validates the input, converts it to a
''' Julian day with clsCToJulian, then runs the private steps in a fixed order, because later steps
''' read row indices, Julian days and flags that earlier steps leave in fields. Results are read
''' through read-only properties and keep their previous values when validation fails. clsCToJulian
''' turns a calendar date and time into a Julian day, using Julian-calendar rules before 1582-10-15
''' and Gregorian rules from that day on.
''' </summary>
Public Class clsCalendarMtrl_KKp

    ''' <summary>
    ''' Record tables are scanned from the last row down to row 1, so row 0 is never read as a dated
    ''' entry, and rows are expected in ascending time order.
    ''' </summary>
    Private m_rSetsuki As New ArrayList
    Private m_rChuuki As New ArrayList
    Private m_rDoyou As New ArrayList
    Private m_rKyuseiton As New ArrayList
    ''' <summary>
    ''' Created anew by each valid calcCal; every calc method calls it, so none of them can run
    ''' before calcCal.
    ''' </summary>
    Private CToJ As clsCToJulian    'クラスの変数定義
    ''' <summary>
    ''' Julian day of the input moment, including the hour and minute fraction; every "latest row
    ''' not after the input" search compares against it.
    ''' </summary>
    Private m_JulianDay As Double
    Private m_Year As Integer
    Private m_Month As Integer
    Private m_Day As Integer
    Private m_Hour As Integer
    Private m_Min As Integer

    ''' <summary>
    ''' The five boundary records are filled by the calc steps and returned by the c_ properties;
    ''' the dt_ fields below hold the same moments as Date values.
    ''' </summary>
    Private SpringbeforeBh As Form1.YMDHM
    Private SetsukibeforeBh As Form1.YMDHM
    Private SetsukiafterBh As Form1.YMDHM
    Private ChuukibeforeBh As Form1.YMDHM
    Private DoyoubeforeBh As Form1.YMDHM

    Private dtSpringbeforeBh As Date
    Private dtSetsukibeforeBh As Date
    Private dtSetsukiafterBh As Date
    Private dtChuukibeforeBh As Date
    Private dtDoyoubeforeBh As Date

    ''' <summary>
    ''' The _cellsi fields hold the row index of the matched record, so later steps can return to
    ''' the same row (calcSpring starts from SetsukibeforeBhI_cellsi, and calcDoyou reads the row at
    ''' SetsukiafterBhI_cellsi).
    ''' </summary>
    Private SpringbeforeBhJD As Double
    Private SpringbeforeBhI_cellsi As Integer
    Private SetsukibeforeBhJD As Double
    Private SetsukibeforeBhI_cellsi As Integer
    Private SetsukiafterBhJD As Double
    Private SetsukiafterBhI_cellsi As Integer
    Private ChuukibeforeBhJD As Double
    Private ChuukibeforeBhI_cellsi As Integer
    Private DoyoubeforeBhJD As Double
    Private SetsukiafterBhIdeg As Double
    Private DoyouNum As Integer

    ''' <summary>
    ''' Set by calcSpringSetsuFlg and read by calcJikkanJyunishi and calcKyusei, which shift the
    ''' year and month indices by one when a flag is set.
    ''' </summary>
    Private m_BeforeSpringFlg As Boolean = False
    Private m_BeforeSetsuFlg As Boolean = False

    Private intWeek As Integer
    Private intJkY As Integer
    Private intJkM As Integer
    Private intJkD As Integer
    Private intJkH As Integer
    Private intJnY As Integer
    Private intJnM As Integer
    Private intJnD As Integer
    Private intJnH As Integer
    Private intKyuseiY As Integer
    Private intKyuseiM As Integer
    Private intKyuseiD As Integer
    Private intKyuseiH As Integer

    ''' <summary>
    ''' Result structures: intJJK receives the numeric indices and m_JJK the strings looked up from
    ''' the arrays below with those indices.
    ''' </summary>
    Private intJJK As Form1.intJJK
    Private m_JJK As Form1.m_JJK

    Private c_JstrWeekArry() As String = Form1.c_JstrWeekArry
    Private c_JkArry() As String = Form1.c_JkArry
    Private c_JnArry() As String = Form1.c_JnArry
    Private c_KyuseiArry() As String = Form1.c_KyuseiArry
    Private c_SetsukiArry() As String = Form1.c_SetsukiArry
    Private c_DoyouArry() As String = Form1.c_DoyouArry

    ''' <summary>
    ''' These properties only return stored fields; before the first valid calcCal they hold the
    ''' structure's default values.
    ''' </summary>
    Public ReadOnly Property c_Spring() As Form1.YMDHM
        Get
            Return Me.SpringbeforeBh
        End Get
    End Property

    Public ReadOnly Property c_Setsu() As Form1.YMDHM
        Get
            Return Me.SetsukibeforeBh
        End Get
    End Property

    Public ReadOnly Property c_Jisetsu() As Form1.YMDHM
        Get
            Return Me.SetsukiafterBh
        End Get
    End Property

    Public ReadOnly Property c_Chuuki() As Form1.YMDHM
        Get
            Return Me.ChuukibeforeBh
        End Get
    End Property

    Public ReadOnly Property c_Doyou() As Form1.YMDHM
        Get
            Return Me.DoyoubeforeBh
        End Get
    End Property

    ''' <summary>
    ''' Date properties hold Date.MinValue until their step first sets them. dt_Jisetsu and dt_Doyou
    ''' are only assigned when a value exists, so they can keep a value from an earlier call.
    ''' </summary>
    Public ReadOnly Property dt_Spring() As Date
        Get
            Return Me.dtSpringbeforeBh
        End Get
    End Property

    Public ReadOnly Property dt_Setsu() As Date
        Get
            Return Me.dtSetsukibeforeBh
        End Get
    End Property

    Public ReadOnly Property dt_Jisetsu() As Date
        Get
            Return Me.dtSetsukiafterBh
        End Get
    End Property

    Public ReadOnly Property dt_Chuuki() As Date
        Get
            Return Me.dtChuukibeforeBh
        End Get
    End Property

    Public ReadOnly Property dt_Doyou() As Date
        Get
            Return Me.dtDoyoubeforeBh
        End Get
    End Property

    Public ReadOnly Property cintJJK() As Form1.intJJK
        Get
            Return Me.intJJK
        End Get
    End Property

    Public ReadOnly Property c_JJK() As Form1.m_JJK
        Get
            Return Me.m_JJK
        End Get
    End Property

    '最初の呼び出しでのコンストラクタ...コンストラクタStep.1
    Public Sub New(ByRef p_csvRecords_Setsuki As Object, ByRef p_csvRecords_Chuuki As Object, ByRef p_csvRecords_Doyou As Object, ByRef p_csvRecords_Kyuseiton As Object)
        ' Each table is an ArrayList whose rows are indexed by column; under late binding, cells
        ' are passed to Integer.Parse or compared directly.
        m_rSetsuki = p_csvRecords_Setsuki
        m_rChuuki = p_csvRecords_Chuuki
        m_rDoyou = p_csvRecords_Doyou
        m_rKyuseiton = p_csvRecords_Kyuseiton
    End Sub

    '日付セットしてください...コンストラクタStep.2
    Public Sub calcCal(ByVal p_Year As Integer, ByVal p_Month As Integer, ByVal p_Day As Integer, Optional ByVal p_Hour As Integer = 0, Optional ByVal p_Min As Integer = 0)

        Dim bolDtErrFlg As Boolean = False


        '入力値エラーチェック
        If p_Min < 0 Or p_Min > 60 Then bolDtErrFlg = True
        If p_Hour < 0 Or p_Hour > 23 Then bolDtErrFlg = True
        If p_Day < 1 Or p_Day > 31 Then bolDtErrFlg = True
        If p_Month < 1 Or p_Month > 12 Then bolDtErrFlg = True
        ' The lower bound is the Julian-day epoch, -4712-01-01 at 12:00; on that exact day, hours
        ' before 12 are also rejected.
        If p_Year < -4712 Then bolDtErrFlg = True
        If p_Year = -4712 Then
            If p_Month = 1 Then
                If p_Day = 1 Then
                    If p_Hour < 12 Then bolDtErrFlg = True
                End If
            End If
        End If

        If bolDtErrFlg Then
            MessageBox.Show("Date should be valid, and -4712.1.1.12.00.00 or more_clsCalendarMtrl", _
            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            ' Order matters below: calcMonthSetsu sets the row indices and Julian days used by
            ' calcSpring, calcDoyou and calcSpringSetsuFlg, the flags feed calcJikkanJyunishi, and
            ' calcKyusei reads the day and hour branch indices that calcJikkanJyunishi computes.
            CToJ = New clsCToJulian()
            '計算用日付のセット
            Me.m_JulianDay = CToJ.JulianDay(p_Year, p_Month, p_Day, p_Hour, p_Min, 0)
            Me.m_Year = p_Year
            Me.m_Month = p_Month
            Me.m_Day = p_Day
            Me.m_Hour = p_Hour
            Me.m_Min = p_Min

            '十干（曜日）の決定
            calcWeek()
            '月題（節起,ジセツ?の決定
            calcMonthSetsu()
            '月題（中気）の決定
            calcMonthChuuki()
            '（暦上の）立春の決定
            calcSpring()
            '動爻の決定
            calcDoyou()
            '立春以前かフラグを立てておく
            calcSpringSetsuFlg()
            '十干十二支（年月日時）の決定
            '十二支月、月時の決定に必要な
            calcJikkanJyunishi()
            '九星
            calcKyusei()

        End If
    End Sub

    Private Sub calcWeek()
        '曜日計算
        Dim w As Double
        ' Adding 1.5 moves the day boundary from noon, the Julian-day convention, to midnight. For
        ' 2000-01-01 00:00 the Julian day is 2451544.5, w is 2451546, and 2451546 Mod 7 gives
        ' index 6.
        w = Fix(m_JulianDay + 1.5)

        intWeek = CInt(w Mod 7)
        m_JJK.m_Week = c_JstrWeekArry(intWeek)
        intJJK.intWeek = intWeek
    End Sub

    Private Sub calcMonthSetsu()
        '直近の節起（及び次の始期年月日）を求める
        Dim i As Integer
        ' Finds the latest row whose moment is on or before the input. If no row from 1 upward
        ' qualifies, SetsukibeforeBh ends with row 1's values and the index fields keep their
        ' earlier values.
        For i = m_rSetsuki.Count - 1 To 1 Step -1
            SetsukibeforeBh.m_Year = Integer.Parse(m_rSetsuki(i)(1))
            SetsukibeforeBh.m_Month = Integer.Parse(m_rSetsuki(i)(2))
            SetsukibeforeBh.m_Day = Integer.Parse(m_rSetsuki(i)(3))
            SetsukibeforeBh.m_Hour = Integer.Parse(m_rSetsuki(i)(4))
            SetsukibeforeBh.m_Min = Integer.Parse(m_rSetsuki(i)(5))
            SetsukibeforeBhJD = CToJ.JulianDay(SetsukibeforeBh.m_Year, SetsukibeforeBh.m_Month, SetsukibeforeBh.m_Day, SetsukibeforeBh.m_Hour, SetsukibeforeBh.m_Min, 0)

            If m_JulianDay >= SetsukibeforeBhJD Then
                ' Column 0 divided by 15 selects the symbol; for example, 315 gives index 21 and
                ' 45 gives index 3.
                SetsukibeforeBh.m_Simbol = c_SetsukiArry(Integer.Parse(m_rSetsuki(i)(0) / 15))
                ' The following row gives the next boundary; the last row has none, so a blank
                ' record with year 0 is used.
                If (i + 1) <= m_rSetsuki.Count - 1 Then
                    SetsukiafterBh.m_Year = Integer.Parse(m_rSetsuki(i + 1)(1))
                    SetsukiafterBh.m_Month = Integer.Parse(m_rSetsuki(i + 1)(2))
                    SetsukiafterBh.m_Day = Integer.Parse(m_rSetsuki(i + 1)(3))
                    SetsukiafterBh.m_Hour = Integer.Parse(m_rSetsuki(i + 1)(4))
                    SetsukiafterBh.m_Min = Integer.Parse(m_rSetsuki(i + 1)(5))
                    SetsukiafterBh.m_Simbol = c_SetsukiArry(Integer.Parse(m_rSetsuki(i + 1)(0) / 15))
                Else
                    '最終行の節起には次の行がないので、次節はブランクにしておく
                    SetsukiafterBh = New Form1.YMDHM With {.m_Simbol = "ー"}
                End If

                SetsukibeforeBhI_cellsi = i                 '        のちのち拡張のために用意。
                SetsukiafterBhI_cellsi = i + 1          '        のちのち拡張のために用意。
                Exit For
            Else
                ' Because the scan descends, when a match is found at row i, this field already
                ' holds the Julian day of row i+1, the row checked just before. calcDoyou uses it
                ' as the upper bound of the current period.
                SetsukiafterBhJD = SetsukibeforeBhJD
            End If
        Next
        ' New Date throws if the year falls outside 1 to 9999.
        Me.dtSetsukibeforeBh = New Date(Me.SetsukibeforeBh.m_Year, Me.SetsukibeforeBh.m_Month, Me.SetsukibeforeBh.m_Day, Me.SetsukibeforeBh.m_Hour, Me.SetsukibeforeBh.m_Min, 0)
        ' 次節がブランク（年が0）のときは日付にできないので、dt_Jisetsuは前の値のまま
        If Me.SetsukiafterBh.m_Year > 0 Then
            Me.dtSetsukiafterBh = New Date(Me.SetsukiafterBh.m_Year, Me.SetsukiafterBh.m_Month, Me.SetsukiafterBh.m_Day, Me.SetsukiafterBh.m_Hour, Me.SetsukiafterBh.m_Min, 0)
        End If
    End Sub

    Private Sub calcMonthChuuki()
        '直近の中気（及び次の始期年月日）を求める
        Dim i As Integer
        ' Same descending search as calcMonthSetsu, but only the matched record is kept and no
        ' following row is read.
        For i = m_rChuuki.Count - 1 To 1 Step -1
            ChuukibeforeBh.m_Year = Integer.Parse(m_rChuuki(i)(1))
            ChuukibeforeBh.m_Month = Integer.Parse(m_rChuuki(i)(2))
            ChuukibeforeBh.m_Day = Integer.Parse(m_rChuuki(i)(3))
            ChuukibeforeBh.m_Hour = Integer.Parse(m_rChuuki(i)(4))
            ChuukibeforeBh.m_Min = Integer.Parse(m_rChuuki(i)(5))
            ChuukibeforeBhJD = CToJ.JulianDay(ChuukibeforeBh.m_Year, ChuukibeforeBh.m_Month, ChuukibeforeBh.m_Day, ChuukibeforeBh.m_Hour, ChuukibeforeBh.m_Min, 0)
            If m_JulianDay >= ChuukibeforeBhJD Then
                ' The symbol comes from the same array and the same column-0/15 rule as the
                ' setsuki rows.
                ChuukibeforeBh.m_Simbol = c_SetsukiArry(Integer.Parse(m_rChuuki(i)(0) / 15))

                Exit For
            Else
                ChuukibeforeBhJD = ChuukibeforeBhJD
            End If
        Next
        Me.dtChuukibeforeBh = New Date(Me.ChuukibeforeBh.m_Year, Me.ChuukibeforeBh.m_Month, Me.ChuukibeforeBh.m_Day, Me.ChuukibeforeBh.m_Hour, Me.ChuukibeforeBh.m_Min, 0)
    End Sub

    Private Sub calcSpring()
        'Spring.計算
        Dim i As Integer
        ' Searches back at most 24 rows, counting the current setsuki row, for the row whose
        ' column 0 equals 315.
        For i = SetsukibeforeBhI_cellsi To SetsukibeforeBhI_cellsi - 23 Step -1
            ' Rows below index 2 stop the search with a message; the method then exits before
            ' setting dtSpringbeforeBh, so dt_Spring keeps its earlier value.
            If i < 2 Then
                MsgBox("立春計算エラー！範囲外！ ")
                Exit Sub
            ElseIf (m_rSetsuki(i)(0)) = 315 Then
                SpringbeforeBhI_cellsi = i
                SpringbeforeBh.m_Year = Integer.Parse(m_rSetsuki(i)(1))
                SpringbeforeBh.m_Month = Integer.Parse(m_rSetsuki(i)(2))
                SpringbeforeBh.m_Day = Integer.Parse(m_rSetsuki(i)(3))
                SpringbeforeBh.m_Hour = Integer.Parse(m_rSetsuki(i)(4))
                SpringbeforeBh.m_Min = Integer.Parse(m_rSetsuki(i)(5))
                SpringbeforeBhJD = CToJ.JulianDay(SpringbeforeBh.m_Year, SpringbeforeBh.m_Month, SpringbeforeBh.m_Day, SpringbeforeBh.m_Hour, SpringbeforeBh.m_Min, 0)
                Exit For
            End If
        Next
        Me.dtSpringbeforeBh = New Date(Me.SpringbeforeBh.m_Year, Me.SpringbeforeBh.m_Month, Me.SpringbeforeBh.m_Day, Me.SpringbeforeBh.m_Hour, Me.SpringbeforeBh.m_Min, 0)
    End Sub

    Private Sub calcDoyou()
        '直近の動爻 date を求める
        Dim i As Integer
        ' Starts at -999, so the Date at the end is only built when a valid symbol index was
        ' found.
        Dim DoyouNum As Integer = -999
        For i = m_rDoyou.Count - 1 To 1 Step -1
            DoyoubeforeBh.m_Year = Integer.Parse(m_rDoyou(i)(1))
            DoyoubeforeBh.m_Month = Integer.Parse(m_rDoyou(i)(2))
            DoyoubeforeBh.m_Day = Integer.Parse(m_rDoyou(i)(3))
            DoyoubeforeBh.m_Hour = Integer.Parse(m_rDoyou(i)(4))
            DoyoubeforeBh.m_Min = Integer.Parse(m_rDoyou(i)(5))
            DoyoubeforeBhJD = CToJ.JulianDay(DoyoubeforeBh.m_Year, DoyoubeforeBh.m_Month, DoyoubeforeBh.m_Day, DoyoubeforeBh.m_Hour, DoyoubeforeBh.m_Min, 0)
            If m_JulianDay >= DoyoubeforeBhJD Then
                '直近　動爻の次の節起...dtSetsukiafterBh_iからのずれが正……OKだが、現在去年の節起で計算されている
                If SetsukibeforeBhJD <= DoyoubeforeBhJD And DoyoubeforeBhJD < SetsukiafterBhJD Then
                    SetsukiafterBhIdeg = Double.Parse(m_rSetsuki(SetsukiafterBhI_cellsi)(0))
                    If SetsukiafterBhIdeg = 45 Then DoyouNum = 0
                    If SetsukiafterBhIdeg = 135 Then DoyouNum = 1
                    If SetsukiafterBhIdeg = 225 Then DoyouNum = 2
                    If SetsukiafterBhIdeg = 315 Then DoyouNum = 3

                Else
                    '動爻エラー
                End If
                If DoyouNum >= 0 Then
                    DoyoubeforeBh.m_Simbol = c_DoyouArry(DoyouNum)
                Else
                    'ブランクにしておく
                    DoyoubeforeBh.m_Year = -999
                    DoyoubeforeBh.m_Month = -999
                    DoyoubeforeBh.m_Day = -999
                    DoyoubeforeBh.m_Hour = -999
                    DoyoubeforeBh.m_Min = -999
                    DoyoubeforeBh.m_Simbol = "ー"
                End If
                Exit For
            Else
                Continue For
            End If
        Next
        If DoyouNum >= 0 Then
            Me.dtDoyoubeforeBh = New Date(Me.DoyoubeforeBh.m_Year, Me.DoyoubeforeBh.m_Month, Me.DoyoubeforeBh.m_Day, Me.DoyoubeforeBh.m_Hour, Me.DoyoubeforeBh.m_Min, 0)
        End If
    End Sub

    Private Sub calcSpringSetsuFlg()
        '立春か月節で比較して.立春以前ならば,エラー数値が陽遁に化けてしまうため、フラグ立ててまず比較する局所
        If m_Year <> m_rSetsuki(SpringbeforeBhI_cellsi)(1) Then
            m_BeforeSpringFlg = True
        Else
            m_BeforeSpringFlg = False
        End If
        '節気か月節で比較して。節以前ならば、月節を１ずつ戻したものとスライド合わせすれば、誕生月がわかる局所
        If m_Month <> m_rSetsuki(SetsukibeforeBhI_cellsi)(2) Then
            m_BeforeSetsuFlg = True
        Else
            m_BeforeSetsuFlg = False
        End If
    End Sub

    Private Sub calcJikkanJyunishi()
        'その他暦上からの十干十二支の計算
        '年次
        intJkY = m_Year + 7
        intJkY = intJkY - CInt(Fix(intJkY / 10) * 10)
        If m_BeforeSpringFlg Then intJkY = intJkY - 1
        If intJkY < 0 Then intJkY = intJkY + 10

        m_JJK.m_JkY = c_JkArry(intJkY)
        intJJK.intJkY = intJkY

        '月次年次
        intJkM = 2 * m_Year + m_Month + 3
        intJkM = intJkM - CInt(Fix(intJkM / 10) * 10)
        If m_BeforeSetsuFlg Then intJkM = intJkM - 1
        If intJkM < 0 Then intJkM = intJkM + 10
        m_JJK.m_JkM = c_JkArry(intJkM)
        intJJK.intJkM = intJkM

        '日次年次
        Dim j As Double

        ' The Julian day is shifted to the midnight-based day number before Mod 10. For 2000-01-01
        ' 00:00: 2451545, index 5.
        j = Fix(m_JulianDay + 0.5)
        intJkD = (j) - (Fix(j / 10) * 10)
        m_JJK.m_JkD = c_JkArry(intJkD)
        intJJK.intJkD = intJkD

        '地支年次
        intJnY = m_Year + 9
        intJnY = intJnY - CInt(Fix(intJnY / 12) * 12)
        If m_BeforeSpringFlg Then intJnY = intJnY - 1
        If intJnY < 0 Then intJnY = intJnY + 12
        m_JJK.m_JnY = c_JnArry(intJnY)
        intJJK.intJnY = intJnY

        '地支月次
        intJnM = m_Month + 1
        intJnM = intJnM - CInt(Fix(intJnM / 12) * 12)
        If m_BeforeSetsuFlg Then intJnM = intJnM - 1
        If intJnM < 0 Then intJnM = intJnM + 12

        m_JJK.m_JnM = c_JnArry(intJnM)
        intJJK.intJnM = intJnM

        Dim k As Double
        ' For 2000-01-01 00:00: Fix(2451544.5 + 2.5) = 2451547, and the remainder mod 12 is 7.
        k = Fix(m_JulianDay + 2.5)

        '日次地支
        intJnD = (k) - (Fix(k / 12) * 12)

        If m_Hour = 23 Then
            If m_Min = 0 Then
            Else
            End If
        End If
        If m_Hour = 0 Then
        Else
        End If

        m_JJK.m_JnD = c_JnArry(intJnD)
        intJJK.intJnD = intJnD

        '時次地支

        '午前0時から1時56分までが子の刻、
        '午前1時57分から3時56分までが 丑の刻、
        '午前3時57分から5時56分までが 寅の刻、
        '午前5時57分から7時56分までが 卯の刻、
        '午前7時57分から9時56分までが 辰の刻、
        '午前9時57分から11時56分までが れの刻、
        '午前11時57分から午後1時56分までが 午の刻、
        '午後1時57分から3時56分までが 未の刻、
        '午後3時57分から5時56分までが 申の刻、
        '午後5時57分から7時56分までが 酉の刻、
        '午後7時57分から9時56分までが 戌の刻、
        '午後9時57分から11時56分までが 亥の刻
        '中国時間の計算なので上記記述とは異なる

        intJnH = CInt(Fix((m_Hour) / 2 + 0.5))
        intJnH = intJnH + 1
        If intJnH >= 12 Then intJnH = intJnH - 12

        m_JJK.m_JnH = c_JnArry(intJnH)
        intJJK.intJnH = intJnH

        '時次天干
        Dim c_JnHZ As Double
        ' Day stem mod 5, with 0 read as 5, sets a base; branch 0 is counted as 12. Example:
        ' intJkD 5 with intJnH 1 gives (5 − 1) × 2 + 1 = 9, so index 9.
        c_JnHZ = (intJkD Mod 5)
        If c_JnHZ = 0 Then c_JnHZ = 5
        Dim c_JnHZH As Double = intJnH
        If intJnH = 0 Then c_JnHZH = 12
        c_JnHZ = ((c_JnHZ) - 1) * 2 + c_JnHZH
        intJkH = (c_JnHZ) Mod 10


        m_JJK.m_JkH = c_JkArry(intJkH)
        intJJK.intJkH = intJkH

    End Sub

    Private Sub calcKyusei()

        '年九星
        intKyuseiY = (-1 * m_Year) + 2
        intKyuseiY = CInt(intKyuseiY - (Fix(intKyuseiY / 9) * 9))
        If m_BeforeSpringFlg Then intKyuseiY = intKyuseiY + 1
        If intKyuseiY < 0 Then intKyuseiY = intKyuseiY + 9
        m_JJK.m_KyuseiY = c_KyuseiArry(intKyuseiY)
        intJJK.intKyuseiY = intKyuseiY

        '月九星
        intKyuseiM = -3 * m_Year + -1 * m_Month + 4
        intKyuseiM = CInt(intKyuseiM - (Fix(intKyuseiM / 9) * 9))
        If m_BeforeSetsuFlg Then intKyuseiM = intKyuseiM + 1
        If intKyuseiM < 0 Then intKyuseiM = intKyuseiM + 9
        m_JJK.m_KyuseiM = c_KyuseiArry(intKyuseiM)
        intJJK.intKyuseiM = intKyuseiM


        '陰遁陽遁時間あわせ計算
        Dim c_Yoton As Boolean = False
        Dim mJDay0 As Double    '当日0時のユリウス日
        Dim i As Integer, c_TonStartJ As Double, i_TonS_Y As Integer, i_TonS_M As Integer, i_TonS_D As Integer, c_TonEndJ2 As Double
        Dim c_kyuseiKeika As Double
        Dim c_kyuseiKeikaFix As Double
        Dim ynnen As Double

        ' The day's midnight Julian day is used, so the elapsed-day count below is a whole number
        ' and does not depend on the input hour.
        mJDay0 = CToJ.JulianDay(m_Year, m_Month, m_Day, 0, 0, 0)


        ' Finds the latest ton row starting on or before the date. If none does, the day index
        ' stays 0 and c_Yoton stays False, so the hour step takes the second branch.
        For i = m_rKyuseiton.Count - 1 To 1 Step -1
            i_TonS_Y = Integer.Parse(m_rKyuseiton(i)(0))
            i_TonS_M = Integer.Parse(m_rKyuseiton(i)(1))
            i_TonS_D = Integer.Parse(m_rKyuseiton(i)(2))
            c_TonStartJ = CToJ.JulianDay(i_TonS_Y, i_TonS_M, i_TonS_D, 0, 0, 0)
            If mJDay0 >= c_TonStartJ Then
                ' Both values are truncated, so the difference counts whole days since the row's
                ' start date.
                c_kyuseiKeika = Fix(mJDay0) - Fix(c_TonStartJ) '経過日数 
                '遁途中の算定
                intJJK.intTonStartY = i_TonS_Y
                intJJK.intTonStartM = i_TonS_M
                intJJK.intTonStartD = i_TonS_D
                If (i + 1) <= m_rKyuseiton.Count - 1 Then
                    c_TonEndJ2 = Fix(CToJ.JulianDay(Integer.Parse(m_rKyuseiton(i + 1)(0)), Integer.Parse(m_rKyuseiton(i + 1)(1)), Integer.Parse(m_rKyuseiton(i + 1)(2)), 0, 0, 0)) - Fix(mJDay0)
                Else
                    c_TonEndJ2 = 0
                End If
                ' Column 3 picks the direction. Column 4 is the starting value: it is stepped
                ' forward by the elapsed days in the first branch and backward in the other.
                ' Example: start 1 after 4 days gives 5 forward, or −3 backward, which wraps to 6.
                If m_rKyuseiton(i)(3) = "陽" Then
                    c_Yoton = True
                    m_JJK.m_Yoton = "陽遁"
                    intJJK.boolYoton = True
                    ynnen = CDbl(m_rKyuseiton(i)(4)) + c_kyuseiKeika
                    c_kyuseiKeikaFix = ynnen Mod 9
                Else
                    '陰遁
                    c_Yoton = False
                    m_JJK.m_Yoton = "陰遁"
                    intJJK.boolYoton = False
                    ynnen = CDbl(m_rKyuseiton(i)(4)) - c_kyuseiKeika
                    c_kyuseiKeikaFix = ynnen Mod 9
                    If c_kyuseiKeikaFix < 0 Then c_kyuseiKeikaFix = c_kyuseiKeikaFix + 9
                End If
                Exit For
            End If
        Next

        '日九星
        intKyuseiD = c_kyuseiKeikaFix

        m_JJK.m_KyuseiD = c_KyuseiArry(intKyuseiD)
        intJJK.intKyuseiD = intKyuseiD


        '時九星
        Dim c_Huzoku As Double
        Dim c_HuzokuS As Double

        ' Hour branch 0 is counted as 12, and day branch Mod 3 with 0 read as 3 picks one of three
        ' bases. Example: intJnD 7 and intJnH 1 give 1 in the first branch and 10 − 0 − 1 = 9, Mod
        ' 9 = 0, in the other.
        c_HuzokuS = intJnH
        If intJnH = 0 Then c_HuzokuS = 12
        c_Huzoku = (intJnD Mod 3)
        If c_Huzoku = 0 Then c_Huzoku = 3
        If c_Yoton Then
            c_Huzoku = (c_Huzoku - 1) * 3 + (c_HuzokuS)
            c_Huzoku = c_Huzoku Mod 9
        Else
            c_Huzoku = 10 - (c_Huzoku - 1) * 3 - c_HuzokuS
            c_Huzoku = c_Huzoku Mod 9
            If c_Huzoku < 0 Then c_Huzoku = c_Huzoku + 9
        End If
        intKyuseiH = (c_Huzoku)
        m_JJK.m_KyuseiH = c_KyuseiArry(intKyuseiH)
        intJJK.intKyuseiH = intKyuseiH


    End Sub

End Class
' -----------------------------
Public Class clsCToJulian
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Returns the Julian day by the common month-shift method. Example: 2000-01-01 12:00 gives
    ''' lyear 1999, lmonth 13, lshort −13, lf 730134, lut 1.5, and a month term of 428, which sums
    ''' to 2451545.0.
    ''' </summary>
    Public Function JulianDay(ByVal p_Year As Integer, ByVal p_Month As Integer, ByVal p_Day As Integer, _
                     ByVal p_Hour As Integer, ByVal p_Min As Integer, _
                     ByVal p_Sec As Double) As Double

        Dim lyear As Double
        Dim lmonth As Double
        Dim d As Double     'ユリウス日（結果）
        Dim bolGreg As Boolean = False 'グレゴリオ暦か？
        Dim bolDtErrFlg As Boolean = False

        '入力値エラーチェック

        If p_Month < 1 Or p_Month > 12 Then bolDtErrFlg = True
        If p_Day < 1 Or p_Day > 31 Then bolDtErrFlg = True
        If p_Hour < 0 Or p_Hour > 24 Then bolDtErrFlg = True
        If p_Min < 0 Or p_Min > 60 Then bolDtErrFlg = True
        If p_Sec < 0 Or p_Sec > 60 Then bolDtErrFlg = True
        If p_Year < -4712 Then bolDtErrFlg = True

        If p_Year = -4712 Then
            If p_Month = 1 Then
                If p_Day = 1 Then
                    If p_Hour < 12 Then bolDtErrFlg = True
                End If
            End If
        End If

        ' After the message the calculation still continues and a value is returned.
        If bolDtErrFlg Then
            MessageBox.Show("Date should be valid, and -4712.1.1.12.00.00 or more_csCToJulian", _
            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


        '通常のユリウス日
        '１月(lmonth=13)・２月(lmonth=14)

        If p_Month > 2 Then
            lyear = p_Year
            lmonth = p_Month
        Else
            lyear = p_Year - 1
            lmonth = p_Month + 12
        End If

        'ここでグレゴリオ暦に対応するか：1582年10月15日より後か否か？
        '1582年10月4日及び以前、か否か？
        If p_Year > 1582 Then bolGreg = True
        If p_Year = 1582 Then
            If p_Month > 10 Then bolGreg = True
            If p_Month = 10 Then
                If p_Day >= 15 Then bolGreg = True
            End If
        End If

        '閏年調節の補正項（他には計算なし）を加算している
        Dim llong As Double
        Dim lshort As Double

        If bolGreg Then
            ' Century correction: 2 minus the century plus a quarter of the century, both
            ' truncated. For lyear 1999: 2 − 19 + 4 = −13.
            llong = Fix(lyear / 100)
            lshort = 2 - llong + Fix(llong / 4)
        Else
            lshort = 0
        End If

        Dim lf As Double
        ' For non-positive years, subtracting 0.75 makes Fix land on the lower whole day. lyear −1
        ' gives −366 here, where Fix(−365.25) alone would give −365.
        If lyear > 0 Then
            lf = Fix(365.25 * lyear)
        Else
            lf = Fix(365.25 * lyear - 0.75)
        End If

        'UT（世界時）による１日の内日時分秒の時を加算している
        Dim lut As Double
        ' Hour, minute and second become a fraction of the day. 12:00 adds 0.5, so day 1 at noon
        ' gives 1.5.
        lut = p_Day + (p_Hour + (p_Min + (p_Sec) / 60) / 60) / 24

        d = 1720994.5 + Fix(30.6001 * (lmonth + 1)) _
         + lshort + lf + lut
        JulianDay = d
    End Function

End Class
