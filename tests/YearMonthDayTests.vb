' 年月日一覧タブ：起動、年・月・元号・日の選択
Public Class YearMonthDayTests

    <Fact()>
    Public Sub StartShowsTodaySelected()
        Using f As Form1 = ShowForm1()
            ' 23時過ぎは翌日として表示される（Form1_LoadのadjustTime）
            Dim d As Date = Date.Now
            ' When the test runs during hour 23, AddDays also rolls the month or year at month and
            ' year ends.
            If d.Hour = 23 Then d = d.AddDays(1)
            ' The year list shows a space before the parenthesis, and the day label shows none.
            Assert.StartsWith(d.Year.ToString() & " (", f.LB_KyuDt_input_year.Text)
            Assert.StartsWith(d.Year.ToString() & "(", f.lbl_KyuDt_1Day.Text)
            Assert.Contains("年" & d.Month.ToString() & "月" & d.Day.ToString() & "日", f.lbl_KyuDt_1Day.Text)
        End Using
    End Sub

    <Fact()>
    Public Sub YearAndMonthClickRebuildsMonth()
        Using f As Form1 = ShowForm1()
            ChooseYearMonth(f, 2024, 2)
            ' Both February 2024 labels must show the spring entry minute, 17:27 on the 4th.
            Assert.Equal("節入・立春：2024年 02月 04日 17時 27分 ", Ctl(f, "KSK_L06").Text)
            Assert.Equal("立春：2024年 02月 04日 17時 27分 ", Ctl(f, "KSK_L09").Text)
            ' 旧暦の正月朔日、六曜は(1+1) Mod 6 = 先勝
            Assert.StartsWith("02/10(土) ", Ctl(f, "KSK_B09").Text)
            Assert.EndsWith("旧01/01先勝", Ctl(f, "KSK_B09").Text)
            ' 閏年の2月は29日まで
            Assert.True(Ctl(f, "KSK_B28").Visible)
            Assert.False(Ctl(f, "KSK_B29").Visible)
            Assert.False(Ctl(f, "KSK_B30").Visible)
        End Using
    End Sub

    <Fact()>
    Public Sub EraButtonJumpsAndFollowsYear()
        Using f As Form1 = ShowForm1()
            f.rbtn_KyuDt_Shouwa.PerformClick()
            Application.DoEvents()
            ' The Showa button moves the year list to 1926, the year shared by Taisho 15 and Showa
            ' 1.
            Assert.StartsWith("1926 (大正15/昭和元)", f.LB_KyuDt_input_year.Text)
            Assert.StartsWith("1926(", f.lbl_KyuDt_1Day.Text)

            ' Choosing a year must check the matching era button: 1989 Heisei, 1988 Showa, 1911
            ' Meiji, 2019 rbtn_KyuDt_Next.
            ChooseYearMonth(f, 1989, 5)
            Assert.True(f.rbtn_KyuDt_Heisei.Checked)
            Assert.False(f.rbtn_KyuDt_Shouwa.Checked)
            ChooseYearMonth(f, 1988, 5)
            Assert.True(f.rbtn_KyuDt_Shouwa.Checked)
            ChooseYearMonth(f, 1911, 5)
            Assert.True(f.rbtn_KyuDt_Meiji.Checked)
            ChooseYearMonth(f, 2019, 5)
            Assert.True(f.rbtn_KyuDt_Next.Checked)
        End Using
    End Sub

    <Fact()>
    Public Sub DayButtonMovesSelection()
        Using f As Form1 = ShowForm1()
            ChooseYearMonth(f, 2024, 2)
            ClickDay(f, 10)
            Assert.StartsWith("2024(令和6)年2月10日", f.lbl_KyuDt_1Day.Text)
            ' The clicked day button KSK_B09 turns yellow.
            Assert.Equal(Color.Yellow, Ctl(f, "KSK_B09").BackColor)
        End Using
    End Sub

    <Fact()>
    Public Sub Day31ThenFebruaryLandsOnLastDay()
        Using f As Form1 = ShowForm1()
            ChooseYearMonth(f, 2024, 1)
            ' Day 31 was chosen, so February must clamp to its last day: 29 in 2024, then 28 after
            ' the year changes to 2023.
            ClickDay(f, 31)
            ' Only the month list is changed here, so the year stays 2024.
            f.LB_KyuDt_input_month.SelectedIndex = 1
            RaiseClick(f.LB_KyuDt_input_month)
            Assert.StartsWith("2024(令和6)年2月29日", f.lbl_KyuDt_1Day.Text)
            f.LB_KyuDt_input_year.SelectedIndex = f.LB_KyuDt_input_year.FindString("2023")
            RaiseClick(f.LB_KyuDt_input_year)
            Assert.StartsWith("2023(令和5)年2月28日", f.lbl_KyuDt_1Day.Text)
        End Using
    End Sub

    ' メニューの表示画像保存：保存ダイアログで既定のファイル名のまま「Save」を押すと、画像フォルダーに保存される
    <Fact()>
    Public Sub SaveImageMenuWritesPictureFolder()
        Using f As Form1 = ShowForm1()
            ChooseYearMonth(f, 2024, 2)
            ClickDay(f, 10)
            Dim dir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
            Directory.SetCurrentDirectory(dir)
            Dim strFile As String = Path.Combine(dir, "kanshikyuseifolder_picture", "2024年2月10日_年月日一覧.Jpeg")
            File.Delete(strFile)
            ' The save dialog's Save button is pressed with the default name, and the saved image
            ' must be as wide as the form.
            Assert.True(AnswerDialog(f, "Save", Sub() f.Menu_SaveImage.PerformClick()))
            ' The Using block disposes the image, releasing the file lock Image.FromFile holds.
            Using img As Image = Image.FromFile(strFile)
                Assert.Equal(f.Width, img.Width)
            End Using
        End Using
    End Sub
End Class
