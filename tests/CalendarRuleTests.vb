' 暦データと計算クラス（clsCalendarMtrl_KKp・clsTenpouRekiFrCSV）の規則
Public Class CalendarRuleTests

    ''' <summary>
    ''' Each call builds a new calendar from the form's loaded tables, so no result carries over
    ''' between calls; only the reuse check below calls calcCal twice on one object.
    ''' </summary>
    Private Shared Function Calc(f As Form1, y As Integer, m As Integer, d As Integer, h As Integer, mi As Integer) As clsCalendarMtrl_KKp
        Dim cal As clsCalendarMtrl_KKp = NewCalendar(f)
        cal.calcCal(y, m, d, h, mi)
        Return cal
    End Function

    ''' <summary>
    ''' The two times are one minute apart around the spring entry of 2024-02-04 17:27, so 17:26
    ''' must still give the old year's stem, branch and star, and 17:27 the new ones.
    ''' </summary>
    <Fact()>
    Public Sub YearPillarAndStarChangeAtRisshunMinute()
        Using f As Form1 = ShowForm1()
            Dim before As Form1.m_JJK = Calc(f, 2024, 2, 4, 17, 26).c_JJK
            Dim after As Form1.m_JJK = Calc(f, 2024, 2, 4, 17, 27).c_JJK
            Assert.Equal("癸卯四緑", before.m_JkY & before.m_JnY & before.m_KyuseiY)
            Assert.Equal("甲辰三碧", after.m_JkY & after.m_JnY & after.m_KyuseiY)
            ' 同じオブジェクトで立春前・節入前の日のあとに計算しても、前の呼び出しのフラグが残らない
            Dim cal As clsCalendarMtrl_KKp = Calc(f, 2024, 1, 3, 12, 0)
            ' January 3 lies before both the year change and that month's entry, so this second
            ' call on the same object checks that those earlier states are recomputed for March 10
            ' and not kept.
            cal.calcCal(2024, 3, 10, 12, 0)
            Assert.Equal("甲辰三碧丁卯四緑", cal.c_JJK.m_JkY & cal.c_JJK.m_JnY & cal.c_JJK.m_KyuseiY & cal.c_JJK.m_JkM & cal.c_JJK.m_JnM & cal.c_JJK.m_KyuseiM)
        End Using
    End Sub

    ''' <summary>
    ''' The month pillar and month star change at the entry minute; c_Setsu then names the entry in
    ''' force and c_Jisetsu names the following one.
    ''' </summary>
    <Fact()>
    Public Sub MonthPillarChangesAtSetsu()
        Using f As Form1 = ShowForm1()
            ' 啓蟄 2024-03-05 11:23
            Dim before As Form1.m_JJK = Calc(f, 2024, 3, 5, 11, 22).c_JJK
            Dim after As clsCalendarMtrl_KKp = Calc(f, 2024, 3, 5, 11, 23)
            Assert.Equal("丙寅五黄", before.m_JkM & before.m_JnM & before.m_KyuseiM)
            Assert.Equal("丁卯四緑", after.c_JJK.m_JkM & after.c_JJK.m_JnM & after.c_JJK.m_KyuseiM)
            Assert.Equal("啓蟄", after.c_Setsu.m_Simbol)
            Assert.Equal("清明", after.c_Jisetsu.m_Simbol)
            ' 1月の小寒前は前年12月の子月
            Dim jan As Form1.m_JJK = Calc(f, 2024, 1, 3, 12, 0).c_JJK
            ' Only the month stem and branch are compared here; the month star is not checked for
            ' this date.
            Assert.Equal("甲子", jan.m_JkM & jan.m_JnM)
            ' 節気表の最終行（2031-12-07 大雪）より後は、次節をブランクにして計算する
            Dim last As clsCalendarMtrl_KKp = Calc(f, 2031, 12, 20, 12, 0)
            ' Past the last row, the current entry is still that last row, and the next entry's
            ' symbol is the dash placeholder.
            Assert.Equal("大雪", last.c_Setsu.m_Simbol)
            Assert.Equal("ー", last.c_Jisetsu.m_Simbol)
        End Using
    End Sub

    <Fact()>
    Public Sub DayKanshi()
        Using f As Form1 = ShowForm1()
            ' At noon on 2000-01-01 the day stem and branch must join to 戊午.
            Dim d As Form1.m_JJK = Calc(f, 2000, 1, 1, 12, 0).c_JJK
            Assert.Equal("戊午", d.m_JkD & d.m_JnD)
        End Using
    End Sub

    ' 遁の開始日とその前日は同じ星。月の一覧（月末から遡る計算）が日ごとの計算と一致する
    <Fact()>
    Public Sub DayStarOnTonStartAndDayWalk()
        Using f As Form1 = ShowForm1()
            ' On 2008-12-20 m_Yoton switches to 陽遁, yet the day star equals the star of the day
            ' before under 陰遁; 2024-06-29 checks the same rule in the yin direction.
            Dim start As Form1.m_JJK = Calc(f, 2008, 12, 20, 12, 0).c_JJK
            Dim dayBefore As Form1.m_JJK = Calc(f, 2008, 12, 19, 12, 0).c_JJK
            Assert.Equal("陽遁七赤", start.m_Yoton & start.m_KyuseiD)
            Assert.Equal("陰遁七赤", dayBefore.m_Yoton & dayBefore.m_KyuseiD)
            Dim yinStart As Form1.m_JJK = Calc(f, 2024, 6, 29, 12, 0).c_JJK
            Assert.Equal("陰遁九紫", yinStart.m_Yoton & yinStart.m_KyuseiD)
            Assert.Equal("九紫", Calc(f, 2024, 6, 28, 12, 0).c_JJK.m_KyuseiD)

            ' For each month, the list that ChooseYearMonth builds is compared day by day with a
            ' separate calcCal; button KSK_B is day minus one, so day 1 is KSK_B00, and fields 1
            ' and 2 of its space-split text are stem-branch and star.
            For Each ym As Integer() In {New Integer() {2008, 12}, New Integer() {2024, 6}}
                ChooseYearMonth(f, ym(0), ym(1))
                For d As Integer = 1 To Date.DaysInMonth(ym(0), ym(1))
                    Dim c As Form1.m_JJK = Calc(f, ym(0), ym(1), d, 12, 0).c_JJK
                    Dim cells() As String = Ctl(f, "KSK_B" & (d - 1).ToString("00")).Text.Split(" "c)
                    Assert.Equal(c.m_JkD & c.m_JnD & " " & c.m_KyuseiD, cells(1) & " " & cells(2))
                Next
            Next
        End Using
    End Sub

    <Fact()>
    Public Sub DoyouSymbols()
        Using f As Form1 = ShowForm1()
            ' 2024-07-25 falls inside summer doyou, and the returned YMDHM holds that period's
            ' start, 2024-07-19 13:17, not the queried date.
            Dim inDoyou As Form1.YMDHM = Calc(f, 2024, 7, 25, 12, 0).c_Doyou
            Assert.Equal("夏土用", inDoyou.m_Simbol)
            Assert.Equal(New Date(2024, 7, 19, 13, 17, 0), New Date(inDoyou.m_Year, inDoyou.m_Month, inDoyou.m_Day, inDoyou.m_Hour, inDoyou.m_Min, 0))
            ' August 10 lies outside any doyou period, so the symbol is the dash placeholder.
            Assert.Equal("ー", Calc(f, 2024, 8, 10, 12, 0).c_Doyou.m_Simbol)
            Assert.Equal("冬土用", Calc(f, 2025, 1, 20, 12, 0).c_Doyou.m_Simbol)
            ' 節入が立秋の月は月初の土用を表示する
            ChooseYearMonth(f, 2024, 8)
            ' For August 2024, whose entry is 立秋, the label shows the doyou that began in July.
            Assert.Equal("土用：2024年 07月 19日 13時 17分 ～立秋前迄", Ctl(f, "KSK_L10").Text)
        End Using
    End Sub

    <Fact()>
    Public Sub QrekiDayAndLeapMonth()
        Using f As Form1 = ShowForm1()
            ' The old-calendar class is built directly from the form's table, so no form event is
            ' needed to exercise it.
            Dim q As New clsTenpouRekiFrCSV(Table(f, "csvRecords_rTenpoureki"))
            ' 2023-03-22 is day 1 of the leap second month, while the day before is day 30 of the
            ' ordinary second month.
            q.calcCal(True, False, 2023, 3, 22, 0, 0)
            Assert.Equal({2023, 2, 1}, {q.cQYear, q.cQMonth, q.cQDay})
            Assert.True(q.cQMonthLeap)
            q.calcCal(True, False, 2023, 3, 21, 0, 0)
            Assert.Equal({2023, 2, 30}, {q.cQYear, q.cQMonth, q.cQDay})
            Assert.False(q.cQMonthLeap)
            ' 旧暦表の範囲外（最終行2032-01-12より後、最初の行1898-02-20以前）はエラーを表示し、前の値のまま
            Assert.True(AnswerDialog(f, "OK", Sub() q.calcCal(True, False, 2032, 2, 1, 0, 0)))
            Assert.True(AnswerDialog(f, "OK", Sub() q.calcCal(True, False, 1898, 2, 1, 0, 0)))
            ' The result still equals the March 21 values, which shows that the failed calls left
            ' the fields unchanged.
            Assert.Equal({2023, 2, 30}, {q.cQYear, q.cQMonth, q.cQDay})
            ' 月の一覧でも、月の途中で閏月に替わる（六曜は(月+日) Mod 6）
            ChooseYearMonth(f, 2023, 3)
            ' KSK_B20 is March 21: (2 + 30) Mod 6 = 2 gives 先勝; KSK_B21 is March 22: (2 + 1) Mod 6
            ' = 3 gives 友引.
            Assert.EndsWith("旧02/30先勝", Ctl(f, "KSK_B20").Text)
            Assert.EndsWith("旧閏02/01友引", Ctl(f, "KSK_B21").Text)
        End Using
    End Sub
End Class
