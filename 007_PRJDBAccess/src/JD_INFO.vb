''' <summary>
''' 外部アプリの児童情報(学期ごと)
''' </summary>
Public Class JD_INFO

#Region "プロパティー"
    ''' <summary>
    ''' JidoId is a String that starts empty; the other JD_ classes and D_JIDO_CLASS carry a
    ''' property of the same name.
    ''' </summary>
    Public Property JidoId() As String = String.Empty
    ''' <summary>
    ''' Gaki is an Integer that starts at 0, like the Gaki property on the other JD_ classes that
    ''' have one.
    ''' </summary>
    Public Property Gaki() As Integer = 0
    ''' <summary>
    ''' Sinnen, Sintuki and Sinhi are three separate Integers, each 0 until set.
    ''' </summary>
    Public Property Sinnen() As Integer = 0
    Public Property Sintuki() As Integer = 0
    Public Property Sinhi() As Integer = 0
    Public Property SGnaiyo() As String = String.Empty
    Public Property SKanten() As String = String.Empty
    Public Property SHyouka() As String = String.Empty
    Public Property ChartMemo() As String = String.Empty
    Public Property Study() As String = String.Empty
    Public Property Life() As String = String.Empty
    Public Property GKatsudo() As String = String.Empty
    Public Property GKanten() As String = String.Empty
    Public Property GHyouka() As String = String.Empty
    ''' <summary>
    ''' Hight, Weight and the eye and ear values below are Strings, so they hold text exactly as
    ''' given, with no numeric conversion.
    ''' </summary>
    Public Property Hight() As String = String.Empty
    Public Property Weight() As String = String.Empty
    Public Property Zako() As String = String.Empty
    Public Property EyeR() As String = String.Empty
    Public Property EyeL() As String = String.Empty
    Public Property EyeB() As String = String.Empty
    Public Property EarR() As String = String.Empty
    Public Property EarL() As String = String.Empty
    Public Property EarB() As String = String.Empty
    Public Property SMemo() As String = String.Empty
    ''' <summary>
    ''' Tainen, Taituki and Taihi, like Sinnen to Sinhi, are three separate Integers that start at
    ''' 0.
    ''' </summary>
    Public Property Tainen() As Integer = 0
    Public Property Taituki() As Integer = 0
    Public Property Taihi() As Integer = 0
    ''' <summary>
    ''' Tai11R through Tai82 are all Strings that start empty, with R/L or 1/2 pairs for several
    ''' numbers.
    ''' </summary>
    Public Property Tai11R() As String = String.Empty
    Public Property Tai11L() As String = String.Empty
    Public Property Tai12R() As String = String.Empty
    Public Property Tai12L() As String = String.Empty
    Public Property Tai2() As String = String.Empty
    Public Property Tai31() As String = String.Empty
    Public Property Tai32() As String = String.Empty
    Public Property Tai41() As String = String.Empty
    Public Property Tai42() As String = String.Empty
    Public Property Tai5() As String = String.Empty
    Public Property Tai6() As String = String.Empty
    Public Property Tai71() As String = String.Empty
    Public Property Tai72() As String = String.Empty
    Public Property Tai81() As String = String.Empty
    Public Property Tai82() As String = String.Empty
    ''' <summary>
    ''' Taisou is an Integer, unlike the Tai… Strings around it.
    ''' </summary>
    Public Property Taisou() As Integer = 0
    Public Property TMemo() As String = String.Empty
    ''' <summary>
    ''' Gkatsu, Jkatsu, Ckatsu and Gyoji each have a matching String with an M suffix below them.
    ''' </summary>
    Public Property Gkatsu() As String = String.Empty
    Public Property Jkatsu() As String = String.Empty
    Public Property Ckatsu() As String = String.Empty
    Public Property Gyoji() As String = String.Empty
    Public Property GkatsuM() As String = String.Empty
    Public Property JkatsuM() As String = String.Empty
    Public Property CkatsuM() As String = String.Empty
    Public Property GyojiM() As String = String.Empty
    Public Property TSyoken() As String = String.Empty
    ''' <summary>
    ''' Nine of these eleven Integer names (all except TeiKib and Kesseki) also appear on
    ''' JD_SYUSSEKI_M and JD_SYUSSEKI_D.
    ''' </summary>
    Public Property Jnichi() As Integer = 0
    Public Property Teishi() As Integer = 0
    Public Property Kibiki() As Integer = 0
    Public Property Byouki() As Integer = 0
    Public Property Jiko() As Integer = 0
    Public Property Chikoku() As Integer = 0
    Public Property Soutai() As Integer = 0
    Public Property TeiKib() As Integer = 0
    Public Property YouSyuseki() As Integer = 0
    Public Property Kesseki() As Integer = 0
    Public Property Syuseki() As Integer = 0
    Public Property Biko() As String = String.Empty
    ''' <summary>
    ''' Koudou1 to Koudou10 are ten numbered Strings, followed by Koudoubiko.
    ''' </summary>
    Public Property Koudou1() As String = String.Empty
    Public Property Koudou2() As String = String.Empty
    Public Property Koudou3() As String = String.Empty
    Public Property Koudou4() As String = String.Empty
    Public Property Koudou5() As String = String.Empty
    Public Property Koudou6() As String = String.Empty
    Public Property Koudou7() As String = String.Empty
    Public Property Koudou8() As String = String.Empty
    Public Property Koudou9() As String = String.Empty
    Public Property Koudou10() As String = String.Empty
    Public Property Koudoubiko() As String = String.Empty
    Public Property Syoken() As String = String.Empty
    Public Property DotokuSyoken() As String = String.Empty
    ''' <summary>
    ''' AddFlg and ModFlg are Integers that start at 0; the same pair is on JD_SIDO_HYOKA and
    ''' JD_SIDO_HYOTEI.
    ''' </summary>
    Public Property AddFlg() As Integer = 0
    Public Property ModFlg() As Integer = 0
#End Region

End Class
