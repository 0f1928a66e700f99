' Holds the state of a Japanese calendar window: empty lists for calendar CSV data, fixed name
' tables indexed by number, arrays of labels, buttons and bitmaps, and the selection indexes that
' go with them. The constructor only calls InitializeComponent, so the designer half of this
' partial class must supply that method. The Imports bring in the Windows Script Host runtime
' library, the Math members and the non-generic collections that provide ArrayList.
Imports IWshRuntimeLibrary
Imports System.Math
Imports System.Collections

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '暦データのCSV関連　ここから
    '「西暦対応」、「節気」、「中気」、「土用」、「九星盤」、「天保暦と明治改暦の日」を入れる行列。
    Private csvRecords_rSeirekitaiou As New ArrayList()
    ''' <summary>
    ''' Each list is created empty with the form and holds untyped Object elements, so code that
    ''' reads one must cast each element to its record type.
    ''' </summary>
    Private csvRecords_rNihonJisa As New ArrayList()
    Private csvRecords_rSetsuki As New ArrayList()
    Private csvRecords_rChuuki As New ArrayList()
    Private csvRecords_rDoyou As New ArrayList()
    Private csvRecords_rKyuseiton As New ArrayList()
    Private csvRecords_rTenpoureki As New ArrayList()
    Private HIop As Boolean = True
    Private Const nextEra As Integer = 2019
    ''' <summary>
    ''' These object fields start as Nothing until they are assigned, so any member reached through
    ''' them before then throws a NullReferenceException.
    ''' </summary>
    Private currentCalendarMtrl As clsCalendarMtrl_KKp
    Private MendCalendarMtrl As clsCalendarMtrl_KKp
    Private MfirstCalendarMtrl As clsCalendarMtrl_KKp
    Private currentQreki As clsTenpouRekiFrCSV
    Private startNowT As Date

    Private currentTime As DateTime

    Private Current_KanShiKyusei As m_JJK
    Private intCurrent_KanShiKyusei As intJJK
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be concatenated or measured before
    ''' any era name is stored.
    ''' </summary>
    Private currentWareki As String = ""

    '曜日      Weekday()関数の戻り値　例　1（Sunday）～7（Saturday）

    Public c_JstrWeekArry() As String = {"日", "月", "火", "水", "木", "金", "土"}

    '十干　数字は５則連接法の値［干No0～9, 12Zo干No10～19, 六十干No20～29］
    '       じっかん
    Public c_JkArry() As String = {"癸", "甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬"}
    ''' <summary>
    ''' Parallel to c_JkArry: the same index gives the same stem, here followed by its element
    ''' character, for example index 1 gives 甲 and 甲木.
    ''' </summary>
    Public cc_JkArry() As String = {"癸水", "甲木", "乙木", "丙火", "丁火", "戊土", "己土", "庚金", "辛金", "壬水"}
    '十二支（獣十二支）　数字は５則連接法の値
    '         じゅうにし
    Public c_JnArry() As String = {"亥", "子", "丑", "寅", "卯", "辰", "巳", "午", "未", "申", "酉", "戌"}
    ''' <summary>
    ''' cc_JnArry and c_JnTmArry run parallel to c_JnArry from 亥 at index 0, so one branch number
    ''' selects the same branch in all three; index 1 gives 子, 子水 and the hours from 23 to 01.
    ''' </summary>
    Public cc_JnArry() As String = {"亥水", "子水", "丑土", "寅木", "卯木", "辰土", "巳火", "午火", "未土", "申金", "酉金", "戌土"}
    Public c_JnTmArry() As String = {"亥 (21時～23時)", "子 (前23時～01時)", "丑 (01時～03時)", "寅 (03時～05時)", "卯 (05時～07時)", "辰 (07時～09時)", "巳 (09時～11時)", "午 (11時～13時)", "未 (13時～15時)", "申 (15時～17時)", "酉 (17時～19時)", "戌 (19時～21時)"}

    '九星
    Public c_KyuseiArry() As String = {"九紫", "一白", "二黒", "三碧", "四緑", "五黄", "六白", "七赤", "八白"}
    '五行
    '     行気　　　　　　学名　　＝　惑星
    '木気　　＝　Wood　　　　 ＝　木星 
    Public c_GoArry() As String = {"木", "火", "土", "金", "水"}
    '火気　　＝　Fire　　　　 ＝　火星 
    '土気　　＝　Earth　　　　＝　土星
    '金気　　＝　Metal　　　　＝　金星
    '水気　　＝　Water　　　　＝　水星
    '五行の関係
    '五行相生　　　　
    '(1)木生火（もくしょうか）　木が燃えて火を生じる。
    '(2)火生土（かしょうど）　　物が燃えると灰（土）が出来る。
    '(3)土生金（どしょうきん）　地中の中より金属が採掘される。
    '(4)金生水（きんしょうすい）金属の表面に水滴が付く。
    '(5)水生木（すいしょうもく）水（雨）が降り、木が育つ。
    '(6)木尅土（もくこくど）　　木は根を張ることで、土の崩れを止める。
    '(7)火尅金（かこくきん）　　火は金を溶かす。
    '(8)土尅水（どこくすい）　　堤は水流を制する。
    '(9)金尅木（きんこくもく）　刃物（金）は木を切る。
    '(10)水尅火（すいこくか）　　水は火を消す。

    '九星五行による九星の属性
    Public c_GoReArry() As String = {"自星", "泄星", "財星", "官星", "印星"} '自星(同行),泄星(我が生じる),財星(我が尅する),官星(我を尅する),印星(我を生じる)
    ''' <summary>
    ''' Parallel to c_GoReArry, giving the same five relations in words in the same order.
    ''' </summary>
    Public cc_GoReArry() As String = {"我", "我が生ず", "我が尅す", "我を尅す", "我を生ず"}
    '節気（二十四節気）
    Public c_SetsukiArry() As String = {"春分", "清明", "穀雨", "立夏", "小満", "芒種", "夏至", "小暑", "大暑", "立秋", "処暑", "白露", "秋分", "寒露", "霜降", "立冬", "小雪", "大雪", "冬至", "小寒", "大寒", "立春", "雨水", "啓蟄"}

    '土用の分類
    Public c_DoyouArry() As String = {"春土用", "夏土用", "秋土用", "冬土用"}
    '六曜  0 大安,1 赤口,2 先勝,3 友引,4 先負,5 仏滅
    Public c_RokuyouArry() As String = {"大安", "赤口", "先勝", "友引", "先負", "仏滅"}

    ''' <summary>
    ''' These control arrays are declared without a size, so they stay Nothing until they are
    ''' allocated.
    ''' </summary>
    Private KSKtableLabel() As System.Windows.Forms.Label
    Private KSKtableLblButton() As System.Windows.Forms.Button
    ''' <summary>
    ''' 11 equals the last index of the twelve-entry branch tables.
    ''' </summary>
    Private Const MAXLabel As Integer = 11
    Private Const MAXLblButton As Integer = 30
    Private LblButtonSelectIndex As Integer
    Private LblButtonSelectSetsuIndex As Integer
    ''' <summary>
    ''' A VB array declared with (4) has five elements, indexes 0 to 4.
    ''' </summary>
    Private LB_KyuDt_input_year_Sel(4) As Integer
    Private intMend_KanShiKyusei As intJJK
    Private Mendday As Integer
    Private TonStartDay As Integer
    Private intQYear As Integer
    Private intQMonth As Integer
    Private QMonthLeap As Boolean
    Private intQDay As Integer
    Private KSKtableLblButtonTm_shi() As System.Windows.Forms.ButtonBase
    Private KSKtableLblButtonTm_kan() As System.Windows.Forms.Label
    Private KSKtableLblButtonTm_kyu() As System.Windows.Forms.Label
    Private Const MAXLabelTm_shi As Integer = 11
    Private Const MAXLabelTm_kan As Integer = 64
    Private Const MAXLabelTm_kyu As Integer = 79
    Private LblButtonSelectIndexTm_shi As Integer
    Private LblButtonSelectIndexTm_kan As Integer
    Private LblButtonSelectIndexTm_kyu As Integer
    Private LblButtonSelectIndexTm_kanTgt As Integer
    Private LblButtonSelectIndexTm_kyuTgt As Integer
    Private nextEraname_SeirekiY As Integer
    Private nextEraname_SeirekiM As Integer
    Private nextEraname_SeirekiD As Integer
    Private nextEraname_Name As String
    Private nextEraname_NameK As String
    ''' <summary>
    ''' Nine slots, indexes 0 to 8, matching the nine entries of c_KyuseiArry; JnZu below has
    ''' twelve, matching c_JnArry.
    ''' </summary>
    Private KyuseiZu(8) As System.Drawing.Bitmap
    Private JnZu(11) As System.Drawing.Bitmap
    Private c_KyuseiZu_X As Integer = 24
    Private c_KyuseiZu_Y As Integer = 24
    ''' <summary>
    ''' Both arrays have twelve entries, one for each JnZu slot at the same index.
    ''' </summary>
    Private c_JnZu_X_Arry() As Integer = {31, 83, 40, 23, 1, 16, 33, 83, 39, 25, 4, 15}
    Private c_JnZu_Y_Arry() As Integer = {22, 3, 15, 32, 83, 40, 22, 3, 18, 32, 83, 39}

    Private Const fld_pic As String = "kanshikyuseifolder_picture"
    Private Const fld_txt As String = "kanshikyuseifolder_text"

    'Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so handlers that name these items in a Handles clause attach when the
    ''' designer assigns them.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 切り取りToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
