Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lbl_KyuDt_notice3 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice1 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_1Day = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice2 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_1Kanshikyusei = New System.Windows.Forms.Label
        Me.grbx_KyuDt_Jidai = New System.Windows.Forms.GroupBox
        Me.rbtn_KyuDt_Next = New System.Windows.Forms.RadioButton
        Me.rbtn_KyuDt_Heisei = New System.Windows.Forms.RadioButton
        Me.rbtn_KyuDt_Shouwa = New System.Windows.Forms.RadioButton
        Me.rbtn_KyuDt_Taisyou = New System.Windows.Forms.RadioButton
        Me.rbtn_KyuDt_Meiji = New System.Windows.Forms.RadioButton
        Me.LB_KyuDt_input_month = New System.Windows.Forms.ListBox
        Me.lbl_KyuDt_1Month = New System.Windows.Forms.Label
        Me.LB_KyuDt_input_year = New System.Windows.Forms.ListBox
        Me.lbl_KyuDt_1Year = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lbl_KyuDt_2Day = New System.Windows.Forms.Label
        Me.lbl_KyuDt_2Kanshikyusei = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice22 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice21 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_25 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_21 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_23 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_24 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_22 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.btn_tab3_2 = New System.Windows.Forms.Button
        Me.btn_tab3_1 = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.lbl_KyuDt_notice42 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice41 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_44H = New System.Windows.Forms.Label
        Me.lbl_KyuDt_43D = New System.Windows.Forms.Label
        Me.lbl_KyuDt_42M = New System.Windows.Forms.Label
        Me.lbl_KyuDt_41Y = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.lbl_KyuDt_notice60 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice59 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice54 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice53 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice52 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice58 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice57 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice56 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice55 = New System.Windows.Forms.Label
        Me.lbl_KyuDt_notice51 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Menu_Close = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_SaveImage = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grbx_KyuDt_Jidai.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(31, 36)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1103, 665)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_notice3)
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_notice1)
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_1Day)
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_notice2)
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_1Kanshikyusei)
        Me.TabPage1.Controls.Add(Me.grbx_KyuDt_Jidai)
        Me.TabPage1.Controls.Add(Me.LB_KyuDt_input_month)
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_1Month)
        Me.TabPage1.Controls.Add(Me.LB_KyuDt_input_year)
        Me.TabPage1.Controls.Add(Me.lbl_KyuDt_1Year)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1095, 636)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "年月日一覧"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbl_KyuDt_notice3
        '
        Me.lbl_KyuDt_notice3.AutoSize = True
        Me.lbl_KyuDt_notice3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice3.Location = New System.Drawing.Point(665, 46)
        Me.lbl_KyuDt_notice3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice3.Name = "lbl_KyuDt_notice3"
        Me.lbl_KyuDt_notice3.Size = New System.Drawing.Size(217, 15)
        Me.lbl_KyuDt_notice3.TabIndex = 140
        Me.lbl_KyuDt_notice3.Text = "時刻選択は時刻一覧で可能です。"
        '
        'lbl_KyuDt_notice1
        '
        Me.lbl_KyuDt_notice1.AutoSize = True
        Me.lbl_KyuDt_notice1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice1.Location = New System.Drawing.Point(665, 8)
        Me.lbl_KyuDt_notice1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice1.Name = "lbl_KyuDt_notice1"
        Me.lbl_KyuDt_notice1.Size = New System.Drawing.Size(309, 15)
        Me.lbl_KyuDt_notice1.TabIndex = 139
        Me.lbl_KyuDt_notice1.Text = "年月選択リストをクリックすると表示が更新されます。"
        '
        'lbl_KyuDt_1Day
        '
        Me.lbl_KyuDt_1Day.AutoSize = True
        Me.lbl_KyuDt_1Day.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_1Day.Location = New System.Drawing.Point(12, 4)
        Me.lbl_KyuDt_1Day.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_1Day.Name = "lbl_KyuDt_1Day"
        Me.lbl_KyuDt_1Day.Size = New System.Drawing.Size(29, 20)
        Me.lbl_KyuDt_1Day.TabIndex = 137
        Me.lbl_KyuDt_1Day.Text = "日"
        '
        'lbl_KyuDt_notice2
        '
        Me.lbl_KyuDt_notice2.AutoSize = True
        Me.lbl_KyuDt_notice2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice2.Location = New System.Drawing.Point(665, 28)
        Me.lbl_KyuDt_notice2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice2.Name = "lbl_KyuDt_notice2"
        Me.lbl_KyuDt_notice2.Size = New System.Drawing.Size(347, 15)
        Me.lbl_KyuDt_notice2.TabIndex = 136
        Me.lbl_KyuDt_notice2.Text = "日の欄をクリックすると時刻一覧の日干支が更新されます。"
        '
        'lbl_KyuDt_1Kanshikyusei
        '
        Me.lbl_KyuDt_1Kanshikyusei.AutoSize = True
        Me.lbl_KyuDt_1Kanshikyusei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_1Kanshikyusei.Location = New System.Drawing.Point(12, 29)
        Me.lbl_KyuDt_1Kanshikyusei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_1Kanshikyusei.Name = "lbl_KyuDt_1Kanshikyusei"
        Me.lbl_KyuDt_1Kanshikyusei.Size = New System.Drawing.Size(189, 20)
        Me.lbl_KyuDt_1Kanshikyusei.TabIndex = 135
        Me.lbl_KyuDt_1Kanshikyusei.Text = "干支年干支月干支日"
        '
        'grbx_KyuDt_Jidai
        '
        Me.grbx_KyuDt_Jidai.Controls.Add(Me.rbtn_KyuDt_Next)
        Me.grbx_KyuDt_Jidai.Controls.Add(Me.rbtn_KyuDt_Heisei)
        Me.grbx_KyuDt_Jidai.Controls.Add(Me.rbtn_KyuDt_Shouwa)
        Me.grbx_KyuDt_Jidai.Controls.Add(Me.rbtn_KyuDt_Taisyou)
        Me.grbx_KyuDt_Jidai.Controls.Add(Me.rbtn_KyuDt_Meiji)
        Me.grbx_KyuDt_Jidai.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grbx_KyuDt_Jidai.Location = New System.Drawing.Point(16, 71)
        Me.grbx_KyuDt_Jidai.Margin = New System.Windows.Forms.Padding(4)
        Me.grbx_KyuDt_Jidai.Name = "grbx_KyuDt_Jidai"
        Me.grbx_KyuDt_Jidai.Padding = New System.Windows.Forms.Padding(4)
        Me.grbx_KyuDt_Jidai.Size = New System.Drawing.Size(89, 192)
        Me.grbx_KyuDt_Jidai.TabIndex = 134
        Me.grbx_KyuDt_Jidai.TabStop = False
        '
        'rbtn_KyuDt_Next
        '
        Me.rbtn_KyuDt_Next.AutoSize = True
        Me.rbtn_KyuDt_Next.Checked = True
        Me.rbtn_KyuDt_Next.Location = New System.Drawing.Point(12, 162)
        Me.rbtn_KyuDt_Next.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtn_KyuDt_Next.Name = "rbtn_KyuDt_Next"
        Me.rbtn_KyuDt_Next.Size = New System.Drawing.Size(58, 19)
        Me.rbtn_KyuDt_Next.TabIndex = 9
        Me.rbtn_KyuDt_Next.TabStop = True
        Me.rbtn_KyuDt_Next.Text = "令和"
        Me.rbtn_KyuDt_Next.UseVisualStyleBackColor = True
        '
        'rbtn_KyuDt_Heisei
        '
        Me.rbtn_KyuDt_Heisei.AutoSize = True
        Me.rbtn_KyuDt_Heisei.Location = New System.Drawing.Point(12, 125)
        Me.rbtn_KyuDt_Heisei.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtn_KyuDt_Heisei.Name = "rbtn_KyuDt_Heisei"
        Me.rbtn_KyuDt_Heisei.Size = New System.Drawing.Size(58, 19)
        Me.rbtn_KyuDt_Heisei.TabIndex = 8
        Me.rbtn_KyuDt_Heisei.Text = "平成"
        Me.rbtn_KyuDt_Heisei.UseVisualStyleBackColor = True
        '
        'rbtn_KyuDt_Shouwa
        '
        Me.rbtn_KyuDt_Shouwa.AutoSize = True
        Me.rbtn_KyuDt_Shouwa.Location = New System.Drawing.Point(12, 88)
        Me.rbtn_KyuDt_Shouwa.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtn_KyuDt_Shouwa.Name = "rbtn_KyuDt_Shouwa"
        Me.rbtn_KyuDt_Shouwa.Size = New System.Drawing.Size(58, 19)
        Me.rbtn_KyuDt_Shouwa.TabIndex = 7
        Me.rbtn_KyuDt_Shouwa.Text = "昭和"
        Me.rbtn_KyuDt_Shouwa.UseVisualStyleBackColor = True
        '
        'rbtn_KyuDt_Taisyou
        '
        Me.rbtn_KyuDt_Taisyou.AutoSize = True
        Me.rbtn_KyuDt_Taisyou.Location = New System.Drawing.Point(12, 50)
        Me.rbtn_KyuDt_Taisyou.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtn_KyuDt_Taisyou.Name = "rbtn_KyuDt_Taisyou"
        Me.rbtn_KyuDt_Taisyou.Size = New System.Drawing.Size(58, 19)
        Me.rbtn_KyuDt_Taisyou.TabIndex = 5
        Me.rbtn_KyuDt_Taisyou.Text = "大正"
        Me.rbtn_KyuDt_Taisyou.UseVisualStyleBackColor = True
        '
        'rbtn_KyuDt_Meiji
        '
        Me.rbtn_KyuDt_Meiji.AutoSize = True
        Me.rbtn_KyuDt_Meiji.Location = New System.Drawing.Point(12, 12)
        Me.rbtn_KyuDt_Meiji.Margin = New System.Windows.Forms.Padding(4)
        Me.rbtn_KyuDt_Meiji.Name = "rbtn_KyuDt_Meiji"
        Me.rbtn_KyuDt_Meiji.Size = New System.Drawing.Size(58, 19)
        Me.rbtn_KyuDt_Meiji.TabIndex = 6
        Me.rbtn_KyuDt_Meiji.Text = "明治"
        Me.rbtn_KyuDt_Meiji.UseVisualStyleBackColor = True
        '
        'LB_KyuDt_input_month
        '
        Me.LB_KyuDt_input_month.AllowDrop = True
        Me.LB_KyuDt_input_month.FormattingEnabled = True
        Me.LB_KyuDt_input_month.ItemHeight = 15
        Me.LB_KyuDt_input_month.Location = New System.Drawing.Point(303, 62)
        Me.LB_KyuDt_input_month.Margin = New System.Windows.Forms.Padding(4)
        Me.LB_KyuDt_input_month.Name = "LB_KyuDt_input_month"
        Me.LB_KyuDt_input_month.Size = New System.Drawing.Size(65, 199)
        Me.LB_KyuDt_input_month.TabIndex = 133
        '
        'lbl_KyuDt_1Month
        '
        Me.lbl_KyuDt_1Month.AutoSize = True
        Me.lbl_KyuDt_1Month.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_1Month.Location = New System.Drawing.Point(373, 54)
        Me.lbl_KyuDt_1Month.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_1Month.Name = "lbl_KyuDt_1Month"
        Me.lbl_KyuDt_1Month.Size = New System.Drawing.Size(29, 20)
        Me.lbl_KyuDt_1Month.TabIndex = 132
        Me.lbl_KyuDt_1Month.Text = "月"
        '
        'LB_KyuDt_input_year
        '
        Me.LB_KyuDt_input_year.AllowDrop = True
        Me.LB_KyuDt_input_year.FormattingEnabled = True
        Me.LB_KyuDt_input_year.ItemHeight = 15
        Me.LB_KyuDt_input_year.Location = New System.Drawing.Point(113, 62)
        Me.LB_KyuDt_input_year.Margin = New System.Windows.Forms.Padding(4)
        Me.LB_KyuDt_input_year.Name = "LB_KyuDt_input_year"
        Me.LB_KyuDt_input_year.Size = New System.Drawing.Size(145, 199)
        Me.LB_KyuDt_input_year.TabIndex = 131
        '
        'lbl_KyuDt_1Year
        '
        Me.lbl_KyuDt_1Year.AutoSize = True
        Me.lbl_KyuDt_1Year.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_1Year.Location = New System.Drawing.Point(263, 54)
        Me.lbl_KyuDt_1Year.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_1Year.Name = "lbl_KyuDt_1Year"
        Me.lbl_KyuDt_1Year.Size = New System.Drawing.Size(29, 20)
        Me.lbl_KyuDt_1Year.TabIndex = 130
        Me.lbl_KyuDt_1Year.Text = "年"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_2Day)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_2Kanshikyusei)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_notice22)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_notice21)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_25)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_21)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_23)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_24)
        Me.TabPage2.Controls.Add(Me.lbl_KyuDt_22)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1095, 636)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "時刻一覧"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lbl_KyuDt_2Day
        '
        Me.lbl_KyuDt_2Day.AutoSize = True
        Me.lbl_KyuDt_2Day.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_2Day.Location = New System.Drawing.Point(8, 4)
        Me.lbl_KyuDt_2Day.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_2Day.Name = "lbl_KyuDt_2Day"
        Me.lbl_KyuDt_2Day.Size = New System.Drawing.Size(29, 20)
        Me.lbl_KyuDt_2Day.TabIndex = 140
        Me.lbl_KyuDt_2Day.Text = "日"
        '
        'lbl_KyuDt_2Kanshikyusei
        '
        Me.lbl_KyuDt_2Kanshikyusei.AutoSize = True
        Me.lbl_KyuDt_2Kanshikyusei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_2Kanshikyusei.Location = New System.Drawing.Point(8, 30)
        Me.lbl_KyuDt_2Kanshikyusei.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_2Kanshikyusei.Name = "lbl_KyuDt_2Kanshikyusei"
        Me.lbl_KyuDt_2Kanshikyusei.Size = New System.Drawing.Size(189, 20)
        Me.lbl_KyuDt_2Kanshikyusei.TabIndex = 139
        Me.lbl_KyuDt_2Kanshikyusei.Text = "干支年干支月干支日"
        '
        'lbl_KyuDt_notice22
        '
        Me.lbl_KyuDt_notice22.AutoSize = True
        Me.lbl_KyuDt_notice22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice22.Location = New System.Drawing.Point(509, 35)
        Me.lbl_KyuDt_notice22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice22.Name = "lbl_KyuDt_notice22"
        Me.lbl_KyuDt_notice22.Size = New System.Drawing.Size(453, 15)
        Me.lbl_KyuDt_notice22.TabIndex = 138
        Me.lbl_KyuDt_notice22.Text = "本欄のカーソルが""手""に表示される時支をクリックすると、変更表示されます。"
        '
        'lbl_KyuDt_notice21
        '
        Me.lbl_KyuDt_notice21.AutoSize = True
        Me.lbl_KyuDt_notice21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice21.Location = New System.Drawing.Point(511, 12)
        Me.lbl_KyuDt_notice21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice21.Name = "lbl_KyuDt_notice21"
        Me.lbl_KyuDt_notice21.Size = New System.Drawing.Size(513, 15)
        Me.lbl_KyuDt_notice21.TabIndex = 137
        Me.lbl_KyuDt_notice21.Text = "年月日一覧で日の欄をクリックすると、本欄の日干・日支・陽遁/陰遁が選択されます。"
        '
        'lbl_KyuDt_25
        '
        Me.lbl_KyuDt_25.BackColor = System.Drawing.Color.MistyRose
        Me.lbl_KyuDt_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_25.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_25.Location = New System.Drawing.Point(640, 62)
        Me.lbl_KyuDt_25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_25.Name = "lbl_KyuDt_25"
        Me.lbl_KyuDt_25.Size = New System.Drawing.Size(83, 31)
        Me.lbl_KyuDt_25.TabIndex = 23
        Me.lbl_KyuDt_25.Text = "時九星"
        Me.lbl_KyuDt_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_21
        '
        Me.lbl_KyuDt_21.BackColor = System.Drawing.Color.MistyRose
        Me.lbl_KyuDt_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_21.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_21.Location = New System.Drawing.Point(387, 62)
        Me.lbl_KyuDt_21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_21.Name = "lbl_KyuDt_21"
        Me.lbl_KyuDt_21.Size = New System.Drawing.Size(55, 31)
        Me.lbl_KyuDt_21.TabIndex = 22
        Me.lbl_KyuDt_21.Text = "時支"
        Me.lbl_KyuDt_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_23
        '
        Me.lbl_KyuDt_23.BackColor = System.Drawing.Color.MistyRose
        Me.lbl_KyuDt_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_23.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_23.Location = New System.Drawing.Point(53, 62)
        Me.lbl_KyuDt_23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_23.Name = "lbl_KyuDt_23"
        Me.lbl_KyuDt_23.Size = New System.Drawing.Size(55, 31)
        Me.lbl_KyuDt_23.TabIndex = 21
        Me.lbl_KyuDt_23.Text = "時干"
        Me.lbl_KyuDt_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_24
        '
        Me.lbl_KyuDt_24.BackColor = System.Drawing.Color.LightYellow
        Me.lbl_KyuDt_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_24.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_24.Location = New System.Drawing.Point(53, 125)
        Me.lbl_KyuDt_24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_24.Name = "lbl_KyuDt_24"
        Me.lbl_KyuDt_24.Size = New System.Drawing.Size(279, 31)
        Me.lbl_KyuDt_24.TabIndex = 18
        Me.lbl_KyuDt_24.Text = "日干"
        Me.lbl_KyuDt_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_22
        '
        Me.lbl_KyuDt_22.BackColor = System.Drawing.Color.LightYellow
        Me.lbl_KyuDt_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_22.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_22.Location = New System.Drawing.Point(387, 156)
        Me.lbl_KyuDt_22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_22.Name = "lbl_KyuDt_22"
        Me.lbl_KyuDt_22.Size = New System.Drawing.Size(199, 31)
        Me.lbl_KyuDt_22.TabIndex = 17
        Me.lbl_KyuDt_22.Text = "(時刻)"
        Me.lbl_KyuDt_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.btn_tab3_2)
        Me.TabPage3.Controls.Add(Me.btn_tab3_1)
        Me.TabPage3.Controls.Add(Me.RichTextBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(1095, 636)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "テキストボックス表示"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(856, 149)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 40)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "消去"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_tab3_2
        '
        Me.btn_tab3_2.Location = New System.Drawing.Point(856, 226)
        Me.btn_tab3_2.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_tab3_2.Name = "btn_tab3_2"
        Me.btn_tab3_2.Size = New System.Drawing.Size(167, 40)
        Me.btn_tab3_2.TabIndex = 2
        Me.btn_tab3_2.Text = "テキスト保存"
        Me.btn_tab3_2.UseVisualStyleBackColor = True
        '
        'btn_tab3_1
        '
        Me.btn_tab3_1.Location = New System.Drawing.Point(856, 52)
        Me.btn_tab3_1.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_tab3_1.Name = "btn_tab3_1"
        Me.btn_tab3_1.Size = New System.Drawing.Size(167, 60)
        Me.btn_tab3_1.TabIndex = 1
        Me.btn_tab3_1.Text = "選択中干支九星" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示(文末)"
        Me.btn_tab3_1.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(121, 52)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(657, 495)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.切り取りToolStripMenuItem, Me.貼り付けToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(131, 76)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(130, 24)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '切り取りToolStripMenuItem
        '
        Me.切り取りToolStripMenuItem.Name = "切り取りToolStripMenuItem"
        Me.切り取りToolStripMenuItem.Size = New System.Drawing.Size(130, 24)
        Me.切り取りToolStripMenuItem.Text = "切り取り"
        '
        '貼り付けToolStripMenuItem
        '
        Me.貼り付けToolStripMenuItem.Name = "貼り付けToolStripMenuItem"
        Me.貼り付けToolStripMenuItem.Size = New System.Drawing.Size(130, 24)
        Me.貼り付けToolStripMenuItem.Text = "貼り付け"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lbl_KyuDt_notice42)
        Me.TabPage4.Controls.Add(Me.lbl_KyuDt_notice41)
        Me.TabPage4.Controls.Add(Me.lbl_KyuDt_44H)
        Me.TabPage4.Controls.Add(Me.lbl_KyuDt_43D)
        Me.TabPage4.Controls.Add(Me.lbl_KyuDt_42M)
        Me.TabPage4.Controls.Add(Me.lbl_KyuDt_41Y)
        Me.TabPage4.Controls.Add(Me.PictureBox4)
        Me.TabPage4.Controls.Add(Me.PictureBox3)
        Me.TabPage4.Controls.Add(Me.PictureBox2)
        Me.TabPage4.Controls.Add(Me.PictureBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1095, 636)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "九星図"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lbl_KyuDt_notice42
        '
        Me.lbl_KyuDt_notice42.AutoSize = True
        Me.lbl_KyuDt_notice42.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice42.Location = New System.Drawing.Point(743, 39)
        Me.lbl_KyuDt_notice42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice42.Name = "lbl_KyuDt_notice42"
        Me.lbl_KyuDt_notice42.Size = New System.Drawing.Size(219, 15)
        Me.lbl_KyuDt_notice42.TabIndex = 139
        Me.lbl_KyuDt_notice42.Text = "暗剣殺方位：ア、破方位：破　表示"
        '
        'lbl_KyuDt_notice41
        '
        Me.lbl_KyuDt_notice41.AutoSize = True
        Me.lbl_KyuDt_notice41.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice41.Location = New System.Drawing.Point(743, 24)
        Me.lbl_KyuDt_notice41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice41.Name = "lbl_KyuDt_notice41"
        Me.lbl_KyuDt_notice41.Size = New System.Drawing.Size(305, 15)
        Me.lbl_KyuDt_notice41.TabIndex = 138
        Me.lbl_KyuDt_notice41.Text = "年月日時の変更は各一覧タブで選択してください。"
        '
        'lbl_KyuDt_44H
        '
        Me.lbl_KyuDt_44H.AutoSize = True
        Me.lbl_KyuDt_44H.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_KyuDt_44H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_44H.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_44H.Location = New System.Drawing.Point(577, 321)
        Me.lbl_KyuDt_44H.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_44H.Name = "lbl_KyuDt_44H"
        Me.lbl_KyuDt_44H.Size = New System.Drawing.Size(71, 22)
        Me.lbl_KyuDt_44H.TabIndex = 25
        Me.lbl_KyuDt_44H.Text = "時九星"
        Me.lbl_KyuDt_44H.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_43D
        '
        Me.lbl_KyuDt_43D.AutoSize = True
        Me.lbl_KyuDt_43D.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_KyuDt_43D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_43D.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_43D.Location = New System.Drawing.Point(164, 321)
        Me.lbl_KyuDt_43D.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_43D.Name = "lbl_KyuDt_43D"
        Me.lbl_KyuDt_43D.Size = New System.Drawing.Size(71, 22)
        Me.lbl_KyuDt_43D.TabIndex = 24
        Me.lbl_KyuDt_43D.Text = "日九星"
        Me.lbl_KyuDt_43D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_42M
        '
        Me.lbl_KyuDt_42M.AutoSize = True
        Me.lbl_KyuDt_42M.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_KyuDt_42M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_42M.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_42M.Location = New System.Drawing.Point(577, 22)
        Me.lbl_KyuDt_42M.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_42M.Name = "lbl_KyuDt_42M"
        Me.lbl_KyuDt_42M.Size = New System.Drawing.Size(71, 22)
        Me.lbl_KyuDt_42M.TabIndex = 23
        Me.lbl_KyuDt_42M.Text = "月九星"
        Me.lbl_KyuDt_42M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyuDt_41Y
        '
        Me.lbl_KyuDt_41Y.AutoSize = True
        Me.lbl_KyuDt_41Y.BackColor = System.Drawing.Color.LightCyan
        Me.lbl_KyuDt_41Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_KyuDt_41Y.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_41Y.Location = New System.Drawing.Point(164, 22)
        Me.lbl_KyuDt_41Y.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_41Y.Name = "lbl_KyuDt_41Y"
        Me.lbl_KyuDt_41Y.Size = New System.Drawing.Size(71, 22)
        Me.lbl_KyuDt_41Y.TabIndex = 22
        Me.lbl_KyuDt_41Y.Text = "年九星"
        Me.lbl_KyuDt_41Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(577, 356)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(266, 250)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(164, 356)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(266, 250)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(577, 58)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(266, 250)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(164, 58)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(266, 250)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice60)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice59)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice54)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice53)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice52)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice58)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice57)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice56)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice55)
        Me.TabPage5.Controls.Add(Me.lbl_KyuDt_notice51)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Size = New System.Drawing.Size(1095, 636)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "補足説明"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lbl_KyuDt_notice60
        '
        Me.lbl_KyuDt_notice60.AutoSize = True
        Me.lbl_KyuDt_notice60.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice60.Location = New System.Drawing.Point(60, 310)
        Me.lbl_KyuDt_notice60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice60.Name = "lbl_KyuDt_notice60"
        Me.lbl_KyuDt_notice60.Size = New System.Drawing.Size(178, 20)
        Me.lbl_KyuDt_notice60.TabIndex = 145
        Me.lbl_KyuDt_notice60.Text = "・本ソフトの有効期限"
        '
        'lbl_KyuDt_notice59
        '
        Me.lbl_KyuDt_notice59.AutoSize = True
        Me.lbl_KyuDt_notice59.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice59.Location = New System.Drawing.Point(60, 261)
        Me.lbl_KyuDt_notice59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice59.Name = "lbl_KyuDt_notice59"
        Me.lbl_KyuDt_notice59.Size = New System.Drawing.Size(566, 20)
        Me.lbl_KyuDt_notice59.TabIndex = 144
        Me.lbl_KyuDt_notice59.Text = "・時刻不明の場合は、午の刻など推定・試行してみることをお勧めします"
        '
        'lbl_KyuDt_notice54
        '
        Me.lbl_KyuDt_notice54.AutoSize = True
        Me.lbl_KyuDt_notice54.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice54.Location = New System.Drawing.Point(60, 108)
        Me.lbl_KyuDt_notice54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice54.Name = "lbl_KyuDt_notice54"
        Me.lbl_KyuDt_notice54.Size = New System.Drawing.Size(725, 20)
        Me.lbl_KyuDt_notice54.TabIndex = 143
        Me.lbl_KyuDt_notice54.Text = "・九星図タブには、九星図が表示されます。""ア""は暗剣殺、""破""は支の対向・破の方向です"
        '
        'lbl_KyuDt_notice53
        '
        Me.lbl_KyuDt_notice53.AutoSize = True
        Me.lbl_KyuDt_notice53.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice53.Location = New System.Drawing.Point(60, 88)
        Me.lbl_KyuDt_notice53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice53.Name = "lbl_KyuDt_notice53"
        Me.lbl_KyuDt_notice53.Size = New System.Drawing.Size(886, 20)
        Me.lbl_KyuDt_notice53.TabIndex = 142
        Me.lbl_KyuDt_notice53.Text = "・起動後、年月一覧タブで年・月・日を、時刻一覧タブで時を選択すると、対応する干支九星等の表示と" & _
            "なります"
        '
        'lbl_KyuDt_notice52
        '
        Me.lbl_KyuDt_notice52.AutoSize = True
        Me.lbl_KyuDt_notice52.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice52.Location = New System.Drawing.Point(60, 68)
        Me.lbl_KyuDt_notice52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice52.Name = "lbl_KyuDt_notice52"
        Me.lbl_KyuDt_notice52.Size = New System.Drawing.Size(588, 20)
        Me.lbl_KyuDt_notice52.TabIndex = 141
        Me.lbl_KyuDt_notice52.Text = "・本ソフトを起動すると、起動時の干支九星等が黄色背景で表示されます"
        '
        'lbl_KyuDt_notice58
        '
        Me.lbl_KyuDt_notice58.AutoSize = True
        Me.lbl_KyuDt_notice58.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice58.Location = New System.Drawing.Point(60, 222)
        Me.lbl_KyuDt_notice58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice58.Name = "lbl_KyuDt_notice58"
        Me.lbl_KyuDt_notice58.Size = New System.Drawing.Size(468, 20)
        Me.lbl_KyuDt_notice58.TabIndex = 140
        Me.lbl_KyuDt_notice58.Text = "・時刻は、0分は前の刻、0分過ぎから該当の刻としています"
        '
        'lbl_KyuDt_notice57
        '
        Me.lbl_KyuDt_notice57.AutoSize = True
        Me.lbl_KyuDt_notice57.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice57.Location = New System.Drawing.Point(60, 202)
        Me.lbl_KyuDt_notice57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice57.Name = "lbl_KyuDt_notice57"
        Me.lbl_KyuDt_notice57.Size = New System.Drawing.Size(807, 20)
        Me.lbl_KyuDt_notice57.TabIndex = 137
        Me.lbl_KyuDt_notice57.Text = "・日の開始は23時過ぎとしています。23時過ぎに本ソフトを立ち上げた場合は、翌日として表示されます"
        '
        'lbl_KyuDt_notice56
        '
        Me.lbl_KyuDt_notice56.AutoSize = True
        Me.lbl_KyuDt_notice56.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice56.Location = New System.Drawing.Point(60, 182)
        Me.lbl_KyuDt_notice56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice56.Name = "lbl_KyuDt_notice56"
        Me.lbl_KyuDt_notice56.Size = New System.Drawing.Size(165, 20)
        Me.lbl_KyuDt_notice56.TabIndex = 136
        Me.lbl_KyuDt_notice56.Text = "・月の開始は節入り"
        '
        'lbl_KyuDt_notice55
        '
        Me.lbl_KyuDt_notice55.AutoSize = True
        Me.lbl_KyuDt_notice55.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice55.Location = New System.Drawing.Point(60, 162)
        Me.lbl_KyuDt_notice55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice55.Name = "lbl_KyuDt_notice55"
        Me.lbl_KyuDt_notice55.Size = New System.Drawing.Size(152, 20)
        Me.lbl_KyuDt_notice55.TabIndex = 135
        Me.lbl_KyuDt_notice55.Text = "・年の開始は立春"
        '
        'lbl_KyuDt_notice51
        '
        Me.lbl_KyuDt_notice51.AutoSize = True
        Me.lbl_KyuDt_notice51.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyuDt_notice51.Location = New System.Drawing.Point(60, 20)
        Me.lbl_KyuDt_notice51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_KyuDt_notice51.Name = "lbl_KyuDt_notice51"
        Me.lbl_KyuDt_notice51.Size = New System.Drawing.Size(454, 20)
        Me.lbl_KyuDt_notice51.TabIndex = 133
        Me.lbl_KyuDt_notice51.Text = "・本ソフトで表示される干支九星は定気法に基づきます。"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Close, Me.Menu_SaveImage})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1119, 31)
        Me.MenuStrip1.TabIndex = 137
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_Close
        '
        Me.Menu_Close.Name = "Menu_Close"
        Me.Menu_Close.Size = New System.Drawing.Size(54, 27)
        Me.Menu_Close.Text = "終了"
        '
        'Menu_SaveImage
        '
        Me.Menu_SaveImage.Name = "Menu_SaveImage"
        Me.Menu_SaveImage.Size = New System.Drawing.Size(114, 27)
        Me.Menu_SaveImage.Text = "表示画像保存"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1119, 704)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "干支　九星"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grbx_KyuDt_Jidai.ResumeLayout(False)
        Me.grbx_KyuDt_Jidai.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
