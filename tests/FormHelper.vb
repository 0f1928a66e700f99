' テスト用の共通処理：プログラムと同じ手順でForm1を表示し、利用者と同じ操作でイベントを起こす
Friend Module FormHelper

    ' 起動時の質問が出ないよう、exeの横に保存フォルダーを作ってからForm1を表示する
    Friend Function ShowForm1() As Form1
        ' Both folders go beside the assembly under test; CreateDirectory does nothing when a
        ' folder already exists, so repeated runs are fine.
        Dim dir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
        Directory.CreateDirectory(Path.Combine(dir, "kanshikyuseifolder_picture"))
        Directory.CreateDirectory(Path.Combine(dir, "kanshikyuseifolder_text"))
        Dim f As New Form1()
        f.Show()
        ' DoEvents lets the Load handling and pending messages finish before a test reads any
        ' control.
        Application.DoEvents()
        Return f
    End Function

    ' マウスでクリックしたときと同じくClickイベントを起こす（リストボックス用）
    Friend Sub RaiseClick(c As Control)
        ' OnClick is a protected member of Control, so it is reached by reflection; setting
        ' SelectedIndex alone raises no Click, and the form reacts to Click.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Friend Sub ChooseYearMonth(f As Form1, intYear As Integer, intMonth As Integer)
        ' FindString returns the first item that starts with the year text, so "2024" selects the
        ' "2024 (…" entry; month item indexes run from 0, hence month minus 1.
        f.LB_KyuDt_input_year.SelectedIndex = f.LB_KyuDt_input_year.FindString(intYear.ToString())
        RaiseClick(f.LB_KyuDt_input_year)
        f.LB_KyuDt_input_month.SelectedIndex = intMonth - 1
        RaiseClick(f.LB_KyuDt_input_month)
    End Sub

    ' KSKtableLabel_Loadなどが名前を付けて作ったコントロールを探す
    Friend Function Ctl(f As Form1, strName As String) As Control
        ' Find searches nested controls too; indexing (0) throws when no control has that name.
        Return f.Controls.Find(strName, True)(0)
    End Function

    Friend Sub ClickDay(f As Form1, intDay As Integer)
        ' Day 10 maps to KSK_B09, matching the zero-based two-digit naming of the day buttons.
        CType(Ctl(f, "KSK_B" & (intDay - 1).ToString("00")), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ' Form1_Loadが読み込んだ暦データ（ArrayList）
    Friend Function Table(f As Form1, strField As String) As ArrayList
        ' The field is non-public, so it is read by reflection; a misspelled name makes GetField
        ' return Nothing and GetValue throw.
        Return CType(GetType(Form1).GetField(strField, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ArrayList)
    End Function

    ' ダイアログ（保存ダイアログ・メッセージボックス）が開いたら、strButtonのボタンを押す。押したときTrue
    Friend Function AnswerDialog(f As Form1, strButton As String, action As Action) As Boolean
        Dim answered As Boolean = False
        ' This is a Windows Forms timer, so Tick runs on the UI thread inside the message loop of
        ' the modal dialog that action opens.
        Using tm As New Timer()
            tm.Interval = 500
            AddHandler tm.Tick, Sub()
                                    For Each frm As Form In Application.OpenForms
                                        ' Only each form's direct child controls are checked for a
                                        ' control whose Text equals strButton, and the test form
                                        ' itself is skipped.
                                        Dim btn As Control() = frm.Controls.Cast(Of Control)().Where(Function(c) c.Text = strButton).ToArray()
                                        If frm IsNot f AndAlso btn.Length > 0 Then
                                            tm.Stop()
                                            answered = True
                                            CType(btn(0), Button).PerformClick()
                                            Exit For
                                        End If
                                    Next
                                End Sub
            tm.Start()
            ' action blocks until the dialog closes; if no dialog ever opens, the timer keeps
            ' polling until disposed and the result is False.
            action()
        End Using
        Return answered
    End Function

    Friend Function NewCalendar(f As Form1) As clsCalendarMtrl_KKp
        ' The four tables are passed in the order the constructor takes them: entries, middle
        ' terms, doyou, then star cycles.
        Return New clsCalendarMtrl_KKp(Table(f, "csvRecords_rSetsuki"), Table(f, "csvRecords_rChuuki"), Table(f, "csvRecords_rDoyou"), Table(f, "csvRecords_rKyuseiton"))
    End Function
End Module
