''' <summary>
''' Converts a date and time to a lunar-calendar year, leap flag, month and day by looking it up in
''' a table of rows passed to the constructor. calcCal checks the input, stores its Julian day and
''' time, and then calls calcQreki. calcQreki scans the table backward and fills the values that the
''' cQ properties return. Columns 0 to 3 of each row hold the lunar year, a leap mark, the lunar
''' month and the lunar day, and columns 4 to 6 hold a year, month and day. If the date is outside
''' the table, an error box is shown.
''' </summary>
Public Class clsTenpouRekiFrCSV

    Private m_rTenpoureki As New ArrayList

    Private CToJ As clsCToJulian
    Private m_JulianDay As Double
    Private m_Year As Integer
    Private m_Month As Integer
    Private m_Day As Integer
    Private m_Hour As Integer
    Private m_Min As Integer

    Dim TenpourekibeforeBh As Form1.YMDHM
    Dim TenpourekiafterBh As Form1.YMDHM

    Dim JDdiff As Double
    Dim TenpourekibeforeBhJD As Double
    Dim TenpourekiafterBhJD As Double


    Private m_QYear As Integer
    Private m_QMonth As Integer
    Private m_QMonthLeap As Boolean
    Private m_QDay As Integer

    Public ReadOnly Property cQYear() As Integer
        Get
            Return (m_QYear)
        End Get
    End Property
    Public ReadOnly Property cQMonth() As Integer
        Get
            Return (m_QMonth)
        End Get
    End Property
    Public ReadOnly Property cQMonthLeap() As Boolean
        Get
            Return (m_QMonthLeap)
        End Get
    End Property
    Public ReadOnly Property cQDay() As Integer
        Get
            Return (m_QDay)
        End Get
    End Property


    ''' <summary>
    ''' The argument replaces the initial empty list, and rows are read late-bound with .Item, so
    ''' each row must be indexable by column.
    ''' </summary>
    Public Sub New(ByRef p_csvRecords_Tenpoureki)
        m_rTenpoureki = p_csvRecords_Tenpoureki
    End Sub

    Public Sub calcCal( _
    ByVal p_HiStartOption As Boolean, _
    ByVal p_KokuStartOption As Boolean, _
    ByVal p_Year As Integer, _
    ByVal p_Month As Integer, _
    ByVal p_Day As Integer, _
    Optional ByVal p_Hour As Integer = 0, _
    Optional ByVal p_Min As Integer = 0)
        Dim c_Error As Boolean = False

        If p_Min < 0 Or p_Min > 60 Then c_Error = True
        If p_Hour < 0 Or p_Hour > 23 Then c_Error = True

        If p_Day < 1 Or p_Day > 31 Then c_Error = True
        If p_Month < 1 Or p_Month > 12 Then c_Error = True
        ' The lower bound matches the start of the Julian day count, noon on 1 January -4712, so
        ' earlier years and the morning of that day are refused.
        If p_Year < -4712 Then c_Error = True
        If p_Year = -4712 Then
            If p_Month = 1 Then
                If p_Day = 1 Then
                    If p_Hour < 12 Then c_Error = True
                End If
            End If
        End If

        ' Nothing is stored on error, so the Julian day and cQ values from the previous call
        ' remain.
        If c_Error Then
            MessageBox.Show("Date should be valid, and -4712.1.1.12.00.00 or more_clsCalendarMtrl", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        CToJ = New clsCToJulian
        m_JulianDay = CToJ.JulianDay(p_Year, p_Month, p_Day, p_Hour, p_Min, 0)
        m_Year = p_Year
        m_Month = p_Month
        m_Day = p_Day
        m_Hour = p_Hour
        m_Min = p_Min

        calcQreki()

    End Sub

    Private Sub calcQreki()
        ' Walks from the last row down to row 1, and row 0 is never read; with fewer than two rows
        ' the loop does not run and the out-of-range message follows.
        For I As Integer = m_rTenpoureki.Count - 1 To 1 Step -1

            TenpourekibeforeBh.m_Year = Integer.Parse(m_rTenpoureki.Item(I).Item(4))
            TenpourekibeforeBh.m_Month = Integer.Parse(m_rTenpoureki.Item(I).Item(5))
            TenpourekibeforeBh.m_Day = Integer.Parse(m_rTenpoureki.Item(I).Item(6))
            ' The input's hour and minute are copied into each table date, so Julian day
            ' differences come out in whole days.
            TenpourekibeforeBh.m_Hour = m_Hour
            TenpourekibeforeBh.m_Min = m_Min
            TenpourekibeforeBhJD = CToJ.JulianDay(TenpourekibeforeBh.m_Year, TenpourekibeforeBh.m_Month, TenpourekibeforeBh.m_Day, TenpourekibeforeBh.m_Hour, TenpourekibeforeBh.m_Min, 0)

            If m_JulianDay > TenpourekibeforeBhJD Then
                '最終行より後の日付には、その日を含む行がない
                If I = m_rTenpoureki.Count - 1 Then Exit For
                TenpourekiafterBh.m_Year = Integer.Parse(m_rTenpoureki.Item(I + 1).Item(4))
                TenpourekiafterBh.m_Month = Integer.Parse(m_rTenpoureki.Item(I + 1).Item(5))
                TenpourekiafterBh.m_Day = Integer.Parse(m_rTenpoureki.Item(I + 1).Item(6))
                TenpourekiafterBh.m_Hour = m_Hour
                TenpourekiafterBh.m_Min = m_Min
                TenpourekiafterBhJD = CToJ.JulianDay(TenpourekiafterBh.m_Year, TenpourekiafterBh.m_Month, TenpourekiafterBh.m_Day, TenpourekiafterBh.m_Hour, TenpourekiafterBh.m_Min, 0)
                JDdiff = TenpourekiafterBhJD - m_JulianDay
                m_QYear = Integer.Parse(m_rTenpoureki.Item(I + 1).Item(0))
                ' Only the exact string 閏 sets the leap flag, and any other value clears it.
                If m_rTenpoureki.Item(I + 1).Item(1) = "閏" Then
                    m_QMonthLeap = True
                Else
                    m_QMonthLeap = False
                End If

                m_QMonth = Integer.Parse(m_rTenpoureki.Item(I + 1).Item(2))
                ' The lunar day is row I + 1's day minus the gap; a row dated 2000-2-10 with lunar
                ' day 5 and an input of 2000-2-8 gives JDdiff 2 and cQDay 3.
                m_QDay = Integer.Parse(m_rTenpoureki.Item(I + 1).Item(3)) - Integer.Parse(JDdiff)
                Exit Sub
            End If

        Next
        '表の範囲外（最初の行の日付以前か、最終行の日付より後）。cQの値は前のまま
        MessageBox.Show("旧暦計算エラー！範囲外！", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub



End Class
