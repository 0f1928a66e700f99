' Nests three data-only structures in Form1, each holding public fields with no methods: one holds
' year, month, day, hour, minute and a string, one holds integer and Boolean values, and one holds
' String fields named after the integer ones.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A new instance starts with every Integer at zero and m_Simbol as Nothing until the caller
    ''' sets them.
    ''' </summary>
    Public Structure YMDHM
        Public m_Year As Integer
        Public m_Month As Integer
        Public m_Day As Integer
        Public m_Hour As Integer
        Public m_Min As Integer
        Public m_Simbol As String
    End Structure

    '自作構造体'干支・九星'にカレンダー情報を追加したもの
    ''' <summary>
    ''' As a Structure, assignment copies every field, so changing a copy leaves the source
    ''' unchanged.
    ''' </summary>
    Public Structure intJJK
        Public intWeek As Integer
        Public intJkY As Integer
        Public intJkM As Integer
        Public intJkD As Integer
        Public intJkH As Integer
        Public intJnY As Integer
        Public intJnM As Integer
        Public intJnD As Integer
        Public intJnH As Integer
        Public intKyuseiY As Integer
        Public intKyuseiM As Integer
        Public intKyuseiD As Integer
        Public intKyuseiH As Integer
        Public boolYoton As Boolean
        Public intTonStartY As Integer
        Public intTonStartM As Integer
        Public intTonStartD As Integer
    End Structure

    ''' <summary>
    ''' Matches intJJK field for field, except that it has no intTonStart fields and holds m_Yoton
    ''' as a String where intJJK holds boolYoton as a Boolean.
    ''' </summary>
    Public Structure m_JJK
        Public m_Week As String
        Public m_JkY As String
        Public m_JkM As String
        Public m_JkD As String
        Public m_JkH As String
        Public m_JnY As String
        Public m_JnM As String
        Public m_JnD As String
        Public m_JnH As String
        Public m_KyuseiY As String
        Public m_KyuseiM As String
        Public m_KyuseiD As String
        Public m_KyuseiH As String
        Public m_Yoton As String
    End Structure

End Class
