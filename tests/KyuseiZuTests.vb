' 九星図タブ：年・月・日・時の九星図と見出し
Public Class KyuseiZuTests

    <Fact()>
    Public Sub ChartsFollowSelection()
        Using f As Form1 = ShowForm1()
            ChooseYearMonth(f, 2024, 2)
            ClickDay(f, 10)
            ' 「甲辰三碧年 …」の各欄を「甲辰 三碧 年」の形にする
            Dim parts() As String = f.lbl_KyuDt_1Kanshikyusei.Text.Split(" "c)
            Dim lbls() As Label = {f.lbl_KyuDt_41Y, f.lbl_KyuDt_42M, f.lbl_KyuDt_43D, f.lbl_KyuDt_44H}
            Dim pics() As PictureBox = {f.PictureBox1, f.PictureBox2, f.PictureBox3, f.PictureBox4}
            For x As Integer = 0 To 3
                Assert.Equal(parts(x).Substring(0, 2) & " " & parts(x).Substring(2, 2) & " " & parts(x).Substring(4), lbls(x).Text)
                ' Each picture box's image must match the box's own size, one for each of year,
                ' month, day and hour.
                Assert.Equal(pics(x).Size, pics(x).Image.Size)
            Next
            Assert.Equal("甲辰 三碧 年", f.lbl_KyuDt_41Y.Text)
        End Using
    End Sub
End Class
