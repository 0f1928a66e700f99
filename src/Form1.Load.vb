Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "テーブルラベル"
#End Region


    '九星―九星図-----------------------------------------------------------
    Private Sub KSKZu()
        ' Each of the four passes is independent, but an exception in any pass skips the rest.
        ' Pictures already redrawn keep their new image, and the later ones keep the old one.
        Try
            '年・月・日・時の順に、九星図と破の印を描く
            Dim picZu() As PictureBox = {PictureBox1, PictureBox2, PictureBox3, PictureBox4}
            ' Index 0..3 of every array below stands for year, month, day and hour. The loop pairs
            ' picZu(x), lblZu(x) and the x-th entry of each value array by that position.
            Dim lblZu() As Label = {lbl_KyuDt_41Y, lbl_KyuDt_42M, lbl_KyuDt_43D, lbl_KyuDt_44H}
            ' The star values index KyuseiZu directly. Form1_Load puts k9 at index 0, so a star
            ' index of 0 draws k9.
            Dim intKyu() As Integer = {intCurrent_KanShiKyusei.intKyuseiY, intCurrent_KanShiKyusei.intKyuseiM, intCurrent_KanShiKyusei.intKyuseiD, intCurrent_KanShiKyusei.intKyuseiH}
            ' The branch values index JnZu, and also c_JnZu_X_Arry and c_JnZu_Y_Arry, so each
            ' branch image is drawn at its own position. JnZu(0) holds s12.
            Dim intJn() As Integer = {intCurrent_KanShiKyusei.intJnY, intCurrent_KanShiKyusei.intJnM, intCurrent_KanShiKyusei.intJnD, intCurrent_KanShiKyusei.intJnH}
            Dim strJk() As String = {Current_KanShiKyusei.m_JkY, Current_KanShiKyusei.m_JkM, Current_KanShiKyusei.m_JkD, Current_KanShiKyusei.m_JkH}
            Dim strTani() As String = {" 年", " 月", " 日", " 刻"}

            For x As Integer = 0 To 3 Step 1
                ' The new bitmap takes the picture box's current size. Anything drawn past those
                ' bounds is clipped.
                Dim bmp As New Bitmap(picZu(x).Width, picZu(x).Height)
                Dim g As Graphics = Graphics.FromImage(bmp)
                ' The star chart goes down first at a fixed offset, and the branch mark is drawn
                ' over it on the next line.
                g.DrawImage(KyuseiZu(intKyu(x)), c_KyuseiZu_X, c_KyuseiZu_Y, KyuseiZu(intKyu(x)).Width, KyuseiZu(intKyu(x)).Height)
                g.DrawImage(JnZu(intJn(x)), c_JnZu_X_Arry(intJn(x)), c_JnZu_Y_Arry(intJn(x)), JnZu(intJn(x)).Width, JnZu(intJn(x)).Height)
                ' The Graphics is released before the bitmap is handed to the PictureBox. The box
                ' then owns the only remaining use of bmp.
                g.Dispose()
                ' The previous bitmap is disposed before the new one is assigned, so repeated
                ' calls from KSKtableLabel_Exp release each old image.
                If Not picZu(x).Image Is Nothing Then picZu(x).Image.Dispose()
                picZu(x).Image = bmp
                ' The stem comes as ready text from Current_KanShiKyusei. The branch and star
                ' names come from the shared arrays through the integer indices, so both objects
                ' must describe the same moment.
                lblZu(x).Text = strJk(x) & c_JnArry(intJn(x)) & " " & c_KyuseiArry(intKyu(x)) & strTani(x)
            Next
        Catch ex As Exception
            ' Only a message is shown. Control returns to KSKtableLabel_Exp, which then resets the
            ' cursor.
            MessageBox.Show("エラーNo.9 九星図の表示ができませんでした。")
        End Try
    End Sub


    ''' <summary>
    ''' Startup runs in fixed stages: instance and expiry checks with folder creation, then CSV
    ''' tables, then images, then the clock. Each stage ends the process on failure. Control
    ''' building and the first table fill need all four stages done.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' マウスカーソルを砂時計に
        Cursor.Current = Cursors.WaitCursor

        ' One Try covers the instance check, the expiry check and both folder prompts. Any
        ' unexpected exception there ends the process with エラーNo.1.
        Try
            'プロセスを取得する これは起動中のプロセスを全て列挙
            'ばビジュアルスタジオで実行中は、多重立ち上げはできない。
            '実行ファイルを起動していた場合でも、２重起動しようとすると複数のプロセスがあるためメッセージボックス表示となる。
            Dim myProcs As Process() = Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName)
            ' The list includes this process, so more than one means another process with the same
            ' name is running.
            If (myProcs.Length > 1) Then
                ' Another process with this executable's process name counts as a second instance,
                ' whatever folder it was started from.
                MessageBox.Show("すでに起動中です。")
                Cursor.Current = Cursors.Default
                ' Environment.Exit ends the process at once, so no later code in Form1_Load runs.
                ' The same holds for every Exit(0) below.
                System.Environment.Exit(0) '終了
            End If

            'フォームの最大化・最小化ボックスを消す
            Me.MaximizeBox = False
            ' Both boxes are turned off at startup. The form still opens at its designed size.
            Me.MinimizeBox = False

            '現在時刻
            startNowT = Date.Now() 'プログラムスタート数は起動時の１回だけカウント

            '接続前に対応年期限チェック
            Dim yukou_last As String = ""
            ' r_yukokigen is a string resource parsed with Date.Parse below, so its format must
            ' suit the current culture.
            yukou_last = My.Resources.r_yukokigen
            yukou_last = Convert.ToString(yukou_last)
            yukou_last.Trim()
            ' A parse failure throws into the outer catch and exits with エラーNo.1. A date without a
            ' time parses as midnight, so startup is refused from the start of that day.
            If Date.Parse(yukou_last) < startNowT Then 'カレンダー有効期限を超える場合
                ' The date check uses startNowT, taken once at startup. A session left open past
                ' the limit keeps running.
                MessageBox.Show("本アプリは、西暦1900～2030年に対応します。有効期限は" & yukou_last & "です。")
                Cursor.Current = Cursors.Default
                System.Environment.Exit(0)
            End If
            ' The same resource text goes into the notice label unchanged, so the shown limit
            ' matches the one checked.
            lbl_KyuDt_notice60.Text = "・本ソフトは、西暦1900～2030年に対応します。使用有効期限は" & yukou_last & "です。"

            '起動カレントディレクトリにフォルダー（あれば）と九星ファイル（あれば）に準備。

            '①カレントディレクトリ
            Dim foldername As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

            '②フォルダーを参照チェック
            'True: 指定されたフォルダーは存在する / False: 指定されたフォルダーは存在しない
            Dim chk_kanshikyuseifolder_picture As Boolean = System.IO.Directory.Exists(foldername & "\" & fld_pic)
            ' Both folders are looked up under the executable's folder, not under the working
            ' directory.
            Dim chk_kanshikyuseifolder_text As Boolean = System.IO.Directory.Exists(foldername & "\" & fld_txt)

            '③フォルダーがなければ、作成するか聞いて、拒否なら終了
            '保存フォルダーがない場合、作成する。
            If Not chk_kanshikyuseifolder_picture Then
                ' Button2 (No) is the default, so pressing Enter exits.
                Dim fa = MessageBox.Show("はじめて使用する場合、ファイル保存用のフォルダーkanshikyuseifolder_pictureを作成します。「いいえ」の場合終了します。", "質問",
                                        MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Exclamation,
                                        MessageBoxDefaultButton.Button2)
                ' Yes creates the folder under the executable's folder. Only a failure inside
                ' CreateDirectory reaches the inner catch.
                If fa = DialogResult.Yes Then
                    Dim savefoldername As String = foldername & "\" & fld_pic
                    Try
                        System.IO.Directory.CreateDirectory(savefoldername)
                        MessageBox.Show("フォルダーを作成しました。")
                    Catch ex As Exception
                        ' This inner catch ends the process itself, so the outer エラーNo.1 catch is
                        ' never reached from here.
                        MessageBox.Show("エラーNo.1_1 フォルダー作成に失敗しました。終了します。")
                        Cursor.Current = Cursors.Default
                        System.Environment.Exit(0)
                    End Try
                ElseIf fa = DialogResult.No Then
                    Cursor.Current = Cursors.Default
                    System.Environment.Exit(0)
                End If
            End If

            'フォルダーがなければ、作成するか聞いて、拒否なら終了
            '保存フォルダーがない場合、作成する。
            If Not chk_kanshikyuseifolder_text Then
                ' This repeats the picture-folder step for fld_txt. A user can accept the first
                ' prompt, refuse this one, and exit with only the picture folder made.
                Dim fa = MessageBox.Show("はじめて使用する場合、ファイル保存用のフォルダーkanshikyuseifolder_textを作成します。「いいえ」の場合終了します。", "質問",
                                        MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Exclamation,
                                        MessageBoxDefaultButton.Button2)
                If fa = DialogResult.Yes Then
                    Dim savefoldername As String = foldername & "\" & fld_txt
                    Try
                        System.IO.Directory.CreateDirectory(savefoldername)
                        MessageBox.Show("フォルダーを作成しました。")
                    Catch ex As Exception
                        MessageBox.Show("エラーNo.1_1 フォルダー作成に失敗しました。終了します。")
                        Cursor.Current = Cursors.Default
                        System.Environment.Exit(0)
                    End Try
                ElseIf fa = DialogResult.No Then
                    Cursor.Current = Cursors.Default
                    System.Environment.Exit(0)
                End If
            End If

        Catch ex As Exception '全体ループ内の予想外のフリーズ
            ' Exceptions from Date.Parse, from process enumeration or from resource access all end
            ' here.
            MessageBox.Show("エラーNo.1 フォルダー作成等、初期操作に失敗しました。終了します。")
            Cursor.Current = Cursors.Default
            System.Environment.Exit(0)
        End Try


        'ここからCSVリソース取り込み'-----------------------------------------------------------------------------------------------------------
        Try
            'リソースファイル(CSV)を取得します。
            '"西暦1912年ー(心得)"はリソースにおいて、Shift JISに変換
            '「西暦対応」「節気」「中気」「土用」中気」、「九星盤」、「天保暦と明治改暦の日」　を入れる行列
            ' CsvtextToArry catches its own errors, so a malformed table does not reach this
            ' catch.
            CsvtextToArry(My.Resources.r_seirekitaiou, csvRecords_rSeirekitaiou) 'ArrayList
            ' Each table fills its own list. The order among these six calls does not matter, but
            ' all must finish before KSKtableLabel_Load and KSKtableLabel_Exp read them.
            CsvtextToArry(My.Resources.r_setsuki, csvRecords_rSetsuki) 'ArrayList
            CsvtextToArry(My.Resources.r_chuuki, csvRecords_rChuuki) 'ArrayList
            CsvtextToArry(My.Resources.r_doyou, csvRecords_rDoyou) 'ArrayList
            CsvtextToArry(My.Resources.r_kyuseiton, csvRecords_rKyuseiton) 'ArrayList
            CsvtextToArry(My.Resources.r_tenpoureki, csvRecords_rTenpoureki) 'ArrayList

        Catch ex As Exception
            ' CsvtextToArry handles its own parse errors, so this catch is reached only by
            ' failures outside it, such as a missing resource.
            MessageBox.Show("エラーNo.1_2 CSVリソース取り込みに失敗しました。終了します。")
            Cursor.Current = Cursors.Default
            System.Environment.Exit(0)
        End Try
        'ここまでCSVリソース取り込み'-----------------------------------------------------------------------------------------------------------

        Try
            '九星図
            KyuseiZu(1) = My.Resources.k1
            KyuseiZu(2) = My.Resources.k2
            KyuseiZu(3) = My.Resources.k3
            KyuseiZu(4) = My.Resources.k4
            KyuseiZu(5) = My.Resources.k5
            KyuseiZu(6) = My.Resources.k6
            KyuseiZu(7) = My.Resources.k7
            KyuseiZu(8) = My.Resources.k8
            ' k9 goes last, into slot 0, and the branch images below follow the same rule with s12
            ' in slot 0.
            KyuseiZu(0) = My.Resources.k9

            '干支図
            JnZu(1) = My.Resources.s1
            JnZu(2) = My.Resources.s2
            JnZu(3) = My.Resources.s3
            JnZu(4) = My.Resources.s4
            JnZu(5) = My.Resources.s5
            JnZu(6) = My.Resources.s6
            JnZu(7) = My.Resources.s7
            JnZu(8) = My.Resources.s8
            JnZu(9) = My.Resources.s9
            JnZu(10) = My.Resources.s10
            JnZu(11) = My.Resources.s11
            JnZu(0) = My.Resources.s12

        Catch ex As Exception
            MessageBox.Show("エラーNo.1_3 九星図リソース取り込みに失敗しました。終了します。")
            Cursor.Current = Cursors.Default
            System.Environment.Exit(0)
        End Try


        'ここから時刻取得、設定　'-----------------------------------------------------------------------------------------------------------
        Try

            ' Minutes are forced to 30 and seconds to 0, so adjustTime's
            ' on-the-hour branch never applies here. Only the 23-hour roll-over does, e.g. 23:10
            ' on 3/31 becomes 00:30 on 4/1.
            currentTime = New DateTime(startNowT.Year, startNowT.Month, startNowT.Day, startNowT.Hour, 30, 0)
            ' adjustTime is applied only at startup. Later changes of year, month, day or hour
            ' build currentTime directly.
            currentTime = adjustTime(currentTime)

        Catch ex As Exception
            MessageBox.Show("エラーNo.1_4 時刻取得、設定に失敗しました。終了します。")
            Cursor.Current = Cursors.Default
            System.Environment.Exit(0)
        End Try
        'ここまで時刻取得、設定　'-----------------------------------------------------------------------------------------------------------


        Me.SuspendLayout()
        ' Needs the CSV tables loaded above, because it fills the year list from
        ' csvRecords_rSeirekitaiou.
        KSKtableLabel_Load() 'カレンダー（テーブル）の文字以外を書き込む。

        'ダブルバッファリングによる改善を試す

        KSKtableLabelTm_Load()

        ' False resumes layout without forcing an immediate layout pass over the controls just
        ' added.
        Me.ResumeLayout(False)

        ' The cursor is reset here, before KSKtableLabel_Start. KSKtableLabel_Exp sets the wait
        ' cursor again for its own work.
        Cursor.Current = Cursors.Default

        ' Runs after the tables, images and currentTime are ready, since it selects the list rows
        ' from currentTime.
        KSKtableLabel_Start() 'Startでカレンダー（テーブル）の文字を書き込む。
    End Sub


    ''' <summary>
    ''' Parses CSV text into csvRecords as one ArrayList of fields per line. Leading spaces and tabs
    ''' are skipped, and unquoted fields are TrimEnd'd, which also drops the CR of CRLF endings.
    ''' csvRecords must already be a list object; it is only added to, never replaced.
    ''' </summary>
    Private Sub CsvtextToArry(ByVal csvText As String, ByRef csvRecords As Object)
        ' The lists are built one row at a time. A row reaches csvRecords only once its line
        ' ending, or the end of the text, is reached, so an aborted parse leaves the rows before
        ' the bad one.
        Try
            ' tmpArryList collects the fields of the current line. It is replaced, not cleared,
            ' after each row is added, so earlier rows keep their own list.
            Dim tmpArryList As New ArrayList()
            '両端の改行を削除
            csvText = csvText.Trim(ControlChars.Cr, ControlChars.Lf)

            ' length is taken after the CR and LF trim at both ends. An empty text still makes one
            ' row holding one empty field.
            Dim length As Integer = csvText.Length
            'フィールドの先頭のインデックスを示す
            Dim sIndex As Integer = 0
            'フィールドの末尾+1のインデックスを示す
            Dim eIndex As Integer = 0
            ' sIndex and eIndex move forward over csvText in one pass. Each field runs from sIndex
            ' to eIndex, and the next starts one past the separator.
            Dim str As String = ""

            ' Each pass reads one field. The loop ends only at the text end, and an unclosed quote
            ' leaves it by throwing.
            While True
                'フィールドの先頭にあるスペースを飛ばす
                While sIndex < length AndAlso _
                        (csvText(sIndex) = " "c OrElse csvText(sIndex) = ControlChars.Tab)
                    ' Leading spaces and tabs are skipped even before a quote, so ` "a"` is still
                    ' read as a quoted field.
                    sIndex += 1
                End While

                ' A quote counts as an opener only when it is the first character after the
                ' skipped blanks. A quote later in a plain field is kept as text.
                If sIndex < length AndAlso csvText(sIndex) = """"c Then
                    '次の"を探す
                    eIndex = sIndex
                    While True
                        ' The search starts one past the last quote looked at. The first pass
                        ' therefore skips the opening quote, and each doubled pair is stepped
                        ' past.
                        eIndex = csvText.IndexOf(""""c, eIndex + 1)
                        If eIndex < 0 Then
                            ' An unclosed quote aborts the whole parse; records added so far stay
                            ' in csvRecords.
                            Throw New ApplicationException("""が不正")
                        End If
                        ' A quote followed by another quote is an escaped quote, so the pair is
                        ' skipped and the search goes on. A quote at the end of the text or
                        ' followed by anything else closes the field.
                        If eIndex + 1 = length OrElse csvText(eIndex + 1) <> """"c Then
                            ' eIndex now points at the closing quote, and the Substring below
                            ' includes both outer quotes.
                            Exit While
                        End If
                        ' With the extra step here plus the +1 in IndexOf, the search resumes
                        ' after the second quote of a doubled pair.
                        eIndex += 1
                    End While
                    '文字列
                    str = csvText.Substring(sIndex, eIndex - sIndex + 1)
                    ' Drops the outer quotes and collapses doubled quotes: "a""b" gives a"b.
                    str = str.Substring(1, str.Length - 2).Replace("""""", """")
                    '次の,か\nまでスキップ
                    eIndex += 1
                    ' Anything between the closing quote and the next comma or LF is discarded,
                    ' including the CR of a CRLF ending.
                    While eIndex < length AndAlso csvText(eIndex) <> ","c AndAlso csvText(eIndex) <> ControlChars.Lf
                        '「,」か「\n」になるまでインデックスを加算
                        eIndex += 1
                    End While
                Else
                    '，か\nが出てくるまで捜す
                    eIndex = sIndex
                    ' A plain field ends at the first comma or LF. A CR before the LF stays in the
                    ' field until TrimEnd.
                    While eIndex < length AndAlso csvText(eIndex) <> ","c AndAlso csvText(eIndex) <> ControlChars.Lf
                        '「,」か「\n」になるまでインデックスを加算
                        eIndex += 1
                    End While
                    '文字列
                    str = csvText.Substring(sIndex, (eIndex - sIndex))
                    ' Trailing blanks go, leading ones were skipped above, and inner spaces stay.
                    ' "  a b  ," gives "a b".
                    str = str.TrimEnd()
                End If

                '追加
                tmpArryList.Add(str)

                '行の終わり？
                If eIndex >= length OrElse csvText(eIndex) = ControlChars.Lf Then

                    ' Each row is trimmed to its field count before it is stored, and the next
                    ' row's list starts with that count as its capacity.
                    tmpArryList.TrimToSize()
                    ' csvRecords is typed Object, so Add is bound at run time. The caller's object
                    ' must have an Add method that takes the row list.
                    csvRecords.Add(tmpArryList)

                    '次の行へ
                    tmpArryList = New ArrayList(tmpArryList.Count)
                    ' A trailing comma on the last line gives one empty last field. "a," yields
                    ' the row "a" and "".
                    If eIndex < length Then
                        '「\n」を飛ばす
                        sIndex = eIndex + 1
                    Else
                        ' The loop ends only here, once the last field reaches the text end.
                        Exit While
                    End If
                Else
                    ' After a comma the next field starts right after it, on the same row.
                    sIndex = eIndex + 1
                End If
            End While

            '２次元ArrayListを最小化
            csvRecords.TrimToSize()

        Catch ex As Exception
            ' The error is only shown, not rethrown, so Form1_Load continues with whatever rows
            ' were read.
            MessageBox.Show("エラーNo.** リソース読み込みができませんでした。")
        End Try
    End Sub


    ''' <summary>
    ''' Moves the time off the hour boundary and rolls 23:xx into the next day. 14:00:00 becomes
    ''' 13:59:59, and 23:45 becomes 00:30:00 of the next day. Exactly 23:00:00 first becomes
    ''' 22:59:59, so it stays on the same day.
    ''' </summary>
    Private Function adjustTime(cTime As DateTime) As DateTime
        ' Both conditions are needed. 14:00:30 is left as it is, and only an exact hour boundary
        ' is moved back one second.
        If cTime.Minute = 0 And cTime.Second = 0 Then
            ' The step back can cross midnight. 00:00:00 of the 2nd becomes 23:59:59 of the 1st,
            ' the 23-hour branch then moves it forward, and the result is 00:30 of the 2nd.
            adjustTime = DateAdd(DateInterval.Second, -1, cTime)
        Else
            adjustTime = cTime
        End If
        ' The check reads the already adjusted value, so a time moved back from 00:00:00 is also
        ' caught here.
        If adjustTime.Hour = 23 Then
            adjustTime = DateAdd(DateInterval.Day, 1, adjustTime)
            ' Seconds go to 0 and minutes to 30, the same minute that Form1_Load and the time
            ' buttons use.
            adjustTime = New DateTime(adjustTime.Year, adjustTime.Month, adjustTime.Day, 0, 30, 0)
        End If
    End Function


    ''' <summary>
    ''' Maps the clock hour to 0..11, two hours per step, where 0 selects JnZu(0). Examples: 0h → 1,
    ''' 1h and 2h → 2, 19h and 20h → 11, 21h and 22h → 0, 23h → 13 - 12 = 1. "/" is floating
    ''' division here, so Fix truncates h/2 + 0.5.
    ''' </summary>
    Private Function fnHourtoKoku(ByVal tmpTime As DateTime) As Integer
        '干支

        '24時間で環算
        fnHourtoKoku = CInt(Fix((tmpTime.Hour / 2) + 0.5)) + 1
        ' The raw value reaches at most 13, at hour 23, so one subtraction of 12 keeps the result
        ' within 0..11.
        If fnHourtoKoku > 11 Then
            fnHourtoKoku = fnHourtoKoku - 12
        End If

    End Function


    ''' <summary>
    ''' Environment.Exit ends the process directly, so form closing events do not run.
    ''' </summary>
    Private Sub Menu_Close_Click_1(sender As Object, e As EventArgs) Handles Menu_Close.Click
        Dim r As DialogResult = MessageBox.Show("終了しますか？",
                                            "質問",
                                            MessageBoxButtons.YesNo)
        ' Only Yes exits. No, and any other result, leaves the form as it was.
        If r = DialogResult.Yes Then
            Cursor.Current = Cursors.Default
            System.Environment.Exit(0)
        ElseIf r = DialogResult.No Then
            '何もしない
        End If
    End Sub


    ''' <summary>
    ''' The whole form, not only the selected tab, is drawn into one bitmap at its outer size. The
    ''' background is white only while it is drawn, and Finally restores the colour.
    ''' </summary>
    Private Sub Menu_SaveImage_Click(sender As Object, e As EventArgs) Handles Menu_SaveImage.Click
        '現在の背景色
        Dim bc As Color = Me.BackColor
        ' bmp starts as Nothing so Finally can tell whether a bitmap was made before a failure.
        Dim bmp As Bitmap = Nothing
        ' The white background is set inside the Try so the Finally below puts the colour back
        ' even when drawing or saving throws.
        Try
            '背景色を白にする
            Me.BackColor = Color.White
            'ビットマップの作成
            bmp = New Bitmap(Me.Width, Me.Height)
            'フォームを描画する
            Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))


            'SaveFileDialogクラスのインスタンスを作成
            Dim sfd As New SaveFileDialog()


            '現在のディレクトリベースへの途中までのサブフォルダーを探せるパス
            'Environment.CurrentDirectory ・・・実行時のディレクトリ
            Dim da As String = System.IO.Directory.GetCurrentDirectory()

            'タブによって記録するファイル名を分ける
            If TabControl1.SelectedTab.Text = TabPage1.Text Then
                ' The suggested name uses currentTime, the date the table shows, not the clock
                ' time.
                sfd.FileName = currentTime.Year.ToString() & "年" & currentTime.Month.ToString() & "月" & currentTime.Day.ToString() & "日_" & TabControl1.SelectedTab.Text
            ElseIf TabControl1.SelectedTab.Text = TabPage2.Text Then
                ' The time-table tab adds the hour branch text of Current_KanShiKyusei, so names
                ' differ by hour as well as by day.
                sfd.FileName = currentTime.Year.ToString() & "年" & currentTime.Month.ToString() & "月" & currentTime.Day.ToString() & "日" & Current_KanShiKyusei.m_JnH & "刻" & "_" & TabControl1.SelectedTab.Text
            ElseIf TabControl1.SelectedTab.Text = TabPage4.Text Then
                ' This uses the same naming as TabPage2, with the hour branch included.
                sfd.FileName = currentTime.Year.ToString() & "年" & currentTime.Month.ToString() & "月" & currentTime.Day.ToString() & "日" & Current_KanShiKyusei.m_JnH & "刻" & "_" & TabControl1.SelectedTab.Text
            ElseIf TabControl1.SelectedTab.Text = TabPage5.Text Then
                ' TabPage5 uses the date-only form, like TabPage1.
                sfd.FileName = currentTime.Year.ToString() & "年" & currentTime.Month.ToString() & "月" & currentTime.Day.ToString() & "日_" & TabControl1.SelectedTab.Text
            Else
                'あらかじめ設定が必要
            End If


            '[ファイルの種類]に表示される選択肢を指定する
            '指定しないとすべてのファイルが表示される
            sfd.InitialDirectory = System.IO.Path.Combine(da, fld_pic)
            ' FilterIndex is 1-based. The 2 set below preselects the Jpeg entry.
            sfd.Filter = "イメージファイル(*.Png)|*.Png|イメージファイル(*.Jpeg)|*.Jpeg|イメージファイル(*.Bmp)|*.Bmp"
            '[ファイルの種類]ではじめに選択されるものを指定する
            sfd.FilterIndex = 2
            'タイトルを設定する
            sfd.Title = "保存先のファイルを選択してください"
            'ダイアログを閉じる前に現在のディレクトリを復元するようにする
            sfd.RestoreDirectory = True
            'ファイルが存在しているときに警告メッセージを表示する
            sfd.OverwritePrompt = True
            'パス名が存在しない場合に警告メッセージを表示する
            sfd.CheckPathExists = True

            'ダイアログを表示する
            If sfd.ShowDialog() = DialogResult.OK Then
                ' The format follows the filter the user leaves selected, not the extension typed
                ' in the file name.
                If sfd.FilterIndex = 1 Then
                    bmp.Save(sfd.FileName, ImageFormat.Png)
                ElseIf sfd.FilterIndex = 2 Then
                    bmp.Save(sfd.FileName, ImageFormat.Jpeg)
                ElseIf sfd.FilterIndex = 3 Then
                    bmp.Save(sfd.FileName, ImageFormat.Bmp)
                Else
                    '処理なし
                End If
            End If
            ' The dialog is disposed only on the normal path. An exception thrown by Save skips
            ' this line.
            sfd.Dispose()

        Catch ex As Exception
            ' The catch covers both the form drawing and the save, so both failures give this one
            ' message.
            MessageBox.Show("エラーNo.** 画像保存ができませんでした。")
        Finally
            '背景色を元に戻す
            Me.BackColor = bc
            ' The bitmap is disposed on every path, after the save that reads it has finished.
            If bmp IsNot Nothing Then bmp.Dispose()
        End Try
    End Sub


    'テキストボックス表示タブ-----------------------------------------------------------
    Private Sub btn_tab3_1_Click(sender As Object, e As EventArgs) Handles btn_tab3_1.Click
        '選択中の干支九星を文末に追加し、カーソルを文末に置く
        RichTextBox1.AppendText(lbl_KyuDt_1Day.Text & vbCrLf & lbl_KyuDt_1Kanshikyusei.Text & vbCrLf)
        ' Placing the caret at TextLength and then scrolling keeps the newest appended lines in
        ' view.
        RichTextBox1.SelectionStart = RichTextBox1.TextLength
        ' ScrollToCaret only takes effect for a caret position set just before it.
        RichTextBox1.ScrollToCaret()
    End Sub


    ''' <summary>
    ''' Only the text box is cleared. Saved files and the table are not touched.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '消去
        RichTextBox1.Clear()
    End Sub


    ''' <summary>
    ''' The suggested name takes the shown date and TabPage3's caption, in the same form as the
    ''' image save.
    ''' </summary>
    Private Sub btn_tab3_2_Click(sender As Object, e As EventArgs) Handles btn_tab3_2.Click
        Try
            'SaveFileDialogクラスのインスタンスを作成
            Dim sfd As New SaveFileDialog()
            Dim da As String = System.IO.Directory.GetCurrentDirectory()

            sfd.FileName = currentTime.Year.ToString() & "年" & currentTime.Month.ToString() & "月" & currentTime.Day.ToString() & "日_" & TabPage3.Text
            ' The initial folder is built from the working directory, while Form1_Load created
            ' fld_txt under the executable's folder.
            sfd.InitialDirectory = da & "\" & fld_txt & "\"
            sfd.Filter = "テキストファイル(*.txt)|*.txt"
            sfd.Title = "保存先のファイルを選択してください"
            sfd.RestoreDirectory = True
            'ファイルが存在しているときに警告メッセージを表示する
            sfd.OverwritePrompt = True
            sfd.CheckPathExists = True

            If sfd.ShowDialog() = DialogResult.OK Then
                ' WriteAllText with no encoding argument writes UTF-8 and replaces an existing
                ' file, after OverwritePrompt has asked the user.
                System.IO.File.WriteAllText(sfd.FileName, RichTextBox1.Text)
            End If

        Catch ex As Exception
            MessageBox.Show("エラーNo.** テキスト保存ができませんでした。")
        End Try
    End Sub


    ''' <summary>
    ''' These three menu items act only on RichTextBox1, whatever control has the focus.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click
        RichTextBox1.Copy()
    End Sub


    ''' <summary>
    ''' Cut removes the selection and puts it on the clipboard. With nothing selected the text stays
    ''' as it is.
    ''' </summary>
    Private Sub 切り取りToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 切り取りToolStripMenuItem.Click
        RichTextBox1.Cut()
    End Sub


    ''' <summary>
    ''' Pasting in the Unicode text format drops any formatting from the clipboard content.
    ''' </summary>
    Private Sub 貼り付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼り付けToolStripMenuItem.Click
        '書式なしのテキストとして貼り付ける
        RichTextBox1.Paste(DataFormats.GetFormat(DataFormats.UnicodeText))
    End Sub


#Region "KSKtableLabel作成とbindについて"

    '「干支-九星」と「的中」の枠を作成

    Private Sub KSKtableLabel_Load()
        ' The twelve labels are made in index order, because the position of labels 6 to 11 builds
        ' on the t_y left by the label before them.
        Try
            ' Upper bound 11 gives 12 labels. Labels 0–5 form two columns of 160 px at y 240, 265
            ' and 290; labels 6–11 span 320 px below.
            ReDim KSKtableLabel(MAXLabel)
            ' t_x and t_y are declared once, outside the loop, so each label's Top can be computed
            ' from the previous one. Labels 6, 7 and 8 sit at 315, 340 and 365.
            Dim t_x, t_y As Integer
            Dim x As Integer
            For x = 0 To MAXLabel Step 1
                KSKtableLabel(x) = New Label()

                ' The names are never parsed. Labels are reached through the KSKtableLabel array
                ' indices that KSKtableLabel_Exp uses.
                KSKtableLabel(x).Name = "KSK_L" + x.ToString("00") 'オプション名称
                KSKtableLabel(x).Text = "" 'オプション名
                KSKtableLabel(x).BorderStyle = BorderStyle.FixedSingle
                KSKtableLabel(x).BackColor = Color.White 'テキストボックスの背景色
                KSKtableLabel(x).AutoSize = False
                KSKtableLabel(x).Font = New System.Drawing.Font("MS UI Gothic", 11) 'フォント、フォントのサイズ設定

                KSKtableLabel(x).Height = 25
                KSKtableLabel(x).TextAlign = ContentAlignment.MiddleLeft

                '2列目は縦6行（6単位）繰り返し
                If x = 0 Then
                    KSKtableLabel(x).Width = 160
                    t_x = 10
                    t_y = 240
                ElseIf x = 1 Then
                    KSKtableLabel(x).Width = 160
                    t_x = 170
                    t_y = 240
                ElseIf x = 2 Then
                    KSKtableLabel(x).Width = 160
                    t_x = 10
                    t_y = 265
                ElseIf x = 3 Then
                    KSKtableLabel(x).Width = 160
                    t_x = 170
                    t_y = 265
                ElseIf x = 4 Then
                    KSKtableLabel(x).Width = 160
                    t_x = 10
                    t_y = 290
                ElseIf x = 5 Then
                    KSKtableLabel(x).Width = 160
                    t_x = 170
                    t_y = 290
                ElseIf x < 9 Then
                    KSKtableLabel(x).Width = 320
                    t_x = 10
                    t_y = t_y + 25
                ElseIf x = 9 Then
                    KSKtableLabel(x).Width = 320
                    t_x = 10
                    ' Label 9 gets a 30 px step (395), then labels 10 and 11 follow at 420 and
                    ' 445.
                    t_y = t_y + 30
                Else
                    KSKtableLabel(x).Width = 320
                    t_x = 10
                    t_y = t_y + 25
                End If


                KSKtableLabel(x).Left = t_x
                KSKtableLabel(x).Top = t_y
                ' All labels go onto TabPage1, under the day buttons' Top range and beside their
                ' columns.
                Me.TabPage1.Controls.Add(KSKtableLabel(x))
            Next
        Catch ex As Exception
            MessageBox.Show("エラーNo.2 干支九星一覧1。")
        End Try

        Try
            ' ReDim takes the upper bound, so there are MAXLblButton + 1 = 31 buttons, one per
            ' day.
            ReDim KSKtableLblButton(MAXLblButton)
            Dim t_x, t_y As Integer
            For i As Integer = 0 To MAXLblButton Step 1
                KSKtableLblButton(i) = New Button()
                ' The two digits after "KSK_B" are what KSKtableLblButton_Click parses back into
                ' the day index.
                KSKtableLblButton(i).Name = "KSK_B" + i.ToString("00") 'オプション名称
                KSKtableLblButton(i).Text = "" 'オプション名
                KSKtableLblButton(i).BackColor = Color.White 'テキストボックスの背景色
                KSKtableLblButton(i).AutoSize = False
                KSKtableLblButton(i).Font = New System.Drawing.Font("MS UI Gothic", 9) 'フォント、フォントのサイズ設定

                KSKtableLblButton(i).Width = 200
                KSKtableLblButton(i).Height = 25
                KSKtableLblButton(i).TextAlign = ContentAlignment.MiddleLeft

                '2列目は縦6行（6単位）繰り返し
                If i = 0 Then
                    t_x = 360
                    t_y = 65
                ElseIf i < 15 Then
                    t_x = 360
                    t_y = t_y + 25
                ElseIf i = 15 Then
                    t_x = 590
                    t_y = 65
                ElseIf i > 15 Then
                    t_x = 590
                    t_y = t_y + 25
                End If


                KSKtableLblButton(i).Left = t_x
                KSKtableLblButton(i).Top = t_y
                Me.TabPage1.Controls.Add(KSKtableLblButton(i))
                ' Every day button shares one handler, which tells them apart only by Name.
                AddHandler KSKtableLblButton(i).Click, AddressOf KSKtableLblButton_Click
                AddHandler KSKtableLblButton(i).MouseHover, AddressOf KSKtableLblButton_MouseHover
                AddHandler KSKtableLblButton(i).MouseMove, AddressOf KSKtableLblButton_MouseMove
                AddHandler KSKtableLblButton(i).MouseLeave, AddressOf KSKtableLblButton_MouseLeave

            Next

        Catch ex As Exception
            MsgBox("エラーNO.3 KSKtableLabel_Load()")
        End Try

        ' The year list depends on csvRecords_rSeirekitaiou already being parsed, so this must run
        ' after the CSV stage of Form1_Load.
        Try
            Dim x As Integer
            ' Row 0 is skipped because its column 0 is the base year, so list index i shows row i
            ' + 1.
            For x = 1 To csvRecords_rSeirekitaiou.Count - 1 Step 1
                ' Each entry starts with column 0, the year. The handlers read the year back with
                ' Substring(0, 4), so that column must be four characters.
                LB_KyuDt_input_year.Items.Add(csvRecords_rSeirekitaiou(x)(0) + " (" + csvRecords_rSeirekitaiou(x)(1) + ") ")
            Next x

            '前期化---------------------------------------------------------------------------
            LB_KyuDt_input_year_Sel(0) = 0
            ' The list index for a year is year - base - 1. With 1899 in row 0, 1912 maps to index
            ' 12.
            LB_KyuDt_input_year_Sel(1) = 1912 - Integer.Parse(csvRecords_rSeirekitaiou(0)(0)) - 1
            ' Each era's start index uses the same year - base - 1 rule as the existing example.
            LB_KyuDt_input_year_Sel(2) = 1926 - Integer.Parse(csvRecords_rSeirekitaiou(0)(0)) - 1
            ' These four indices must rise in order, since LB_KyuDt_input_year_Click_child tests
            ' them from the last era back to the first.
            LB_KyuDt_input_year_Sel(3) = 1989 - Integer.Parse(csvRecords_rSeirekitaiou(0)(0)) - 1
            '改元予想年＝2019年など
            LB_KyuDt_input_year_Sel(4) = nextEra - Integer.Parse(csvRecords_rSeirekitaiou(0)(0)) - 1
            '前期化---------------------------------------------------------------------------

            '天皇即位をデフォルトとして設定
            LB_KyuDt_input_year.TopIndex = LB_KyuDt_input_year_Sel(3)
            ' This default is replaced at startup, since Form1_Load later calls
            ' KSKtableLabel_Start, which selects the year of currentTime.
            LB_KyuDt_input_year.SelectedIndex = LB_KyuDt_input_year_Sel(3)

            ' The list index is month - 1, which LB_KyuDt_input_month_Click reverses with
            ' SelectedIndex + 1.
            For x = 1 To 12 Step 1
                LB_KyuDt_input_month.Items.Add(x.ToString())
            Next

            ' Index 0 is only a placeholder. KSKtableLabel_Start sets the index from currentTime.
            LB_KyuDt_input_month.SelectedIndex = 0
        Catch ex As Exception
            MsgBox("エラーNo.4 LB_KyuDt_input_year")
        End Try
    End Sub


    '時刻一覧の「時支」ボタンと「時干」「時九星」の表を作成

    Private Sub KSKtableLabelTm_Load()
        ' The branch buttons are built by index. Their screen rows come from the shift shown in
        ' SetBounds, not from array order.
        Try
            ' 行は子から亥の順。配列の添字は十二支の番号（c_JnTmArryと同じ、亥が0）で、行は(支+11) Mod 12。
            ReDim KSKtableLblButtonTm_shi(MAXLabelTm_shi)
            For i As Integer = 0 To MAXLabelTm_shi Step 1
                KSKtableLblButtonTm_shi(i) = New Button()
                KSKtableLblButtonTm_shi(i).Name = "KSK_H" + i.ToString("00") 'オプション名称
                KSKtableLblButtonTm_shi(i).Text = c_JnTmArry(i)
                KSKtableLblButtonTm_shi(i).BackColor = Color.White
                KSKtableLblButtonTm_shi(i).Font = New System.Drawing.Font("MS UI Gothic", 11)
                KSKtableLblButtonTm_shi(i).TextAlign = ContentAlignment.MiddleLeft
                ' Index 1 lands in row 0 at y 187, and index 0 in row 11 at y 462. The hour cells
                ' below use the same rows.
                KSKtableLblButtonTm_shi(i).SetBounds(387, 187 + ((i + 11) Mod 12) * 25, 199, 25)
                Me.TabPage2.Controls.Add(KSKtableLblButtonTm_shi(i))
                ' The branch buttons take the time-click handler but share the day buttons' hover
                ' and leave handlers.
                AddHandler KSKtableLblButtonTm_shi(i).Click, AddressOf KSKtableLblButtonTm_Click
                AddHandler KSKtableLblButtonTm_shi(i).MouseHover, AddressOf KSKtableLblButton_MouseHover
                AddHandler KSKtableLblButtonTm_shi(i).MouseMove, AddressOf KSKtableLblButton_MouseMove
                AddHandler KSKtableLblButtonTm_shi(i).MouseLeave, AddressOf KSKtableLblButton_MouseLeave
            Next
        Catch ex As Exception
            MsgBox("エラーNo.8_1 KSKtableLabelTm_Load()")
        End Try

        Try
            ' 時干：0～4は日干の組（甲己,乙庚,丙辛,丁壬,戊癸）の見出し、5 + 組*12 + 時支が各欄。
            ' calcJikkanJyunishiと同じく、組は日干 Mod 5（0は5）、時支0は12として数える。
            Dim c_NichikanArry() As String = {"甲己", "乙庚", "丙辛", "丁壬", "戊癸"}
            ReDim KSKtableLblButtonTm_kan(MAXLabelTm_kan)
            For x As Integer = 0 To MAXLabelTm_kan Step 1
                ' Every cell is a Label, not a Button, so only the branch buttons respond to
                ' clicks.
                KSKtableLblButtonTm_kan(x) = KSKtableLabelTm_New("KSK_K" + x.ToString("00"))
                If x < 5 Then
                    KSKtableLblButtonTm_kan(x).Text = c_NichikanArry(x)
                    KSKtableLblButtonTm_kan(x).BackColor = Color.LightYellow
                    KSKtableLblButtonTm_kan(x).SetBounds(53 + x * 55, 156, 56, 31)
                Else
                    ' Cell x = 5 + group*12 + branch, the same formula KSKtableLabelTm_Exp uses to
                    ' pick the highlight. Changing one means changing the other.
                    Dim intKumi As Integer = (x - 5) \ 12
                    Dim intShi As Integer = (x - 5) Mod 12
                    Dim intShiZ As Integer = intShi
                    If intShi = 0 Then intShiZ = 12
                    ' For example x 20 gives group 1 and branch 3, so stem index (2+3) Mod 10 = 5.
                    ' x 5 gives group 0 and branch 0, counted as 12, so index 2.
                    KSKtableLblButtonTm_kan(x).Text = c_JkArry((intKumi * 2 + intShiZ) Mod 10)
                    ' Columns step 55 px by group, and rows use the same branch shift as the
                    ' branch buttons.
                    KSKtableLblButtonTm_kan(x).SetBounds(53 + intKumi * 55, 187 + ((intShi + 11) Mod 12) * 25, 56, 25)
                End If
                Me.TabPage2.Controls.Add(KSKtableLblButtonTm_kan(x))
            Next

            ' 時九星：0,1は陽遁・陰遁、2～7は遁*3 + 日支の組（子午卯酉,辰戌丑未,寅申巳亥）の見出し、
            ' 8 + (遁*3 + 組)*12 + 時支が各欄。calcKyuseiと同じく、組は日支 Mod 3（0は3）、時支0は12として数える。
            Dim c_NisshiArry() As String = {"子午卯酉", "辰戌丑未", "寅申巳亥"}
            ReDim KSKtableLblButtonTm_kyu(MAXLabelTm_kyu)
            For x As Integer = 0 To MAXLabelTm_kyu Step 1
                KSKtableLblButtonTm_kyu(x) = KSKtableLabelTm_New("KSK_Q" + x.ToString("00"))
                If x < 2 Then
                    ' The ton headers span three columns each, at 150 px.
                    KSKtableLblButtonTm_kyu(x).Text = If(x = 0, "陽遁", "陰遁")
                    KSKtableLblButtonTm_kyu(x).BackColor = Color.MistyRose
                    ' The two ton headers cover columns 0-2 and 3-5 of the groups below.
                    KSKtableLblButtonTm_kyu(x).SetBounds(640 + x * 150, 125, 151, 31)
                ElseIf x < 8 Then
                    ' (x-2) Mod 3 repeats the three day-branch groups under each ton, so headers
                    ' 2-4 and 5-7 carry the same text.
                    KSKtableLblButtonTm_kyu(x).Text = c_NisshiArry((x - 2) Mod 3)
                    KSKtableLblButtonTm_kyu(x).BackColor = Color.LightYellow
                    ' Each header sits 50 px along, over the column at 640 + retsu*50 below it.
                    KSKtableLblButtonTm_kyu(x).SetBounds(640 + (x - 2) * 50, 156, 51, 31)
                Else
                    ' Cell x = 8 + column*12 + branch matches the kyuTgt formula in
                    ' KSKtableLabelTm_Exp. Columns 0-2 are 陽遁 and 3-5 are 陰遁.
                    Dim intRetsu As Integer = (x - 8) \ 12
                    Dim intShi As Integer = (x - 8) Mod 12
                    Dim intShiZ As Integer = intShi
                    If intShi = 0 Then intShiZ = 12
                    Dim intKyu As Integer
                    If intRetsu < 3 Then
                        ' In 陽遁 the star rises with the hour. Column 0 with branch 1 gives (0+1)
                        ' Mod 9 = 1.
                        intKyu = ((intRetsu Mod 3) * 3 + intShiZ) Mod 9
                    Else
                        ' In 陰遁 the star falls instead. Column 3 with branch 1 gives 9 Mod 9 = 0.
                        intKyu = (10 - (intRetsu Mod 3) * 3 - intShiZ) Mod 9
                        ' VB Mod keeps the sign of the dividend. Column 5 with branch 0 (12) gives
                        ' (10-6-12) Mod 9 = -8, and adding 9 makes it 1.
                        If intKyu < 0 Then intKyu = intKyu + 9
                    End If
                    KSKtableLblButtonTm_kyu(x).Text = c_KyuseiArry(intKyu)
                    ' Each column is 50 px wide from x 640, and rows use the shared branch row.
                    KSKtableLblButtonTm_kyu(x).SetBounds(640 + intRetsu * 50, 187 + ((intShi + 11) Mod 12) * 25, 51, 25)
                End If
                Me.TabPage2.Controls.Add(KSKtableLblButtonTm_kyu(x))
            Next
            ' 最初の選択解除が見出しの色を消さないよう、欄の先頭を指しておく
            LblButtonSelectIndexTm_kanTgt = 5
            LblButtonSelectIndexTm_kyuTgt = 8
        Catch ex As Exception
            MsgBox("エラーNo.8_2 KSKtableLabelTm_Load()")
        End Try
    End Sub


    ''' <summary>
    ''' Only name, border, colour, font and alignment are set here. The caller adds text and bounds.
    ''' </summary>
    Private Function KSKtableLabelTm_New(ByVal strName As String) As System.Windows.Forms.Label
        KSKtableLabelTm_New = New Label()
        KSKtableLabelTm_New.Name = strName 'オプション名称
        KSKtableLabelTm_New.BorderStyle = BorderStyle.FixedSingle
        KSKtableLabelTm_New.BackColor = Color.White
        KSKtableLabelTm_New.AutoSize = False
        KSKtableLabelTm_New.Font = New System.Drawing.Font("MS UI Gothic", 9)
        KSKtableLabelTm_New.TextAlign = ContentAlignment.MiddleCenter
    End Function


    ''' <summary>
    ''' The time buttons change only the hour and minute of currentTime. The date stays as it is.
    ''' </summary>
    Public Sub KSKtableLblButtonTm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim btn As Button = TryCast(sender, Button)

            If Not btn Is Nothing Then
                ' 名前の数字が時支。子は0時30分、丑は1時30分…亥は21時30分（分はForm1_Loadと同じ30分）。
                Dim bl As Integer = Integer.Parse(btn.Name.Substring(5, 2))
                ' These hours map back to the same index through fnHourtoKoku. Hour 1 gives 2,
                ' hour 21 gives 0, and hour 0 gives 1.
                Dim intHour As Integer = ((bl + 11) Mod 12) * 2 - 1
                If intHour < 0 Then intHour = 0
                ' The largest hour set here is 21, so adjustTime's roll-over past 23 is never
                ' needed.
                currentTime = New DateTime(currentTime.Year, currentTime.Month, currentTime.Day, intHour, 30, 0)

                ' A full rebuild follows. KSKtableLabel_Exp also calls KSKtableLabelTm_Exp, which
                ' moves the highlight to the new hour.
                KSKtableLabel_Exp()
            End If

        Catch ex As Exception
            MsgBox("エラーNo.8_3 KSKtableLblButtonTm_Click")
        End Try
    End Sub


    ''' <summary>
    ''' These three handlers serve both button arrays. TryCast makes them ignore any other sender.
    ''' </summary>
    Public Sub KSKtableLblButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button = TryCast(sender, Button)

        If Not btn Is Nothing Then
            Cursor.Current = Cursors.Hand
        End If
    End Sub


    ''' <summary>
    ''' MouseMove sets the hand cursor again on each move, since Cursor.Current is only a passing
    ''' setting.
    ''' </summary>
    Public Sub KSKtableLblButton_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button = TryCast(sender, Button)

        If Not btn Is Nothing Then
            Cursor.Current = Cursors.Hand
        End If
    End Sub


    ''' <summary>
    ''' Leaving a button always restores the default cursor.
    ''' </summary>
    Public Sub KSKtableLblButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button = TryCast(sender, Button)

        If Not btn Is Nothing Then
            Cursor.Current = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Day buttons and time buttons use different handlers. The day number comes from the same
    ''' two-digit name part.
    ''' </summary>
    Public Sub KSKtableLblButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim btn As Button = TryCast(sender, Button)

            If Not btn Is Nothing Then
                ' Names are "KSK_B" plus two digits, so characters 5–6 give the button index; the
                ' prefix length must stay five.
                Dim bl As Integer = Integer.Parse(btn.Name.Substring(5, 2)) '文字列から数値部分を取得し（この場合は7)、数量整数型に変換し、bl変数に代入する。

                ' Button index i selects day i + 1, with seconds reset to 0. A day beyond the
                ' month, e.g. button 30 in February, makes the DateTime constructor throw and
                ' lands in the catch below.
                currentTime = New DateTime(currentTime.Year, currentTime.Month, bl + 1, currentTime.Hour, currentTime.Minute, 0)

                ' The table is rebuilt for the new day, and that moves the yellow day highlight to
                ' button bl.
                KSKtableLabel_Exp()

            End If

        Catch ex As Exception
            MsgBox("エラーNo.5 KSKtableLblButton_Click")
        End Try
    End Sub

    ''' <summary>
    ''' This runs once at startup, after the lists and tables exist, and matches the list selections
    ''' to currentTime.
    ''' </summary>
    Private Sub KSKtableLabel_Start()
        Try
            '起動時

            'カレントデーター設定西暦年
            '選択時設定--------------------------------------------------------------
            LB_KyuDt_input_year.SelectedIndex = currentTime.Year - csvRecords_rSeirekitaiou(0)(0) - 1

            ' Setting SelectedIndex or Checked in code raises no Click event. The table is
            ' therefore built only by the explicit KSKtableLabel_Exp call below.
            LB_KyuDt_input_year_Click_child()


            'カレントデータ設定月
            LB_KyuDt_input_month.SelectedIndex = currentTime.Month - 1 '-1する
            '選択時設定--------------------------------------------------------------

            '干支一覧,画像、説明(値)を設定する
            KSKtableLabel_Exp()

        Catch ex As Exception
            ' A year outside the list makes the SelectedIndex assignment throw. Then no table fill
            ' runs at startup.
            MsgBox("エラーNo.6 KSKtableLabel_Start()")
        End Try
    End Sub

#End Region



End Class
