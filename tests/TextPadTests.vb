' テキストボックス表示タブ：追加・消去・コピー/切り取り/貼り付け
Public Class TextPadTests

    ''' <summary>
    ''' Shared setup: choose February 2024, click day 10, then switch to TabPage3, so the date
    ''' labels hold 2024-02-10.
    ''' </summary>
    Private Shared Function ShowTextPad() As Form1
        Dim f As Form1 = ShowForm1()
        ChooseYearMonth(f, 2024, 2)
        ClickDay(f, 10)
        f.TabControl1.SelectedTab = f.TabPage3
        Application.DoEvents()
        Return f
    End Function

    <Fact()>
    Public Sub AppendAddsSelectionLinesAtEnd()
        Using f As Form1 = ShowTextPad()
            f.RichTextBox1.Text = "メモ"
            f.RichTextBox1.SelectionStart = 0
            f.btn_tab3_1.PerformClick()
            Dim lines() As String = f.RichTextBox1.Lines
            Assert.Equal({"メモ" & f.lbl_KyuDt_1Day.Text, f.lbl_KyuDt_1Kanshikyusei.Text, ""}, lines)
            ' Substring(2) skips the two characters of the memo text.
            Assert.StartsWith("2024(令和6)年2月10日", lines(0).Substring(2))
            Assert.Equal(f.RichTextBox1.TextLength, f.RichTextBox1.SelectionStart)
        End Using
    End Sub

    <Fact()>
    Public Sub ClearEmptiesPad()
        Using f As Form1 = ShowTextPad()
            ' Appending first makes the clear act on text that is not empty.
            f.btn_tab3_1.PerformClick()
            f.Button1.PerformClick()
            Assert.Equal("", f.RichTextBox1.Text)
        End Using
    End Sub

    <Fact()>
    Public Sub CopyCutPasteThroughContextMenu()
        Using f As Form1 = ShowTextPad()
            f.RichTextBox1.Text = "甲子 一白"
            f.RichTextBox1.Select(0, 2)
            ' Copy 甲子 and paste it at the end; then Select(3, 2) covers 一白 in 甲子 一白甲子, and cutting
            ' it and pasting at 0 gives 一白甲子 甲子.
            f.コピーToolStripMenuItem.PerformClick()
            f.RichTextBox1.Select(f.RichTextBox1.TextLength, 0)
            f.貼り付けToolStripMenuItem.PerformClick()
            Assert.Equal("甲子 一白甲子", f.RichTextBox1.Text)
            f.RichTextBox1.Select(3, 2)
            f.切り取りToolStripMenuItem.PerformClick()
            Assert.Equal("甲子 甲子", f.RichTextBox1.Text)
            f.RichTextBox1.Select(0, 0)
            f.貼り付けToolStripMenuItem.PerformClick()
            Assert.Equal("一白甲子 甲子", f.RichTextBox1.Text)
        End Using
    End Sub

    ' 保存ダイアログは、開いたところで既定のファイル名のまま「Save」を押す
    <Fact()>
    Public Sub SaveWritesPadToTextFolder()
        Using f As Form1 = ShowTextPad()
            Dim dir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
            ' The expected path is built from the assembly folder, and the current directory is
            ' set to that same folder before the save runs.
            Directory.SetCurrentDirectory(dir)
            Dim strFile As String = Path.Combine(dir, "kanshikyuseifolder_text", "2024年2月10日_テキストボックス表示.txt")
            ' File.Delete does not throw when the file is missing, and removing a leftover file
            ' means only this run's save can make the read succeed.
            File.Delete(strFile)
            f.btn_tab3_1.PerformClick()
            Assert.True(AnswerDialog(f, "Save", Sub() f.btn_tab3_2.PerformClick()))
            Assert.Equal(f.RichTextBox1.Text, File.ReadAllText(strFile))
        End Using
    End Sub
End Class
