' 年月日一覧タブ：起動、年・月・元号・日の選択
Public Class YearMonthDayTests

    <Fact()>
    Public Sub StartShowsTodaySelected()
        Using f As Form1 = ShowForm1()
            ' 23時過ぎは翌日として表示される（Form1_LoadのadjustTime）
            Dim d As Date = Date.Now
            If d.Hour = 23 Then d = d.AddDays(1)
            Assert.StartsWith(d.Year.ToString() & " (", f.LB_KyuDt_input_year.Text)
            Assert.StartsWith(d.Year.ToString() & "(", f.lbl_KyuDt_1Day.Text)
            Assert.Contains("年" & d.Month.ToString() & "月" & d.Day.ToString() & "日", f.lbl_KyuDt_1Day.Text)
        End Using
    End Sub
End Class
