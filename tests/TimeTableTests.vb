' 時刻一覧タブ：時支ボタンと時干・時九星の表
Public Class TimeTableTests

    ''' <summary>
    ''' Collects the yellow-backed controls named strPrefix00 up to intCount minus 1; Ctl throws if
    ''' any name in that range is missing.
    ''' </summary>
    Private Shared Function Marked(f As Form1, strPrefix As String, intCount As Integer) As List(Of Control)
        Dim lst As New List(Of Control)
        For x As Integer = 0 To intCount - 1
            Dim c As Control = Ctl(f, strPrefix & x.ToString("00"))
            If c.BackColor = Color.Yellow Then lst.Add(c)
        Next
        Return lst
    End Function

    <Fact()>
    Public Sub HourClickMarksStemAndStar()
        Using f As Form1 = ShowForm1()
            ChooseYearMonth(f, 2024, 2)
            ClickDay(f, 10)
            f.TabControl1.SelectedTab = f.TabPage2
            Application.DoEvents()
            ' Selecting KSK_H01 first and keeping its marks lets the later checks confirm those
            ' marks return to white once KSK_H07 is chosen.
            CType(Ctl(f, "KSK_H01"), Button).PerformClick()
            Application.DoEvents()
            ' 65 = 5 + 4 × 12 + 11 + 1 covers every stem cell, and 80 = 8 + 5 × 12 + 11 + 1 covers
            ' every star cell.
            Dim oldKan As List(Of Control) = Marked(f, "KSK_K", 65)
            Dim oldKyu As List(Of Control) = Marked(f, "KSK_Q", 80)

            CType(Ctl(f, "KSK_H07"), Button).PerformClick()
            Application.DoEvents()
            Assert.EndsWith("2月10日午刻", f.lbl_KyuDt_1Day.Text)
            ' 最後の欄は「干支 + 九星 + 刻」
            Dim strH As String = f.lbl_KyuDt_2Kanshikyusei.Text.Split(" "c)(3)
            Assert.Equal("午", strH.Substring(1, 1))
            Dim kan As List(Of Control) = Marked(f, "KSK_K", 65)
            Dim kyu As List(Of Control) = Marked(f, "KSK_Q", 80)
            ' Exactly two cells are yellow in each table: first the row header, then the stem or
            ' star cell for the hour.
            Assert.Equal({"甲己", strH.Substring(0, 1)}, kan.Select(Function(c) c.Text).ToArray())
            Assert.Equal({"辰戌丑未", strH.Substring(2, 2)}, kyu.Select(Function(c) c.Text).ToArray())
            Assert.Equal(Color.Yellow, Ctl(f, "KSK_H07").BackColor)
            Assert.Equal(Color.White, Ctl(f, "KSK_H01").BackColor)
            ' Index 1 of the earlier lists is the cell marked for KSK_H01, which must now be
            ' white.
            Assert.Equal(Color.White, oldKan(1).BackColor)
            Assert.Equal(Color.White, oldKyu(1).BackColor)
        End Using
    End Sub

    ' 表の各欄は、日干の組（0～4）と時支の交わる欄 5 + 組*12 + 時支
    <Fact()>
    Public Sub HourStemTableMatchesCalc()
        Using f As Form1 = ShowForm1()
            Dim cal As clsCalendarMtrl_KKp = NewCalendar(f)
            For d As Integer = 1 To 10
                ' Twelve even hours at :30, over ten days, exercise every day-group row.
                For h As Integer = 0 To 22 Step 2
                    cal.calcCal(2024, 2, d, h, 30)
                    ' The group is (intJkD + 4) Mod 5, so with intJkD = 3 and intJnH = 6 the cell
                    ' is 5 + 2 × 12 + 6 = 35, which is KSK_K35.
                    Dim intKumi As Integer = (cal.cintJJK.intJkD + 4) Mod 5
                    Assert.Equal(cal.c_JJK.m_JkH, Ctl(f, "KSK_K" & (5 + intKumi * 12 + cal.cintJJK.intJnH).ToString("00")).Text)
                Next
            Next
        End Using
    End Sub

    ' 各欄は、遁（陽0・陰1）*3 + 日支の組（0～2）と時支の交わる欄 8 + 列*12 + 時支
    <Fact()>
    Public Sub HourStarTableMatchesCalcForBothTon()
        Using f As Form1 = ShowForm1()
            Dim cal As clsCalendarMtrl_KKp = NewCalendar(f)
            For Each dt As Date In {New Date(2024, 3, 1), New Date(2024, 9, 1)}
                For d As Integer = 0 To 2
                    For h As Integer = 0 To 22 Step 2
                        cal.calcCal(dt.Year, dt.Month, dt.Day + d, h, 30)
                        ' Yin adds 3 rows, so with intJnD = 4, yin and intJnH = 5 the row is (6
                        ' Mod 3) + 3 = 3 and the cell is 8 + 36 + 5 = 49, which is KSK_Q49.
                        Dim intRetsu As Integer = (cal.cintJJK.intJnD + 2) Mod 3 + If(cal.cintJJK.boolYoton, 0, 3)
                        Assert.Equal(cal.c_JJK.m_KyuseiH, Ctl(f, "KSK_Q" & (8 + intRetsu * 12 + cal.cintJJK.intJnH).ToString("00")).Text)
                    Next
                Next
                ' This checks only the last date calculated (day 3): March must be yang and
                ' September yin, so both row halves are covered.
                Assert.Equal(dt.Month = 3, cal.cintJJK.boolYoton)
            Next
        End Using
    End Sub
End Class
