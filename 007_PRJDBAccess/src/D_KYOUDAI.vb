''' <summary>
''' D_KYOUDAIテーブルのEntityクラスです
''' </summary>
Public Class D_KYOUDAI

	''' <summary>
	''' ID(PK)
	''' </summary>
	Public Property Id() As Integer = -1

	''' <summary>
	''' 年度
	''' </summary>
	Public Property Nendo() As Integer = -1

	''' <summary>
	''' 学年
	''' </summary>
	Public Property Gakunen() As Integer = -1

	''' <summary>
	''' 組
	''' </summary>
	Public Property Kumi() As String = ""

	''' <summary>
	''' 氏名
	''' </summary>
	Public Property Name() As String = ""

	''' <summary>
	''' フリガナ
	''' </summary>
	Public Property FName() As String = ""

	''' <summary>
	''' 性別
	''' </summary>
	Public Property Sex() As String = ""

	''' <summary>
	''' 生年月日_年
	''' </summary>
	Public Property SeiNen() As Integer = -1

	''' <summary>
	''' 生年月日_月
	''' </summary>
	Public Property SeiTuki() As Integer = -1

	''' <summary>
	''' 生年月日_日
	''' </summary>
	Public Property SeiHi() As Integer = -1

	''' <summary>
	''' 入学日_年
	''' </summary>
	Public Property NyugakuNen() As Integer = -1

	''' <summary>
	''' 入学日_月
	''' </summary>
	Public Property NyugakuTuki() As Integer = -1

	''' <summary>
	''' 入学日_日
	''' </summary>
	Public Property NyugakuHi() As Integer = -1

	''' <summary>
	''' 入学時学年
	''' </summary>
	Public Property NyugakuGakunen() As Integer = -1

	''' <summary>
	''' 編入フラグ
	''' </summary>
	Public Property HennyuFlag() As Integer = 0

	''' <summary>
	''' 編入理由
	''' </summary>
	Public Property HennyuRiyu() As String = ""

	''' <summary>
	''' 郵便番号
	''' </summary>
	Public Property PostNumber() As String = ""

	''' <summary>
	''' 住所１
	''' </summary>
	Public Property Address1() As String = ""

	''' <summary>
	''' 住所２
	''' </summary>
	Public Property Address2() As String = ""

	''' <summary>
	''' 自宅電話
	''' </summary>
	Public Property Tel() As String = ""

	''' <summary>
	''' 保護者
	''' </summary>
	Public Property Hogosya() As String = ""

	''' <summary>
	''' 保護者フリガナ
	''' </summary>
	Public Property FHogosya() As String = ""

	''' <summary>
	''' 地区
	''' </summary>
	Public Property Chiku() As String = ""

	''' <summary>
	''' 緊急連絡先１
	''' </summary>
	Public Property Renraku1() As String = ""

	''' <summary>
	''' 緊急連絡先２
	''' </summary>
	Public Property Renraku2() As String = ""

	''' <summary>
	''' 緊急連絡先電話１
	''' </summary>
	Public Property TelKin1() As String = ""

	''' <summary>
	''' 緊急連絡先電話２
	''' </summary>
	Public Property TelKin2() As String = ""

	''' <summary>
	''' 保護者E-mail
	''' </summary>
	Public Property EMail() As String = ""

	''' <summary>
	''' 転入日_年
	''' </summary>
	Public Property TennyuNen() As Integer = -1

	''' <summary>
	''' 転入日_月
	''' </summary>
	Public Property TennyuTuki() As Integer = -1

	''' <summary>
	''' 転入日_日
	''' </summary>
	Public Property TennyuHi() As Integer = -1

	''' <summary>
	''' 転入フラグ
	''' </summary>
	Public Property TennyuFlag() As Integer = 0

	''' <summary>
	''' 転入時学年
	''' </summary>
	Public Property TennyuGakunen() As Integer = -1

	''' <summary>
	''' 転入前学校
	''' </summary>
	Public Property TennyuGako() As String = ""

	''' <summary>
	''' 転入前住所
	''' </summary>
	Public Property TennyuAddress() As String = ""

	''' <summary>
	''' 転入理由
	''' </summary>
	Public Property TennyuRiyu() As String = ""

	''' <summary>
	''' 転出日_年
	''' </summary>
	Public Property TensyutuNen() As Integer = -1

	''' <summary>
	''' 転出日_月
	''' </summary>
	Public Property TensyutuTuki() As Integer = -1

	''' <summary>
	''' 転出日_日
	''' </summary>
	Public Property TensyutuHi() As Integer = -1

	''' <summary>
	''' 転出フラグ
	''' </summary>
	Public Property TensyutuFlag() As Integer = 0

	''' <summary>
	''' 受入可否_年
	''' </summary>
	Public Property UkeireNen() As Integer = -1

	''' <summary>
	''' 受入可否_月
	''' </summary>
	Public Property UkeireTuki() As Integer = -1

	''' <summary>
	''' 受入可否_日
	''' </summary>
	Public Property UkeireHi() As Integer = -1

	''' <summary>
	''' 転出後学校
	''' </summary>
	Public Property TensyutuGako() As String = ""

	''' <summary>
	''' 転出時学年
	''' </summary>
	Public Property TensyutuGakunen() As Integer = -1

	''' <summary>
	''' 転出後住所
	''' </summary>
	Public Property TensyutuAddress() As String = ""

	''' <summary>
	''' 転出理由
	''' </summary>
	Public Property TensyutuRiyu() As String = ""

	''' <summary>
	''' 在籍児童メモ
	''' </summary>
	Public Property Memo() As String = ""

	''' <summary>
	''' 卒入年月日_年
	''' </summary>
	Public Property SotuNen() As Integer = -1

	''' <summary>
	''' 卒入年月日_月
	''' </summary>
	Public Property SotuTuki() As Integer = -1

	''' <summary>
	''' 卒入年月日_日
	''' </summary>
	Public Property SotuHi() As Integer = -1

	''' <summary>
	''' 進学先学校
	''' </summary>
	Public Property SingakuGako() As String = ""

	''' <summary>
	''' 進学先住所
	''' </summary>
	Public Property SingakuAddress() As String = ""

	''' <summary>
	''' 外国籍フラグ
	''' </summary>
	Public Property Foreigner() As Integer = 0

	''' <summary>
	''' 保護者住所１
	''' </summary>
	Public Property HogosyaAddress1() As String = ""

	''' <summary>
	''' 保護者住所２
	''' </summary>
	Public Property HogosyaAddress2() As String = ""

	''' <summary>
	''' 就学援助期間_FROM年
	''' </summary>
	Public Property FromNen() As Integer = -1

	''' <summary>
	''' 就学援助期間_FROM月
	''' </summary>
	Public Property FromTuki() As Integer = -1

	''' <summary>
	''' 就学援助期間_TO年
	''' </summary>
	Public Property ToNen() As Integer = -1

	''' <summary>
	''' 就学援助期間_TO月
	''' </summary>
	Public Property ToTuki() As Integer = -1

	''' <summary>
	''' 在籍情報名称
	''' </summary>
	Public Property ZaiName() As String = ""

	''' <summary>
	''' 予備項目1
	''' </summary>
	Public Property Yobi1() As String = ""

	''' <summary>
	''' 予備項目2
	''' </summary>
	Public Property Yobi2() As String = ""

	''' <summary>
	''' 予備項目3
	''' </summary>
	Public Property Yobi3() As String = ""

	''' <summary>
	''' 就学援助適用フラグ
	''' </summary>
	Public Property Syuseki() As Integer = -1

	''' <summary>
	''' 削除フラグ
	''' </summary>
	Public Property DelFlag() As Integer = -1


End Class
