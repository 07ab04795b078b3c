Namespace Global.ComShare.GL
    ''' <summary>
    ''' 共通の値。ComShare.GL に属するが、PRJ_DBAccess の型を持つのでここで組み立てる。
    ''' </summary>
    Public Module clsGlobal
        ''' <summary>システム名</summary>
        Public G_Title As String = String.Empty
        ''' <summary>最高学年(小学校 6)</summary>
        Public G_MaxGakunen As Integer = 6
        ''' <summary>
        ''' This stays Nothing until it is assigned; F_JidoKihon.OnLoad reads its Nendo, so it must
        ''' be set before that form loads.
        ''' </summary>
        Public G_M_SYSTEM As PRJ_DBAccess.M_SYSTEM = Nothing
        ''' <summary>管理情報(新しい年度が先頭)</summary>
        Public G_M_KANRI As PRJ_DBAccess.LIST_M_KANRI = Nothing
        ''' <summary>
        ''' This stays Nothing until it is assigned.
        ''' </summary>
        Public G_D_PASSWORD As PRJ_DBAccess.LIST_D_PASSWORD = Nothing
        ''' <summary>ログイン中の利用者</summary>
        Public G_LOGINUSER As PRJ_DBAccess.D_PASSWORD = Nothing
        ''' <summary>児童一覧の検索条件</summary>
        Public G_KENSAKUJOKEN As PRJ_DBAccess.M_PRINT_DEFAULT = Nothing
        ''' <summary>
        ''' This starts as False.
        ''' </summary>
        Public G_SHOSAIKENSAKU As Boolean = False
        ''' <summary>新しい版のお知らせ(1:知らせる)</summary>
        Public G_Announce As Integer = 1
        ''' <summary>新しい版を確かめた日(yyyyMMdd)</summary>
        Public G_NewVersionCheckedDate As String = String.Empty
        ''' <summary>
        ''' Both start as empty strings until assigned.
        ''' </summary>
        Public G_Version As String = String.Empty
        Public G_UpdateUrl As String = String.Empty
        ''' <summary>
        ''' These shared Form references start as Nothing, so check them before using them.
        ''' </summary>
        Public G_Startup As System.Windows.Forms.Form = Nothing
        Public G_Waiting As System.Windows.Forms.Form = Nothing
        ''' <summary>評価の記号(カンマ区切り)</summary>
        Public G_HyokaKigo As String = "A3,B2,C1"
        ''' <summary>評定の記号(カンマ区切り)</summary>
        Public G_HyoteiKigo As String = "3,2,1"
        ''' <summary>Excel の版(12 以上は .xlsx)</summary>
        Public G_ExcelVersion As Integer = 12
    End Module
End Namespace
