' Fills the form's month view for currentTime. It shows era-year headers, the year, month, day and
' hour stem-branch and nine-star values, the previous year and month, the solar-term, 土用 and 遁
' dates, and one button per day with weekday, stem-branch, nine-star, lunar date and six-day sign.
' KSKtableLabel_Exp builds all of this from three calendar objects: one at currentTime, one at
' noon on the month's last day, and a lunar calendar. It fills the day buttons backward from the
' last day, stepping each cycle down by one. It then calls KSKtableLabelTm_Exp to mark the hour
' table for the current day and hour, and then KSKZu. The era radio buttons and the year and month
' lists only change currentTime through YearOrMonthChangeCurretTimeset, then call
' KSKtableLabel_Exp again; selection indexes kept in form fields let each redraw repaint the
' previous highlights first.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads currentTime and the CSV tables and writes labels, day buttons and form fields
    ''' (Current_KanShiKyusei, intMend_KanShiKyusei, the lunar fields, TonStartDay, Mendday, the
    ''' selected button indexes) that other code reads. An exception inside the Try shows error 7
    ''' and leaves the view partly updated.
    ''' </summary>
    Private Sub KSKtableLabel_Exp()
        Dim dt_Spring, dt_Setsu As Date
        Dim c_Spring, c_Setsu, c_Jisetsu, c_Chuuki, c_Doyou As YMDHM
        Dim flgSetsu As Boolean
        Dim Mend_KanShiKyusei As m_JJK
        Dim strQMonthLeap As String
        Dim strRokuyou As String
        Dim strTon As String
        Dim dt_Mend As Date

        Cursor.Current = Cursors.WaitCursor
        Try
            flgSetsu = False

            '***** 表示基準時の年の和暦を取得する
            Dim intI As Integer
            ' This assumes one row per year in csvRecords_rSeirekitaiou, starting at the year in
            ' row 0. A year before that row gives a negative index, and the exception is caught by
            ' the Catch at the end of this Sub.
            intI = currentTime.Year - Integer.Parse(csvRecords_rSeirekitaiou(0)(0))
            ' Column 1 of the matched row is the era-year text shown in brackets.
            currentWareki = csvRecords_rSeirekitaiou(intI)(1)
            ' fnHourtoKoku turns the hour into an index into c_JnArry, giving the hour's branch
            ' name before 刻.
            lbl_KyuDt_1Day.Text = currentTime.Year.ToString & "(" & currentWareki & ")" & "年" & currentTime.Month.ToString & "月" & currentTime.Day.ToString & "日" _
                & c_JnArry(fnHourtoKoku(currentTime)) & "刻"
            lbl_KyuDt_2Day.Text = currentTime.Year.ToString & "(" & currentWareki & ")" & "年" & currentTime.Month.ToString & "月" & currentTime.Day.ToString & "日" _
                & c_JnArry(fnHourtoKoku(currentTime)) & "刻"
            '********** 表示時間の干支を求める

            currentCalendarMtrl = New clsCalendarMtrl_KKp _
                (csvRecords_rSetsuki, csvRecords_rChuuki, csvRecords_rDoyou, csvRecords_rKyuseiton)
            ' The values at the exact current time feed the four-pillar labels and
            ' KSKtableLabelTm_Exp; the month-end object below feeds everything else.
            currentCalendarMtrl.calcCal(currentTime.Year, currentTime.Month, currentTime.Day, currentTime.Hour, currentTime.Minute)
            Current_KanShiKyusei = currentCalendarMtrl.c_JJK
            intCurrent_KanShiKyusei = currentCalendarMtrl.cintJJK
            lbl_KyuDt_1Kanshikyusei.Text = Current_KanShiKyusei.m_JkY & Current_KanShiKyusei.m_JnY & Current_KanShiKyusei.m_KyuseiY & "年 " _
                & Current_KanShiKyusei.m_JkM & Current_KanShiKyusei.m_JnM & Current_KanShiKyusei.m_KyuseiM & "月 " _
                & Current_KanShiKyusei.m_JkD & Current_KanShiKyusei.m_JnD & Current_KanShiKyusei.m_KyuseiD & "日 " _
                & Current_KanShiKyusei.m_JkH & Current_KanShiKyusei.m_JnH & Current_KanShiKyusei.m_KyuseiH & "刻"
            lbl_KyuDt_2Kanshikyusei.Text = Current_KanShiKyusei.m_JkY & Current_KanShiKyusei.m_JnY & Current_KanShiKyusei.m_KyuseiY & "年 " _
                & Current_KanShiKyusei.m_JkM & Current_KanShiKyusei.m_JnM & Current_KanShiKyusei.m_KyuseiM & "月 " _
                & Current_KanShiKyusei.m_JkD & Current_KanShiKyusei.m_JnD & Current_KanShiKyusei.m_KyuseiD & "日 " _
                & Current_KanShiKyusei.m_JkH & Current_KanShiKyusei.m_JnH & Current_KanShiKyusei.m_KyuseiH & "刻"
            '********** メンドウな計算; 月末値を求める

            dt_Mend = New Date(currentTime.Year, currentTime.Month, 1, currentTime.Hour, currentTime.Minute, 0) 'この月の最初
            dt_Mend = dt_Mend.AddMonths(1) '翌月の最初
            dt_Mend = dt_Mend.AddDays(-1) 'この月の最後

            MendCalendarMtrl = New clsCalendarMtrl_KKp _
                (csvRecords_rSetsuki, csvRecords_rChuuki, csvRecords_rDoyou, csvRecords_rKyuseiton)
            ' The code treats the 節入, 中節, 次節 and month pillar from this month-end call as
            ' belonging to the shown month; c_Setsu.m_Day - 1 is later used as a day-button index.
            MendCalendarMtrl.calcCal(dt_Mend.Year, dt_Mend.Month, dt_Mend.Day, 12, 0)

            c_Spring = MendCalendarMtrl.c_Spring
            c_Setsu = MendCalendarMtrl.c_Setsu
            c_Jisetsu = MendCalendarMtrl.c_Jisetsu
            c_Chuuki = MendCalendarMtrl.c_Chuuki
            c_Doyou = MendCalendarMtrl.c_Doyou
            dt_Spring = MendCalendarMtrl.dt_Spring
            dt_Setsu = MendCalendarMtrl.dt_Setsu
            Mend_KanShiKyusei = MendCalendarMtrl.c_JJK
            intMend_KanShiKyusei = MendCalendarMtrl.cintJJK

            currentQreki = New clsTenpouRekiFrCSV(csvRecords_rTenpoureki)
            ' The lunar date is taken at 0:00 of the month end, unlike the noon used for MendCalendarMtrl.
            currentQreki.calcCal(HIop, False, dt_Mend.Year, dt_Mend.Month, dt_Mend.Day, 0, 0)
            ' These lunar values belong to the month's last day and are the starting point that
            ' the day-button loop steps backward.
            intQYear = currentQreki.cQYear
            QMonthLeap = currentQreki.cQMonthLeap
            intQMonth = currentQreki.cQMonth
            intQDay = currentQreki.cQDay

            If QMonthLeap = True Then
                strQMonthLeap = "閏"
            Else
                strQMonthLeap = ""
            End If
            ' The six-day sign index is (lunar month + lunar day) Mod 6, e.g. month 3, day 5 gives
            ' 2. It is worked out again for every row in the fill loop below.
            strRokuyou = c_RokuyouArry((intQMonth + intQDay) Mod 6)

            '********** 前年、前月を求める、上段の文字色を変える; 前年値
            intI = currentTime.Year - Integer.Parse(csvRecords_rSeirekitaiou(0)(0))
            currentWareki = csvRecords_rSeirekitaiou(intI)(1)
            KSKtableLabel(2).Text = currentTime.Year.ToString & "(" & currentWareki & ")" & "年"
            KSKtableLabel(2).BackColor = Color.Yellow
            Dim intJkY, intJnY, intKyuseiY As Integer

            ' Year pillar indexes from the month end: stem 0-9, branch 0-11, nine-star 0-8,
            ' matching c_JkArry, c_JnArry and c_KyuseiArry.
            intJkY = intMend_KanShiKyusei.intJkY
            intJnY = intMend_KanShiKyusei.intJnY
            intKyuseiY = intMend_KanShiKyusei.intKyuseiY

            '*****  前年値を求める Start
            Dim intFY_JkY, intFY_JnY, intFY_KyuseiY As Integer
            ' In January the month-end year values are taken as the previous year's, and the shown
            ' year is one step on. Example: stem 9, branch 11, star 0 become stem 0, branch 0,
            ' star 8 for label 4.
            If currentTime.Month = 1 Then
                intFY_JkY = intJkY : intFY_JnY = intJnY : intFY_KyuseiY = intKyuseiY

                intJkY = intJkY + 1 : If intJkY > 9 Then intJkY = intJkY - 10
                intJnY = intJnY + 1 : If intJnY > 11 Then intJnY = intJnY - 12
                intKyuseiY = intKyuseiY - 1 : If intKyuseiY < 0 Then intKyuseiY = intKyuseiY + 9
            Else
                ' Stepping back one year lowers stem and branch by one and raises the nine-star by
                ' one, each wrapping. Example: stem 0, branch 0, star 8 give 9, 11, 0.
                intFY_JkY = intJkY - 1 : If intFY_JkY < 0 Then intFY_JkY = intFY_JkY + 10 ' 前年値を求める
                intFY_JnY = intJnY - 1 : If intFY_JnY < 0 Then intFY_JnY = intFY_JnY + 12 ' 前年値を求める
                intFY_KyuseiY = intKyuseiY + 1 : If intFY_KyuseiY > 8 Then intFY_KyuseiY = intFY_KyuseiY - 9

            End If
            '*****  前年値を求める End

            KSKtableLabel(4).Text = c_JkArry(intJkY) & c_JnArry(intJnY) & " " & c_KyuseiArry(intKyuseiY) & " 年"
            KSKtableLabel(0).Text = "前年：" & c_JkArry(intFY_JkY) & c_JnArry(intFY_JnY) & " " & c_KyuseiArry(intFY_KyuseiY) & " 年"

            '********** 前年、前月を求める、上段の文字色を変える; 前月値

            KSKtableLabel(3).Text = currentTime.Month.ToString("00") & "月"
            KSKtableLabel(3).BackColor = Color.Yellow

            '*****  前月値を求める Start
            Dim intFM_JkM, intFM_JnM, intFM_KyuseiM As Integer

            ' Label 5 uses the ready-made month strings of the month-end pillar; label 1 below is
            ' built from its indexes.
            KSKtableLabel(5).Text = Mend_KanShiKyusei.m_JkM & Mend_KanShiKyusei.m_JnM & " " & Mend_KanShiKyusei.m_KyuseiM & " 月"
            ' Previous month by the same rule as the year: stem -1 mod 10, branch -1 mod 12,
            ' nine-star +1 mod 9. Example: stem 0 gives 9, branch 0 gives 11, star 8 gives 0.
            intFM_JkM = intMend_KanShiKyusei.intJkM : intFM_JkM = intFM_JkM - 1 : If intFM_JkM < 0 Then intFM_JkM = intFM_JkM + 10 '前月を求める
            intFM_JnM = intMend_KanShiKyusei.intJnM : intFM_JnM = intFM_JnM - 1 : If intFM_JnM < 0 Then intFM_JnM = intFM_JnM + 12 '前月を求める
            intFM_KyuseiM = intMend_KanShiKyusei.intKyuseiM : intFM_KyuseiM = intFM_KyuseiM + 1 : If intFM_KyuseiM > 8 Then intFM_KyuseiM = intFM_KyuseiM - 9 '前月を求める

            '*****  前月値を求める End

            KSKtableLabel(1).Text = "前月：" & c_JkArry(intFM_JkM) & c_JnArry(intFM_JnM) & " " & c_KyuseiArry(intFM_KyuseiM) & " 月"


            '********** 節入、中節、次節、立春を求める
            KSKtableLabel(6).Text = "節入・" & c_Setsu.m_Simbol & "：" & c_Setsu.m_Year.ToString("0000") & "年 " _
                & c_Setsu.m_Month.ToString("00") & "月 " _
                & c_Setsu.m_Day.ToString("00") & "日 " _
                & c_Setsu.m_Hour.ToString("00") & "時 " _
                & c_Setsu.m_Min.ToString("00") & "分 "
            KSKtableLabel(6).BackColor = Color.Violet
            KSKtableLabel(7).Text = "中節・" & c_Chuuki.m_Simbol & "：" & c_Chuuki.m_Year.ToString("0000") & "年 " _
                & c_Chuuki.m_Month.ToString("00") & "月 " _
                & c_Chuuki.m_Day.ToString("00") & "日 " _
                & c_Chuuki.m_Hour.ToString("00") & "時 " _
                & c_Chuuki.m_Min.ToString("00") & "分 "
            KSKtableLabel(8).Text = "次節・" & c_Jisetsu.m_Simbol & "：" & c_Jisetsu.m_Year.ToString("0000") & "年 " _
                & c_Jisetsu.m_Month.ToString("00") & "月 " _
                & c_Jisetsu.m_Day.ToString("00") & "日 " _
                & c_Jisetsu.m_Hour.ToString("00") & "時 " _
                & c_Jisetsu.m_Min.ToString("00") & "分 "
            ' c_Spring is the 立春 returned by the month-end call; its dt_Spring form decides the
            ' year highlight near the end of this Sub.
            KSKtableLabel(9).Text = "立春：" & c_Spring.m_Year.ToString("0000") & "年 " _
                & c_Spring.m_Month.ToString("00") & "月 " _
                & c_Spring.m_Day.ToString("00") & "日 " _
                & c_Spring.m_Hour.ToString("00") & "時 " _
                & c_Spring.m_Min.ToString("00") & "分 "
            '********** 立春、立夏、立秋、立冬start
            If c_Setsu.m_Simbol = "立夏" Or c_Setsu.m_Simbol = "立秋" Or c_Setsu.m_Simbol = "立冬" Or c_Setsu.m_Simbol = "立春" Then
                ' When the month's 節入 is one of the four 立 terms, label 10 is skipped here. It is
                ' filled in the 土用表示 step below from day 1 of the month instead of the month end.
                flgSetsu = True
            End If


            '********** 土用入り start
            If flgSetsu = False Then ' 立春、立夏、立秋、立冬ではない start
                '***************
                If c_Doyou.m_Simbol = "夏土用" Then
                    ' The text after the date names the 立 term that ends this 土用; any other symbol
                    ' in c_Doyou shows ー.
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立秋前迄"

                ElseIf c_Doyou.m_Simbol = "秋土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立冬前迄"

                ElseIf c_Doyou.m_Simbol = "冬土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立春前迄"

                ElseIf c_Doyou.m_Simbol = "春土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立夏前迄"
                Else
                    KSKtableLabel(10).Text = "ー"
                End If
            Else
            End If  ' 立春、立夏、立秋、立冬ではない End
            ' boolYoton and the start date come from the month-end call, so label 11 shows the 遁
            ' in force on the last day and when it began, which may be in an earlier month.
            If intMend_KanShiKyusei.boolYoton = True Then
                strTon = "陽遁"
                KSKtableLabel(11).Text = strTon & "：" & intMend_KanShiKyusei.intTonStartY.ToString("0000") & "年 " _
                & intMend_KanShiKyusei.intTonStartM.ToString("00") & "月 " _
                & intMend_KanShiKyusei.intTonStartD.ToString("00") & "日 開始"

            Else
                strTon = "陰遁"
                KSKtableLabel(11).Text = strTon & "：" & intMend_KanShiKyusei.intTonStartY.ToString("0000") & "年 " _
                & intMend_KanShiKyusei.intTonStartM.ToString("00") & "月 " _
                & intMend_KanShiKyusei.intTonStartD.ToString("00") & "日 開始"

            End If

            ' Mendday keeps the month's last day in a form field; the loops here work on the local
            ' iMendday.
            Mendday = dt_Mend.Day

            Dim iMendday As Integer
            Dim intR_Mendday As Integer
            Dim intWeek As Integer
            Dim intJkD As Integer
            Dim intJnD As Integer
            Dim intKyuseiD As Integer

            iMendday = dt_Mend.Day

            ' intR_Mendday is the number of days the month falls short of 31. The lowest index
            ' cleared here is written again by the fill loop below, so only the buttons past the
            ' month end stay empty.
            intR_Mendday = 31 - dt_Mend.Day
            ' Example: in a 30-day month intR_Mendday is 1, so this clears MAXLblButton and
            ' MAXLblButton-1, and the fill loop then starts writing at MAXLblButton-1.
            For intTE As Integer = MAXLblButton To MAXLblButton - intR_Mendday Step -1
                KSKtableLblButton(intTE).Text = ""
            Next
            ' Weekday (0-6 into c_JstrWeekArry), day stem, branch and nine-star of the month's
            ' last day, the first button written.
            intWeek = intMend_KanShiKyusei.intWeek
            intJkD = intMend_KanShiKyusei.intJkD
            intJnD = intMend_KanShiKyusei.intJnD
            intKyuseiD = intMend_KanShiKyusei.intKyuseiD


            ' TonStartDay marks a 遁 change inside the shown month. -99 means there is none: the
            ' start lies in another month, or it is day 1, so every shown day already runs in the
            ' current 遁.
            If intMend_KanShiKyusei.intTonStartY = currentTime.Year And _
                    intMend_KanShiKyusei.intTonStartM = currentTime.Month Then
                TonStartDay = intMend_KanShiKyusei.intTonStartD
                If TonStartDay = 1 Then
                    TonStartDay = -99
                End If
            Else
                TonStartDay = -99
            End If

            ' Button intI receives day iMendday, walking from the last day down. Index equals day
            ' - 1, as the selection code below assumes, when MAXLblButton is 30.
            For intI = MAXLblButton - intR_Mendday To 0 Step -1
                KSKtableLblButton(intI).Text = currentTime.Month.ToString("00") & "/" & iMendday.ToString("00") _
                    & "(" & c_JstrWeekArry(intWeek) & ") " & c_JkArry(intJkD) & c_JnArry(intJnD) & " " _
                    & c_KyuseiArry(intKyuseiD) & " 旧" & strQMonthLeap & intQMonth.ToString("00") & "/" & intQDay.ToString("00") & strRokuyou

                ' After a button is written, every counter moves to the previous day, so the
                ' values in hand always belong to iMendday.
                iMendday = iMendday - 1

                ' Going back a day lowers weekday mod 7, stem mod 10 and branch mod 12.
                intWeek = intWeek - 1 : If intWeek < 0 Then intWeek = intWeek + 7
                intJkD = intJkD - 1 : If intJkD < 0 Then intJkD = intJkD + 10
                intJnD = intJnD - 1 : If intJnD < 0 Then intJnD = intJnD + 12
                ' Going back a day lowers the nine-star in 陽遁 and raises it in 陰遁. This applies to
                ' the whole month when there is no switch, and to days on or after TonStartDay.
                ' Example with a 陽遁 start on day 10 and star k: day 9 repeats k, day 8 gets k+1,
                ' day 7 k+2, since earlier days step in the other 遁's direction.
                If TonStartDay < 0 Then
                    If intMend_KanShiKyusei.boolYoton = True Then
                        intKyuseiD = intKyuseiD - 1 : If intKyuseiD < 0 Then intKyuseiD = intKyuseiD + 9
                    Else
                        intKyuseiD = intKyuseiD + 1 : If intKyuseiD > 8 Then intKyuseiD = intKyuseiD - 9
                    End If
                ElseIf TonStartDay <= iMendday Then
                    If intMend_KanShiKyusei.boolYoton = True Then
                        intKyuseiD = intKyuseiD - 1 : If intKyuseiD < 0 Then intKyuseiD = intKyuseiD + 9
                    Else
                        intKyuseiD = intKyuseiD + 1 : If intKyuseiD > 8 Then intKyuseiD = intKyuseiD - 9
                    End If
                ElseIf TonStartDay - 1 = iMendday Then
                    intKyuseiD = intKyuseiD
                Else
                    If intMend_KanShiKyusei.boolYoton = True Then
                        intKyuseiD = intKyuseiD + 1 : If intKyuseiD > 8 Then intKyuseiD = intKyuseiD - 9
                    Else
                        intKyuseiD = intKyuseiD - 1 : If intKyuseiD < 0 Then intKyuseiD = intKyuseiD + 9
                    End If
                End If
                ' A lunar day below 1 means a new lunar month was crossed, so month, day and leap
                ' flag are read again for day iMendday. iMendday > 0 skips the read once day 1 has
                ' been written. Example: lunar day 1 on the 5th makes intQDay 0 after the 5th is
                ' written, and the 4th is looked up.
                intQDay = intQDay - 1
                If intQDay < 1 Then
                    If iMendday > 0 Then
                        currentQreki = New clsTenpouRekiFrCSV(csvRecords_rTenpoureki)
                        ' currentTime's year and month are those of dt_Mend, so this reads a day
                        ' of the shown month at 0:00, like the first lunar read.
                        currentQreki.calcCal(HIop, False, currentTime.Year, currentTime.Month, iMendday, 0, 0)
                        intQYear = currentQreki.cQYear
                        QMonthLeap = currentQreki.cQMonthLeap
                        intQMonth = currentQreki.cQMonth
                        intQDay = currentQreki.cQDay

                        If QMonthLeap = True Then
                            strQMonthLeap = "閏"
                        Else
                            strQMonthLeap = ""
                        End If
                    End If
                Else
                End If
                ' Recomputed after any reload so the sign follows the day now in hand.
                strRokuyou = c_RokuyouArry((intQMonth + intQDay) Mod 6)
            Next
            '********** 表示を完了する

            If currentTime < dt_Spring Or currentTime.Month = 1 Then
                ' The previous-year label stays highlighted before 立春 and for the whole of
                ' January. This matches the January case of 前年値.
                KSKtableLabel(0).BackColor = Color.Yellow : KSKtableLabel(4).BackColor = Color.LightGray
            Else
                KSKtableLabel(0).BackColor = Color.LightGray : KSKtableLabel(4).BackColor = Color.Yellow
            End If
            ' Before this month's 節入 the previous month's pillar in label 1 is the one in force,
            ' so it gets the highlight.
            If currentTime < dt_Setsu Then
                KSKtableLabel(1).BackColor = Color.Yellow : KSKtableLabel(5).BackColor = Color.LightGray
            Else
                KSKtableLabel(1).BackColor = Color.LightGray : KSKtableLabel(5).BackColor = Color.Yellow
            End If
            ' The old indexes are repainted white before the new ones are stored. The current day
            ' is painted after the 節入 day, so when both are the same button it ends yellow.
            KSKtableLblButton(LblButtonSelectSetsuIndex).BackColor = Color.White
            KSKtableLblButton(LblButtonSelectIndex).BackColor = Color.White
            LblButtonSelectSetsuIndex = c_Setsu.m_Day - 1
            KSKtableLblButton(LblButtonSelectSetsuIndex).BackColor = Color.Violet
            LblButtonSelectIndex = currentTime.Day - 1
            KSKtableLblButton(LblButtonSelectIndex).BackColor = Color.Yellow
            ' Indexes 0-27 are always shown; from 28 on, a button is hidden when the clearing loop
            ' left it empty.
            For intI = 28 To MAXLblButton
                If KSKtableLblButton(intI).Text = "" Then
                    KSKtableLblButton(intI).Visible = False
                Else
                    KSKtableLblButton(intI).Visible = True
                End If
            Next

            '***** 土用表示
            If flgSetsu = True Then
                ' Here the 土用 is taken from day 1 at noon rather than the month end. This branch
                ' runs only when flgSetsu was set at the 立 check above.
                MfirstCalendarMtrl = New clsCalendarMtrl_KKp _
                    (csvRecords_rSetsuki, csvRecords_rChuuki, csvRecords_rDoyou, csvRecords_rKyuseiton)
                ' Day 1 at noon of the shown month, so label 10 is filled even when the month-end
                ' 節入 is a 立 term.
                MfirstCalendarMtrl.calcCal(currentTime.Year, currentTime.Month, 1, 12, 0)
                c_Doyou = MfirstCalendarMtrl.c_Doyou
                If c_Doyou.m_Simbol = "夏土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立秋前迄"

                ElseIf c_Doyou.m_Simbol = "秋土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立冬前迄"

                ElseIf c_Doyou.m_Simbol = "冬土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立春前迄"

                ElseIf c_Doyou.m_Simbol = "春土用" Then
                    KSKtableLabel(10).Text = "土用：" & c_Doyou.m_Year.ToString("0000") & "年 " _
                        & c_Doyou.m_Month.ToString("00") & "月 " _
                        & c_Doyou.m_Day.ToString("00") & "日 " _
                        & c_Doyou.m_Hour.ToString("00") & "時 " _
                        & c_Doyou.m_Min.ToString("00") & "分 " & "～立夏前迄"
                Else
                    KSKtableLabel(10).Text = "ー"
                End If
            End If

        Catch ex As Exception
            MsgBox("エラーNo.7 KSKtableLabel_Exp()")
        End Try
        ' These calls sit outside the Try, so the hour table and 掛図 are redrawn even when the
        ' month view failed partway.
        Call KSKtableLabelTm_Exp()
        '***** 掛図の表示
        Call KSKZu()

        ' The wait cursor set at the top of this Sub is reset here, after the Try, so an error does not leave it
        ' on.
        Cursor.Current = Cursors.Default
        Exit Sub
    End Sub
    '時刻一覧で、選択中の時支・日干の組・日支の組（遁）と、その交わる時干・時九星の欄を選択表示する
    Private Sub KSKtableLabelTm_Exp()
        Try
            '前の選択を元の色に戻す
            KSKtableLblButtonTm_shi(LblButtonSelectIndexTm_shi).BackColor = Color.White
            KSKtableLblButtonTm_kan(LblButtonSelectIndexTm_kan).BackColor = Color.LightYellow
            KSKtableLblButtonTm_kan(LblButtonSelectIndexTm_kanTgt).BackColor = Color.White
            KSKtableLblButtonTm_kyu(LblButtonSelectIndexTm_kyu).BackColor = Color.LightYellow
            KSKtableLblButtonTm_kyu(LblButtonSelectIndexTm_kyuTgt).BackColor = Color.White

            ' Uses the current-time pillars, not the month-end ones. intKumi is stem Mod 5 with 0
            ' turned into 5, giving 1-5, so stems 0 and 5 share group 5. intRetsu is branch Mod 3
            ' in 1-3, moved to 4-6 in 陰遁.
            Dim intShi As Integer = intCurrent_KanShiKyusei.intJnH
            Dim intKumi As Integer = intCurrent_KanShiKyusei.intJkD Mod 5 : If intKumi = 0 Then intKumi = 5
            Dim intRetsu As Integer = intCurrent_KanShiKyusei.intJnD Mod 3 : If intRetsu = 0 Then intRetsu = 3
            If intCurrent_KanShiKyusei.boolYoton = False Then intRetsu = intRetsu + 3

            LblButtonSelectIndexTm_shi = intShi
            LblButtonSelectIndexTm_kan = intKumi - 1
            ' Kan indexes 0-4 are the group headers and then rows of 12, one per hour branch. Kyu
            ' indexes 2-7 are the column headers and from 8 on rows of 12. Example: stem 7, branch
            ' 4, 陽遁, hour branch 3 give group 2 and column 1, kan target 5+12+3=20, kyu header 2
            ' and target 8+0+3=11; in 陰遁 the column is 4, header 5 and target 47.
            LblButtonSelectIndexTm_kanTgt = 5 + (intKumi - 1) * 12 + intShi
            LblButtonSelectIndexTm_kyu = 2 + intRetsu - 1
            LblButtonSelectIndexTm_kyuTgt = 8 + (intRetsu - 1) * 12 + intShi

            KSKtableLblButtonTm_shi(LblButtonSelectIndexTm_shi).BackColor = Color.Yellow
            KSKtableLblButtonTm_kan(LblButtonSelectIndexTm_kan).BackColor = Color.Yellow
            KSKtableLblButtonTm_kan(LblButtonSelectIndexTm_kanTgt).BackColor = Color.Yellow
            KSKtableLblButtonTm_kyu(LblButtonSelectIndexTm_kyu).BackColor = Color.Yellow
            KSKtableLblButtonTm_kyu(LblButtonSelectIndexTm_kyuTgt).BackColor = Color.Yellow
        Catch ex As Exception
            MsgBox("エラーNo.8 KSKtableLabelTm_Exp()")
        End Try
    End Sub
    ''' <summary>
    ''' Moves the year list to the first entry of this era and selects it, then takes the year from
    ''' the first four characters of the selected entry, keeps the month and redraws. The entry text
    ''' must begin with a four-digit year for Integer.Parse.
    ''' </summary>
    Private Sub rbtn_KyuDt_Meiji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Meiji.Click

        If rbtn_KyuDt_Meiji.Checked = True Then
            LB_KyuDt_input_year.TopIndex = LB_KyuDt_input_year_Sel(0)
            LB_KyuDt_input_year.SelectedIndex = LB_KyuDt_input_year_Sel(0)
        End If
        Call YearOrMonthChangeCurretTimeset(Integer.Parse(LB_KyuDt_input_year.Text.Substring(0, 4)), currentTime.Month)
        Call KSKtableLabel_Exp()

        Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the Meiji handler, using the era's first list index LB_KyuDt_input_year_Sel(1).
    ''' </summary>
    Private Sub rbtn_KyuDt_Taisyou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Taisyou.Click
        If rbtn_KyuDt_Taisyou.Checked = True Then
            LB_KyuDt_input_year.TopIndex = LB_KyuDt_input_year_Sel(1)
            LB_KyuDt_input_year.SelectedIndex = LB_KyuDt_input_year_Sel(1)
        End If
        Call YearOrMonthChangeCurretTimeset(Integer.Parse(LB_KyuDt_input_year.Text.Substring(0, 4)), currentTime.Month)
        Call KSKtableLabel_Exp()

        Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the Meiji handler, using LB_KyuDt_input_year_Sel(2).
    ''' </summary>
    Private Sub rbtn_KyuDt_Shouwa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Shouwa.Click

        If rbtn_KyuDt_Shouwa.Checked = True Then
            LB_KyuDt_input_year.TopIndex = LB_KyuDt_input_year_Sel(2)
            LB_KyuDt_input_year.SelectedIndex = LB_KyuDt_input_year_Sel(2)

        End If
        Call YearOrMonthChangeCurretTimeset(Integer.Parse(LB_KyuDt_input_year.Text.Substring(0, 4)), currentTime.Month)
        Call KSKtableLabel_Exp()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the Meiji handler, using LB_KyuDt_input_year_Sel(3).
    ''' </summary>
    Private Sub rbtn_KyuDt_Heisei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Heisei.Click

        If rbtn_KyuDt_Heisei.Checked = True Then
            LB_KyuDt_input_year.TopIndex = LB_KyuDt_input_year_Sel(3)
            LB_KyuDt_input_year.SelectedIndex = LB_KyuDt_input_year_Sel(3)
        End If
        Call YearOrMonthChangeCurretTimeset(Integer.Parse(LB_KyuDt_input_year.Text.Substring(0, 4)), currentTime.Month)
        Call KSKtableLabel_Exp()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the Meiji handler, using LB_KyuDt_input_year_Sel(4), the last era bound.
    ''' </summary>
    Private Sub rbtn_KyuDt_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Next.Click
        If rbtn_KyuDt_Next.Checked = True Then
            LB_KyuDt_input_year.TopIndex = LB_KyuDt_input_year_Sel(4)
            LB_KyuDt_input_year.SelectedIndex = LB_KyuDt_input_year_Sel(4)

        End If
        Call YearOrMonthChangeCurretTimeset(Integer.Parse(LB_KyuDt_input_year.Text.Substring(0, 4)), currentTime.Month)
        Call KSKtableLabel_Exp()
        Exit Sub
    End Sub
    ''' <summary>
    ''' The hand cursor is set again on every hover and move so it stays while the pointer is over
    ''' the era buttons.
    ''' </summary>
    Private Sub grbx_KyuDt_Jidai_MouseHoverMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Meiji.MouseHover, _
          rbtn_KyuDt_Meiji.MouseMove, rbtn_KyuDt_Heisei.MouseHover, rbtn_KyuDt_Heisei.MouseMove, _
          rbtn_KyuDt_Shouwa.MouseHover, rbtn_KyuDt_Shouwa.MouseMove, _
          rbtn_KyuDt_Taisyou.MouseHover, rbtn_KyuDt_Taisyou.MouseMove, _
          rbtn_KyuDt_Next.MouseHover, rbtn_KyuDt_Next.MouseMove
        Cursor.Current = Cursors.Hand
    End Sub
    ''' <summary>
    ''' Puts back the default cursor when the pointer leaves any era button.
    ''' </summary>
    Private Sub grbx_KyuDt_Jidai_MouseHoverLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_KyuDt_Meiji.MouseLeave, _
          rbtn_KyuDt_Heisei.MouseLeave, _
          rbtn_KyuDt_Shouwa.MouseLeave, _
          rbtn_KyuDt_Taisyou.MouseLeave, _
          rbtn_KyuDt_Next.MouseLeave
        Cursor.Current = Cursors.Default
    End Sub
    '**** リストボックス；年
    Private Sub LB_KyuDt_input_year_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB_KyuDt_input_year.Click
        ' The era button is matched to the new selection before currentTime changes and the view
        ' is redrawn.
        Call LB_KyuDt_input_year_Click_child()
        Call YearOrMonthChangeCurretTimeset(Integer.Parse(LB_KyuDt_input_year.Text.Substring(0, 4)), currentTime.Month)
        Call KSKtableLabel_Exp()

    End Sub
    '**** 年の選択に合わせて元号ラジオボタンを選択する（Checkedの設定ではClickは発生しない）
    Private Sub LB_KyuDt_input_year_Click_child()
        ' LB_KyuDt_input_year_Sel holds each era's first list index in ascending order. The
        ' selection is tested from the latest era down, so the first bound it reaches or passes
        ' picks the button, and anything below Sel(1) is Meiji.
        Dim intSel As Integer = LB_KyuDt_input_year.SelectedIndex
        If intSel >= LB_KyuDt_input_year_Sel(4) Then
            rbtn_KyuDt_Next.Checked = True
        ElseIf intSel >= LB_KyuDt_input_year_Sel(3) Then
            rbtn_KyuDt_Heisei.Checked = True
        ElseIf intSel >= LB_KyuDt_input_year_Sel(2) Then
            rbtn_KyuDt_Shouwa.Checked = True
        ElseIf intSel >= LB_KyuDt_input_year_Sel(1) Then
            rbtn_KyuDt_Taisyou.Checked = True
        Else
            rbtn_KyuDt_Meiji.Checked = True
        End If
    End Sub
    '**** リストボックス；月
    Private Sub LB_KyuDt_input_month_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB_KyuDt_input_month.Click
        ' SelectedIndex 0-11 becomes month 1-12; the year stays as it is.
        Call YearOrMonthChangeCurretTimeset(currentTime.Year, LB_KyuDt_input_month.SelectedIndex + 1)
        Call KSKtableLabel_Exp()
    End Sub
    '**** 年月を変更し、日・時・分は保持する（月末を超える日は月末日とする）
    Private Sub YearOrMonthChangeCurretTimeset(ByVal intYear As Integer, ByVal intMonth As Integer)
        ' The day is clamped to the new month's length. Example: the 31st moved to month 2 of 2023
        ' becomes the 28th, and stays the 28th on later moves. Seconds are always set to 0.
        Dim intDay As Integer = Math.Min(currentTime.Day, DateTime.DaysInMonth(intYear, intMonth))
        currentTime = New DateTime(intYear, intMonth, intDay, currentTime.Hour, currentTime.Minute, 0)
    End Sub
    '**** マウスの動きを検出する； Start
    Private Sub LB_KyuDt_input_year_MouseHoverMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB_KyuDt_input_year.MouseHover, LB_KyuDt_input_year.MouseMove, _
          LB_KyuDt_input_month.MouseHover, LB_KyuDt_input_month.MouseMove
        ' Shared by both list boxes; the cursor is set again on each hover and move.
        Cursor.Current = Cursors.Hand

    End Sub
    Private Sub LB_KyuDt_input_year_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB_KyuDt_input_year.MouseLeave, LB_KyuDt_input_month.MouseLeave
        ' Restores the default cursor when the pointer leaves either list box.
        Cursor.Current = Cursors.Default

    End Sub
End Class
