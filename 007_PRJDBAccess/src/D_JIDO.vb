''' <summary>
''' Holds one child's record for the D_JIDO table as mutable properties, where -1, 0 or empty text
''' means a value is not set, plus read-only aliases named after the table's columns. The Wareki
''' functions build calendar text from the stored year, month and day parts through
''' Wareki.NendoWareki, filling in missing month and day with defaults. Update is the single write
''' path. When Id is -1 it takes the next id from GetMaxId and inserts the D_JIDO row plus one
''' D_SIDO row per grade up to Gakunen; otherwise it updates or deletes by Id. Callers that pass
''' blnUseModifiedFlag must first put the changed property names into Modified, which Update
''' translates through PropertyToDB and clears after an update.
''' </summary>
Public Class D_JIDO


    ''' <summary>
    ''' An Id of -1 marks a record that has not been stored yet. Update then takes the insert path
    ''' and replaces -1 with the newly assigned id.
    ''' </summary>
    Public Property Id As Integer = -1
    ''' <summary>
    ''' Nendo and Gakunen, like Kumi and Syuseki, are never written to D_JIDO. Update writes them
    ''' only into D_SIDO rows, and it skips D_SIDO entirely while Nendo stays -1.
    ''' </summary>
    Public Property Nendo As Integer = -1
    Public Property Gakunen As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property FName As String = String.Empty
    Public Property Sex As String = String.Empty
    ''' <summary>
    ''' Each date is kept as separate year, month and day integers, with -1 meaning unknown. The
    ''' Wareki functions return empty text for an unknown year but replace an unknown month or day
    ''' with a default.
    ''' </summary>
    Public Property SeiNen As Integer = -1
    Public Property SeiTuki As Integer = -1
    Public Property SeiHi As Integer = -1
    Public Property NyugakuNen As Integer = -1
    Public Property NyugakuTuki As Integer = -1
    Public Property NyugakuHi As Integer = -1
    Public Property NyugakuGakunen As Integer = -1
    ''' <summary>
    ''' The flag fields default to 0 and are stored as integers. A TennyuFlag or TensyutuFlag of 0
    ''' blanks out the getters for its group in the region below.
    ''' </summary>
    Public Property HennyuFlag As Integer = 0
    Public Property HennyuRiyu As String = String.Empty
    Public Property PostNumber As String = String.Empty
    Public Property Address1 As String = String.Empty
    Public Property Address2 As String = String.Empty
    Public Property Tel As String = String.Empty
    Public Property Hogosya As String = String.Empty
    Public Property FHogosya As String = String.Empty
    Public Property Chiku As String = String.Empty
    Public Property Renraku1 As String = String.Empty
    Public Property Renraku2 As String = String.Empty
    Public Property TelKin1 As String = String.Empty
    Public Property TelKin2 As String = String.Empty
    Public Property EMail As String = String.Empty
    Public Property TennyuNen As Integer = -1
    Public Property TennyuTuki As Integer = -1
    Public Property TennyuHi As Integer = -1
    Public Property TennyuFlag As Integer = 0
    Public Property TennyuGakunen As Integer = -1
    Public Property TennyuGako As String = String.Empty
    Public Property TennyuAddress As String = String.Empty
    Public Property TennyuRiyu As String = String.Empty
    Public Property TensyutuNen As Integer = -1
    Public Property TensyutuTuki As Integer = -1
    Public Property TensyutuHi As Integer = -1
    Public Property TensyutuFlag As Integer = 0
    Public Property UkeireNen As Integer = -1
    Public Property UkeireTuki As Integer = -1
    Public Property UkeireHi As Integer = -1
    Public Property TensyutuGako As String = String.Empty
    Public Property TensyutuGakunen As Integer = -1
    Public Property TensyutuAddress As String = String.Empty
    Public Property TensyutuRiyu As String = String.Empty
    Public Property Memo As String = String.Empty
    Public Property SotuNen As Integer = -1
    Public Property SotuTuki As Integer = -1
    Public Property SotuHi As Integer = -1
    Public Property SingakuGako As String = String.Empty
    Public Property SingakuAddress As String = String.Empty
    Public Property Foreigner As Integer = 0
    Public Property HogosyaAddress1 As String = String.Empty
    Public Property HogosyaAddress2 As String = String.Empty
    Public Property FromNen As Integer = -1
    Public Property FromTuki As Integer = -1
    Public Property ToNen As Integer = -1
    Public Property ToTuki As Integer = -1
    Public Property ZaiName As String = String.Empty
    Public Property Yobi1 As String = String.Empty
    Public Property Yobi2 As String = String.Empty
    Public Property Yobi3 As String = String.Empty
    Public Property NyuJyotai As String = String.Empty
    Public Property Syuseki As Integer = -1
    ''' <summary>
    ''' Only a DelFlag of exactly 1 makes Update delete an existing record. The default -1, or any
    ''' other value, leads to an update.
    ''' </summary>
    Public Property DelFlag As Integer = -1
    ''' <summary>
    ''' ErrorMessage and the Brother fields are neither written by Update nor mapped by
    ''' PropertyToDB, so they never reach the database through this class.
    ''' </summary>
    Public Property ErrorMessage As String = String.Empty
    Public Property Brother1 As String = String.Empty
    Public Property Brother2 As String = String.Empty
    Public Property Brother3 As String = String.Empty
    Public Property Brother4 As String = String.Empty
    Public Property Brother5 As String = String.Empty

    ''' <summary>
    ''' Holds property names such as "Name" that the caller marks as changed. Update overwrites each
    ''' entry in place with its column name and then clears the list on the update path.
    ''' </summary>
    Public Property Modified As New List(Of String)

#Region "プロパティ"
    '<summary>
    '児童ＩＤ
    '</summary>
    Public ReadOnly Property lngIdJido() As Integer
        Get
            ' Each alias in this region returns a field under the name of its D_JIDO column
            ' (lngIdJido, strName and so on), the same names used in Update and PropertyToDB. Each
            ' alias keeps its field's type whatever its prefix says, so bytSeituki returns an
            ' Integer and strTenSNen returns the Integer TensyutuGakunen.
            Return Id
        End Get
    End Property
    '<summary>
    '児童名
    '</summary>
    Public ReadOnly Property strName() As String
        Get
            Return Name
        End Get
    End Property
    '<summary>
    '児童名(かな)
    '</summary>
    Public ReadOnly Property strFname() As String
        Get
            Return FName
        End Get
    End Property
    '<summary>
    '性別
    '</summary>
    Public ReadOnly Property strSex() As String
        Get
            Return Sex
        End Get
    End Property
    '<summary>
    '生年
    '</summary>
    Public ReadOnly Property intSeinen() As Integer
        Get
            Return SeiNen
        End Get
    End Property
    '<summary>
    '生月
    '</summary>
    Public ReadOnly Property bytSeituki() As Integer
        Get
            Return SeiTuki
        End Get
    End Property
    '<summary>
    '生日
    '</summary>
    Public ReadOnly Property bytSeihi() As Integer
        Get
            Return SeiHi
        End Get
    End Property
    '<summary>
    '入学時年
    '</summary>
    Public ReadOnly Property intNyunen() As Integer
        Get
            Return NyugakuNen
        End Get
    End Property
    '<summary>
    '入学時月
    '</summary>
    Public ReadOnly Property intNyugakuTuki() As Integer
        Get
            Return NyugakuTuki
        End Get
    End Property
    '<summary>
    '入学時日
    '</summary>
    Public ReadOnly Property intNyugakuHi() As Integer
        Get
            Return NyugakuHi
        End Get
    End Property
    '<summary>
    '入学時学年
    '</summary>
    Public ReadOnly Property intNyugakuGakunen() As Integer
        Get
            Return NyugakuGakunen
        End Get
    End Property
    '<summary>
    '編入学有無
    '</summary>
    Public ReadOnly Property blnNyugaku() As Integer
        Get
            ' The flag aliases such as blnNyugaku return the stored integer, not a Boolean, so
            ' callers see 0 or whatever other value was set.
            Return HennyuFlag
        End Get
    End Property
    '<summary>
    '編入学理由
    '</summary>
    Public ReadOnly Property strHennyuRiyu() As String
        Get
            Return HennyuRiyu
        End Get
    End Property
    '<summary>
    '郵便番号
    '</summary>
    Public ReadOnly Property strYubin() As String
        Get
            Return PostNumber
        End Get
    End Property
    '<summary>
    '住所１
    '</summary>
    Public ReadOnly Property strAdre1() As String
        Get
            Return Address1
        End Get
    End Property
    '<summary>
    '住所２
    '</summary>
    Public ReadOnly Property strAdre2() As String
        Get
            Return Address2
        End Get
    End Property
    '<summary>
    '電話
    '</summary>
    Public ReadOnly Property strTel() As String
        Get
            Return Tel
        End Get
    End Property
    '<summary>
    '保護者
    '</summary>
    Public ReadOnly Property strHogo() As String
        Get
            Return Hogosya
        End Get
    End Property
    '<summary>
    '保護者フリガナ
    '</summary>
    Public ReadOnly Property strFHogo() As String
        Get
            Return FHogosya
        End Get
    End Property
    '<summary>
    '地区
    '</summary>
    Public ReadOnly Property strChiku() As String
        Get
            Return Chiku
        End Get
    End Property
    '<summary>
    '連絡１
    '</summary>
    Public ReadOnly Property strRenraku1() As String
        Get
            Return Renraku1
        End Get
    End Property
    '<summary>
    '連絡２
    '</summary>
    Public ReadOnly Property strRenraku2() As String
        Get
            Return Renraku2
        End Get
    End Property
    '<summary>
    '緊急電話番号１
    '</summary>
    Public ReadOnly Property strTelkin1() As String
        Get
            Return TelKin1
        End Get
    End Property
    '<summary>
    '緊急電話番号２
    '</summary>
    Public ReadOnly Property strTelkin2() As String
        Get
            Return TelKin2
        End Get
    End Property
    '<summary>
    'メルアド
    '</summary>
    Public ReadOnly Property strEmail() As String
        Get
            Return EMail
        End Get
    End Property
    '<summary>
    '転入年
    '</summary>
    Public ReadOnly Property intTenNNen() As Integer
        Get
            ' While TennyuFlag is 0, every transfer-in getter returns -1 or empty text regardless
            ' of the stored fields. For example, TennyuNen 2019 with TennyuFlag 0 gives -1. Update
            ' still stores the raw fields, not these filtered values.
            If TennyuFlag = 0 Then
                Return -1
            Else
                Return TennyuNen
            End If
        End Get

    End Property
    '<summary>
    '転入月
    '</summary>
    Public ReadOnly Property bytTenNTuki() As Integer
        Get
            If TennyuFlag = 0 Then
                Return -1
            Else
                Return TennyuTuki
            End If
        End Get
    End Property
    '<summary>
    '転入日
    '</summary>
    Public ReadOnly Property bytTenNHi() As Integer
        Get
            If TennyuFlag = 0 Then
                Return -1
            Else
                Return TennyuHi
            End If
        End Get
    End Property
    '<summary>
    '転入有無
    '</summary>
    Public ReadOnly Property blnTenNyu() As Integer
        Get
            ' The flag alias itself is not filtered, so it reports the same value that gates its
            ' neighbours.
            Return TennyuFlag
        End Get
    End Property
    '<summary>
    '転入学年
    '</summary>
    Public ReadOnly Property bytTenNGakunen() As Integer
        Get
            If TennyuFlag = 0 Then
                Return -1
            Else
                Return TennyuGakunen
            End If
        End Get
    End Property
    '<summary>
    '転入学校
    '</summary>
    Public ReadOnly Property strTenNGakko() As String
        Get
            If TennyuFlag = 0 Then
                Return String.Empty
            Else
                Return TennyuGako
            End If
        End Get
    End Property
    '<summary>
    '転入住所
    '</summary>
    Public ReadOnly Property strTenNAdre() As String
        Get
            If TennyuFlag = 0 Then
                Return String.Empty
            Else
                Return TennyuAddress
            End If
        End Get
    End Property
    '<summary>
    '転入理由
    '</summary>
    Public ReadOnly Property strTenNRiyu() As String
        Get
            If TennyuFlag = 0 Then
                Return String.Empty
            Else
                Return TennyuRiyu
            End If

        End Get
    End Property
    '<summary>
    '転出年
    '</summary>
    Public ReadOnly Property intTenSNen() As Integer
        Get
            ' The transfer-out getters use the same gating on TensyutuFlag, and it also covers the
            ' Ukeire date parts below. For example, with TensyutuFlag 0 and UkeireNen 2020,
            ' intTenSUkeNen returns -1.
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return TensyutuNen
            End If

        End Get
    End Property
    '<summary>
    '転出月
    '</summary>
    Public ReadOnly Property bytTenSTuki() As Integer
        Get
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return TensyutuTuki
            End If
        End Get
    End Property
    '<summary>
    '転出日
    '</summary>
    Public ReadOnly Property bytTenSHi() As Integer
        Get
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return TensyutuHi
            End If
        End Get
    End Property
    '<summary>
    '転出有無
    '</summary>
    Public ReadOnly Property blnTenSyutsu() As Integer
        Get
            Return TensyutuFlag
        End Get
    End Property
    '<summary>
    '転出受入年
    '</summary>
    Public ReadOnly Property intTenSUkeNen() As Integer
        Get
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return UkeireNen
            End If
        End Get
    End Property
    '<summary>
    '転出受入月
    '</summary>
    Public ReadOnly Property bytTenSUkeTuki() As Integer
        Get
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return UkeireTuki
            End If
        End Get
    End Property
    '<summary>
    '転出受入日
    '</summary>
    Public ReadOnly Property bytTenSUkeHi() As Integer
        Get
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return UkeireHi
            End If
        End Get
    End Property
    '<summary>
    '転出学校
    '</summary>
    Public ReadOnly Property strTenSGakko() As String
        Get
            If TensyutuFlag = 0 Then
                Return String.Empty
            Else
                Return TensyutuGako
            End If
        End Get
    End Property
    '<summary>
    '転出学年
    '</summary>
    Public ReadOnly Property strTenSNen() As Integer
        Get
            If TensyutuFlag = 0 Then
                Return -1
            Else
                Return TensyutuGakunen
            End If
        End Get
    End Property
    '<summary>
    '転出住所
    '</summary>
    Public ReadOnly Property strTenSAdre() As String
        Get
            If TensyutuFlag = 0 Then
                Return String.Empty
            Else
                Return TensyutuAddress
            End If
        End Get
    End Property
    '<summary>
    '転出理由
    '</summary>
    Public ReadOnly Property strTenSRiyu() As String
        Get
            If TensyutuFlag = 0 Then
                Return String.Empty
            Else
                Return TensyutuRiyu
            End If
        End Get
    End Property
    '<summary>
    '備考
    '</summary>
    Public ReadOnly Property strMemo() As String
        Get
            Return Memo
        End Get
    End Property
    '<summary>
    '卒業年
    '</summary>
    Public ReadOnly Property intTenSotuNen() As Integer
        Get
            ' The graduation, next-school and previous-enrolment aliases return their fields
            ' unfiltered, because no flag gates them.
            Return SotuNen
        End Get
    End Property
    '<summary>
    '卒業月
    '</summary>
    Public ReadOnly Property bytTenSotuTuki() As Integer
        Get
            Return SotuTuki
        End Get
    End Property
    '<summary>
    '卒業日
    '</summary>
    Public ReadOnly Property bytTenSotuHi() As Integer
        Get
            Return SotuHi
        End Get
    End Property
    '<summary>
    '進学学校
    '</summary>
    Public ReadOnly Property strSingaku() As String
        Get
            Return SingakuGako
        End Get
    End Property
    '<summary>
    '進学住所
    '</summary>
    Public ReadOnly Property strSingakuAdrs() As String
        Get
            Return SingakuAddress
        End Get
    End Property
    '<summary>
    '外国人
    '</summary>
    Public ReadOnly Property blnForeigner() As Integer
        Get
            Return Foreigner
        End Get
    End Property
    '<summary>
    '保護者住所
    '</summary>
    Public ReadOnly Property strHogoAdre1() As String
        Get
            ' A guardian address that is Nothing or empty yields a fixed Japanese text meaning
            ' "same as the child's entry" instead. strHogoAdre2 below has no such fallback.
            If String.IsNullOrEmpty(HogosyaAddress1) Then
                Return "児童の欄と同じ"
            Else
                Return HogosyaAddress1
            End If
        End Get
    End Property
    '<summary>
    '保護者住所２
    '</summary>
    Public ReadOnly Property strHogoAdre2() As String
        Get

            Return HogosyaAddress2
        End Get
    End Property
    '<summary>
    '前籍開始年
    '</summary>
    Public ReadOnly Property intZenFromNen() As Integer
        Get

            Return FromNen
        End Get
    End Property
    '<summary>
    '前籍開始月
    '</summary>
    Public ReadOnly Property bytZenFromTuki() As Integer
        Get

            Return FromTuki
        End Get
    End Property
    '<summary>
    '前籍終了年
    '</summary>
    Public ReadOnly Property intZenToNen() As Integer
        Get

            Return ToNen
        End Get
    End Property
    '<summary>
    '前籍終了月
    '</summary>
    Public ReadOnly Property bytZenToTuki() As Integer
        Get

            Return ToTuki
        End Get
    End Property
    '<summary>
    '所属名
    '</summary>
    Public ReadOnly Property strZenName() As String
        Get

            Return ZaiName
        End Get
    End Property
    '<summary>
    '予備
    '</summary>
    Public ReadOnly Property strYobi1() As String
        Get

            Return Yobi1
        End Get
    End Property
    '<summary>
    '予備
    '</summary>
    Public ReadOnly Property strYobi2() As String
        Get

            Return Yobi2
        End Get
    End Property
    '<summary>
    '予備
    '</summary>
    Public ReadOnly Property strYobi3() As String
        Get

            Return Yobi3
        End Get
    End Property
    '[ 2016/06/07 issue_id=36438
    '<summary>
    '郵便番号
    '</summary>
    Public ReadOnly Property strPostNumber() As String
        Get
            ' The exact text of three spaces followed by a hyphen counts as no postal number and
            ' yields empty text. strYubin above returns PostNumber unchanged, including that text.
            If PostNumber = "   -" Then
                Return String.Empty
            Else
                Return PostNumber
            End If
        End Get
    End Property
    '<summary>
    '入所状態
    '</summary>
    Public ReadOnly Property strNyuJyotai() As String
        Get
            Return NyuJyotai
        End Get
    End Property
    ']
#End Region


    ''' <summary>
    ''' Translates one property name from Modified into its D_JIDO column name for Update. A name
    ''' with no Case, such as Id, Nendo, Gakunen or Kumi, falls through and yields empty text.
    ''' "Syuseki" maps to "intSyuseki", which Update later looks for to decide whether to rewrite
    ''' the D_SIDO row.
    ''' </summary>
    Private Function PropertyToDB(ByVal strProp As String) As String
        Dim strDB As String = String.Empty

        Select Case strProp
            Case "Syuseki" : strDB = "intSyuseki"
            Case "Name" : strDB = "strName"
            Case "FName" : strDB = "strFname"
            Case "Sex" : strDB = "strSex"
            Case "SeiNen" : strDB = "intSeinen"
            Case "SeiTuki" : strDB = "bytSeituki"
            Case "SeiHi" : strDB = "bytSeihi"
            Case "NyugakuNen" : strDB = "intNyunen"
            Case "NyugakuTuki" : strDB = "intNyugakuTuki"
            Case "NyugakuHi" : strDB = "intNyugakuHi"
            Case "NyugakuGakunen" : strDB = "intNyugakuGakunen"
            Case "HennyuFlag" : strDB = "blnNyugaku"
            Case "HennyuRiyu" : strDB = "strHennyuRiyu"
            Case "PostNumber" : strDB = "strYubin"
            Case "Address1" : strDB = "strAdre1"
            Case "Address2" : strDB = "strAdre2"
            Case "Tel" : strDB = "strTel"
            Case "Hogosya" : strDB = "strHogo"
            Case "FHogosya" : strDB = "strFHogo"
            Case "Chiku" : strDB = "strChiku"
            Case "Renraku1" : strDB = "strRenraku1"
            Case "Renraku2" : strDB = "strRenraku2"
            Case "TelKin1" : strDB = "strTelkin1"
            Case "TelKin2" : strDB = "strTelkin2"
            Case "EMail" : strDB = "strEmail"
            Case "TennyuNen" : strDB = "intTenNNen"
            Case "TennyuTuki" : strDB = "bytTenNTuki"
            Case "TennyuHi" : strDB = "bytTenNHi"
            Case "TennyuFlag" : strDB = "blnTenNyu"
            Case "TennyuGakunen" : strDB = "bytTenNGakunen"
            Case "TennyuGako" : strDB = "strTenNGakko"
            Case "TennyuAddress" : strDB = "strTenNAdre"
            Case "TennyuRiyu" : strDB = "strTenNRiyu"
            Case "TensyutuNen" : strDB = "intTenSNen"
            Case "TensyutuTuki" : strDB = "bytTenSTuki"
            Case "TensyutuHi" : strDB = "bytTenSHi"
            Case "TensyutuFlag" : strDB = "blnTenSyutsu"
            Case "UkeireNen" : strDB = "intTenSUkeNen"
            Case "UkeireTuki" : strDB = "bytTenSUkeTuki"
            Case "UkeireHi" : strDB = "bytTenSUkeHi"
            Case "TensyutuGako" : strDB = "strTenSGakko"
            Case "TensyutuGakunen" : strDB = "strTenSNen"
            Case "TensyutuAddress" : strDB = "strTenSAdre"
            Case "TensyutuRiyu" : strDB = "strTenSRiyu"
            Case "Memo" : strDB = "strMemo"
            Case "SotuNen" : strDB = "intTenSotuNen"
            Case "SotuTuki" : strDB = "bytTenSotuTuki"
            Case "SotuHi" : strDB = "bytTenSotuHi"
            Case "SingakuGako" : strDB = "strSingaku"
            Case "SingakuAddress" : strDB = "strSingakuAdrs"
            Case "Foreigner" : strDB = "blnForeigner"
            Case "HogosyaAddress1" : strDB = "strHogoAdre1"
            Case "HogosyaAddress2" : strDB = "strHogoAdre2"
            Case "FromNen" : strDB = "intZenFromNen"
            Case "FromTuki" : strDB = "bytZenFromTuki"
            Case "ToNen" : strDB = "intZenToNen"
            Case "ToTuki" : strDB = "bytZenToTuki"
            Case "ZaiName" : strDB = "strZenName"
            Case "Yobi1" : strDB = "strYobi1"
            Case "Yobi2" : strDB = "strYobi2"
            Case "Yobi3" : strDB = "strYobi3"
            Case "NyuJyotai" : strDB = "strNyuJyotai"
        End Select

        ' strDB keeps its initial empty text when no Case matched, so an unknown name is returned
        ' as an empty column name rather than raising an error.
        Return strDB
    End Function

    ''' <summary>
    ''' Builds the birth date text. An unknown year returns empty text at once. An unknown month
    ''' becomes 4 and an unknown day becomes 1, so SeiNen 2012, SeiTuki -1 and SeiHi 20 give
    ''' NendoWareki(2012, 4, 20, True).
    ''' </summary>
    Public Function SeinenWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If SeiNen = -1 Then Return String.Empty

        y = SeiNen
        m = 4
        d = 1

        If SeiTuki <> -1 Then m = SeiTuki
        If SeiHi <> -1 Then d = SeiHi

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Builds the enrolment date text with the same defaults as the birth date. For example,
    ''' NyugakuNen 2014 with both month and day at -1 gives NendoWareki(2014, 4, 1, True).
    ''' </summary>
    Public Function NyugakuWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If NyugakuNen = -1 Then Return String.Empty

        y = NyugakuNen
        m = 4
        d = 1

        If NyugakuTuki <> -1 Then m = NyugakuTuki
        If NyugakuHi <> -1 Then d = NyugakuHi

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Builds the start of previous enrolment, which has no day field, so d is always 1. An unknown
    ''' month defaults to 4, so FromNen 2015 with FromTuki -1 gives NendoWareki(2015, 4, 1, True).
    ''' </summary>
    Public Function FromWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If FromNen = -1 Then Return String.Empty

        y = FromNen
        m = 4
        d = 1

        If FromTuki <> -1 Then m = FromTuki

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Builds the end of previous enrolment, whose unknown month defaults to 3 rather than 4. ToNen
    ''' 2018 with ToTuki -1 gives NendoWareki(2018, 3, 1, True), and the day is always 1.
    ''' </summary>
    Public Function ToWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If ToNen = -1 Then Return String.Empty

        y = ToNen
        m = 3
        d = 1

        If ToTuki <> -1 Then m = ToTuki

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Reads the raw transfer-in fields instead of the flag-gated getters. It therefore returns
    ''' text whenever TennyuNen is set, even while TennyuFlag is 0.
    ''' </summary>
    Public Function TennyuWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If TennyuNen = -1 Then Return String.Empty

        y = TennyuNen
        m = 4
        d = 1

        If TennyuTuki <> -1 Then m = TennyuTuki
        If TennyuHi <> -1 Then d = TennyuHi

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Like TennyuWareki, it reads the raw fields, so TensyutuFlag has no effect here. Only
    ''' TensyutuNen = -1 gives empty text.
    ''' </summary>
    Public Function TensyutuWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If TensyutuNen = -1 Then Return String.Empty

        y = TensyutuNen
        m = 4
        d = 1

        If TensyutuTuki <> -1 Then m = TensyutuTuki
        If TensyutuHi <> -1 Then d = TensyutuHi

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Builds the acceptance date on transfer out from the raw Ukeire fields, with month 4 and day
    ''' 1 as defaults and no check of TensyutuFlag.
    ''' </summary>
    Public Function UkeireWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If UkeireNen = -1 Then Return String.Empty

        y = UkeireNen
        m = 4
        d = 1

        If UkeireTuki <> -1 Then m = UkeireTuki
        If UkeireHi <> -1 Then d = UkeireHi

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Builds the graduation date text from SotuNen, SotuTuki and SotuHi with the same 4 and 1
    ''' defaults. An unknown year gives empty text.
    ''' </summary>
    Public Function SotugyoWareki() As String
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer

        If SotuNen = -1 Then Return String.Empty

        y = SotuNen
        m = 4
        d = 1

        If SotuTuki <> -1 Then m = SotuTuki
        If SotuHi <> -1 Then d = SotuHi

        Return Wareki.NendoWareki(y, m, d, True)
    End Function

    ''' <summary>
    ''' Returns the largest lngIdJido in D_JIDO, or 0 when there is none. MAX over an empty table
    ''' yields NULL, whose ToString is empty, so the first new child gets id 1 from Update.
    ''' </summary>
    Public Shared Function GetMaxId(ByVal DB As ComLib.DB.clsDB) As Integer
        Dim sb As New System.Text.StringBuilder
        Dim dt As DataTable
        Dim Max As Integer = 0

        With sb
            .AppendLine("SELECT MAX(lngIdJido) AS MaxId FROM D_JIDO")
        End With

        ' DB.Fill runs before the Try, so the Finally only guards the reading of the returned
        ' table.
        dt = DB.Fill(sb.ToString)

        Try
            If dt.Rows.Count > 0 Then
                ' The empty-text check keeps CInt away from a NULL result. A stored maximum of 57
                ' is converted to the Integer 57.
                If Not String.IsNullOrEmpty(dt.Rows(0)("MaxId").ToString) Then
                    Max = CInt(dt.Rows(0)("MaxId").ToString)
                End If
            End If
        Finally
            If dt IsNot Nothing Then dt.Dispose()
        End Try

        Return Max
    End Function

    ''' <summary>
    ''' Writes this record according to Id and DelFlag. An Id of -1 inserts, DelFlag 1 deletes the
    ''' D_JIDO and D_SIDO rows for Id, and anything else updates. blnUseModifiedFlag matters only on
    ''' the update path.
    ''' </summary>
    Public Sub Update(ByVal DB As ComLib.DB.clsDB, ByVal blnUseModifiedFlag As Boolean)
        Dim SQL As SqlSupporter

        If Me.Id = -1 Then
            ' Me.Id is assigned before any SQL runs, so the D_SIDO inserts below reuse it, and
            ' once the method returns this object takes the update path.
            Me.Id = GetMaxId(DB) + 1

            ' The insert names every stored column, including lngIdJido, with the raw field values
            ' rather than the flag-gated getters.
            SQL = New SqlSupporter
            SQL.Add("lngIdJido", Me.Id)
            SQL.Add("strName", Me.Name)
            SQL.Add("strFname", Me.FName)
            SQL.Add("strSex", Me.Sex)
            SQL.Add("intSeinen", Me.SeiNen)
            SQL.Add("bytSeituki", Me.SeiTuki)
            SQL.Add("bytSeihi", Me.SeiHi)
            SQL.Add("intNyunen", Me.NyugakuNen)
            SQL.Add("intNyugakuTuki", Me.NyugakuTuki)
            SQL.Add("intNyugakuHi", Me.NyugakuHi)
            SQL.Add("intNyugakuGakunen", Me.NyugakuGakunen)
            SQL.Add("blnNyugaku", Me.HennyuFlag)
            SQL.Add("strHennyuRiyu", Me.HennyuRiyu)
            SQL.Add("strYubin", Me.PostNumber)
            SQL.Add("strAdre1", Me.Address1)
            SQL.Add("strAdre2", Me.Address2)
            SQL.Add("strTel", Me.Tel)
            SQL.Add("strHogo", Me.Hogosya)
            SQL.Add("strFHogo", Me.FHogosya)
            SQL.Add("strChiku", Me.Chiku)
            SQL.Add("strRenraku1", Me.Renraku1)
            SQL.Add("strRenraku2", Me.Renraku2)
            SQL.Add("strTelkin1", Me.TelKin1)
            SQL.Add("strTelkin2", Me.TelKin2)
            SQL.Add("strEmail", Me.EMail)
            SQL.Add("intTenNNen", Me.TennyuNen)
            SQL.Add("bytTenNTuki", Me.TennyuTuki)
            SQL.Add("bytTenNHi", Me.TennyuHi)
            SQL.Add("blnTenNyu", Me.TennyuFlag)
            SQL.Add("bytTenNGakunen", Me.TennyuGakunen)
            SQL.Add("strTenNGakko", Me.TennyuGako)
            SQL.Add("strTenNAdre", Me.TennyuAddress)
            SQL.Add("strTenNRiyu", Me.TennyuRiyu)
            SQL.Add("intTenSNen", Me.TensyutuNen)
            SQL.Add("bytTenSTuki", Me.TensyutuTuki)
            SQL.Add("bytTenSHi", Me.TensyutuHi)
            SQL.Add("blnTenSyutsu", Me.TensyutuFlag)
            SQL.Add("intTenSUkeNen", Me.UkeireNen)
            SQL.Add("bytTenSUkeTuki", Me.UkeireTuki)
            SQL.Add("bytTenSUkeHi", Me.UkeireHi)
            SQL.Add("strTenSGakko", Me.TensyutuGako)
            SQL.Add("strTenSNen", Me.TensyutuGakunen)
            SQL.Add("strTenSAdre", Me.TensyutuAddress)
            SQL.Add("strTenSRiyu", Me.TensyutuRiyu)
            SQL.Add("strMemo", Me.Memo)
            SQL.Add("intTenSotuNen", Me.SotuNen)
            SQL.Add("bytTenSotuTuki", Me.SotuTuki)
            SQL.Add("bytTenSotuHi", Me.SotuHi)
            SQL.Add("strSingaku", Me.SingakuGako)
            SQL.Add("strSingakuAdrs", Me.SingakuAddress)
            SQL.Add("blnForeigner", Me.Foreigner)
            SQL.Add("strHogoAdre1", Me.HogosyaAddress1)
            SQL.Add("strHogoAdre2", Me.HogosyaAddress2)
            SQL.Add("intZenFromNen", Me.FromNen)
            SQL.Add("bytZenFromTuki", Me.FromTuki)
            SQL.Add("intZenToNen", Me.ToNen)
            SQL.Add("bytZenToTuki", Me.ToTuki)
            SQL.Add("strZenName", Me.ZaiName)
            '[ 2016/06/07 issue_id=36438
            SQL.Add("strNyuJyotai", Me.NyuJyotai)
            ']
            SQL.Add("strYobi1", Me.Yobi1)
            SQL.Add("strYobi2", Me.Yobi2)
            SQL.Add("strYobi3", Me.Yobi3)

            DB.Execute(SQL.InsertSql("D_JIDO"))

            ' D_SIDO rows are created only when a school year is known. With Nendo at -1 only the
            ' D_JIDO row is inserted.
            If Me.Nendo <> -1 Then

                ' Creates one D_SIDO row per grade up to Gakunen, working school years backwards
                ' from Nendo. For example, Nendo 2020 with Gakunen 3 gives grade 1 in 2018, grade
                ' 2 in 2019 and grade 3 in 2020. A Gakunen below 1, including the default -1,
                ' creates no rows.
                For i As Integer = 1 To Me.Gakunen

                    ' The same SqlSupporter is reused, so it must be cleared or the D_JIDO columns
                    ' would leak into each D_SIDO insert.
                    SQL.Clear()
                    SQL.Add("lngIdJido", Me.Id)
                    SQL.Add("intNendo", Me.Nendo - (Me.Gakunen - i))
                    SQL.Add("bytNen", i)

                    ' Only the current grade's row receives Kumi and Syuseki. Earlier grades get
                    ' empty text and -1.
                    If i = Me.Gakunen Then
                        SQL.Add("strKumi", Me.Kumi)
                        SQL.Add("intSyuseki", Me.Syuseki)
                    Else
                        SQL.Add("strKumi", String.Empty)
                        SQL.Add("intSyuseki", -1)
                    End If

                    ' The counter columns of each new D_SIDO row start at 0.
                    SQL.Add("intJnichi", 0)
                    SQL.Add("intKibiki", 0)
                    SQL.Add("intKessekiNisu", 0)
                    SQL.Add("intSyusekiNisu", 0)

                    DB.Execute(SQL.InsertSql("D_SIDO"))
                Next
            End If

        Else
            ' An existing record is updated unless DelFlag is exactly 1.
            If Me.DelFlag <> 1 Then

                ' Lists the same columns as the insert except lngIdJido, which serves as the key
                ' of the UPDATE below.
                SQL = New SqlSupporter
                SQL.Add("strName", Me.Name)
                SQL.Add("strFname", Me.FName)
                SQL.Add("strSex", Me.Sex)
                SQL.Add("intSeinen", Me.SeiNen)
                SQL.Add("bytSeituki", Me.SeiTuki)
                SQL.Add("bytSeihi", Me.SeiHi)
                SQL.Add("strAdre1", Me.Address1)
                SQL.Add("intNyunen", Me.NyugakuNen)
                SQL.Add("intNyugakuTuki", Me.NyugakuTuki)
                SQL.Add("intNyugakuHi", Me.NyugakuHi)
                SQL.Add("intNyugakuGakunen", Me.NyugakuGakunen)
                SQL.Add("blnNyugaku", Me.HennyuFlag)
                SQL.Add("strHennyuRiyu", Me.HennyuRiyu)
                SQL.Add("strYubin", Me.PostNumber)
                SQL.Add("strAdre2", Me.Address2)
                SQL.Add("strTel", Me.Tel)
                SQL.Add("strHogo", Me.Hogosya)
                SQL.Add("strFHogo", Me.FHogosya)
                SQL.Add("strChiku", Me.Chiku)
                SQL.Add("strRenraku1", Me.Renraku1)
                SQL.Add("strRenraku2", Me.Renraku2)
                SQL.Add("strTelkin1", Me.TelKin1)
                SQL.Add("strTelkin2", Me.TelKin2)
                SQL.Add("strEmail", Me.EMail)
                SQL.Add("intTenNNen", Me.TennyuNen)
                SQL.Add("bytTenNTuki", Me.TennyuTuki)
                SQL.Add("bytTenNHi", Me.TennyuHi)
                SQL.Add("blnTenNyu", Me.TennyuFlag)
                SQL.Add("bytTenNGakunen", Me.TennyuGakunen)
                SQL.Add("strTenNGakko", Me.TennyuGako)
                SQL.Add("strTenNAdre", Me.TennyuAddress)
                SQL.Add("strTenNRiyu", Me.TennyuRiyu)
                SQL.Add("intTenSNen", Me.TensyutuNen)
                SQL.Add("bytTenSTuki", Me.TensyutuTuki)
                SQL.Add("bytTenSHi", Me.TensyutuHi)
                SQL.Add("blnTenSyutsu", Me.TensyutuFlag)
                SQL.Add("intTenSUkeNen", Me.UkeireNen)
                SQL.Add("bytTenSUkeTuki", Me.UkeireTuki)
                SQL.Add("bytTenSUkeHi", Me.UkeireHi)
                SQL.Add("strTenSGakko", Me.TensyutuGako)
                SQL.Add("strTenSNen", Me.TensyutuGakunen)
                SQL.Add("strTenSAdre", Me.TensyutuAddress)
                SQL.Add("strTenSRiyu", Me.TensyutuRiyu)
                SQL.Add("strMemo", Me.Memo)
                SQL.Add("intTenSotuNen", Me.SotuNen)
                SQL.Add("bytTenSotuTuki", Me.SotuTuki)
                SQL.Add("bytTenSotuHi", Me.SotuHi)
                SQL.Add("strSingaku", Me.SingakuGako)
                SQL.Add("strSingakuAdrs", Me.SingakuAddress)
                SQL.Add("blnForeigner", Me.Foreigner)
                SQL.Add("strHogoAdre1", Me.HogosyaAddress1)
                SQL.Add("strHogoAdre2", Me.HogosyaAddress2)
                SQL.Add("intZenFromNen", Me.FromNen)
                SQL.Add("bytZenFromTuki", Me.FromTuki)
                SQL.Add("intZenToNen", Me.ToNen)
                SQL.Add("bytZenToTuki", Me.ToTuki)
                SQL.Add("strZenName", Me.ZaiName)
                '[ 2016/06/07 issue_id=36438
                SQL.Add("strNyuJyotai", Me.NyuJyotai)
                ']
                SQL.Add("strYobi1", Me.Yobi1)
                SQL.Add("strYobi2", Me.Yobi2)
                SQL.Add("strYobi3", Me.Yobi3)

                ' Narrows the column set using the caller's Modified list. Without this flag,
                ' every column listed above is written.
                If blnUseModifiedFlag Then
                    For i As Integer = 0 To Me.Modified.Count - 1
                        ' Rewrites Modified in place with column names. The intSyuseki check below
                        ' depends on this translation having happened, and names without a mapping
                        ' become empty text.
                        Me.Modified(i) = PropertyToDB(Me.Modified(i))
                    Next
                    ' The translated names are handed to SqlSupporter.RemoveCol, which decides
                    ' which of the added columns remain.
                    SQL.RemoveCol(Me.Modified)
                End If

                ' Skips the D_JIDO statement when no column remains, so an UPDATE with nothing to
                ' set is never sent.
                If SQL.HaveColumn Then
                    DB.Execute(SQL.UpdateSql("D_JIDO", "lngIdJido", Me.Id))
                End If

                If Me.Nendo <> -1 Then
                    ' With the flag on, the D_SIDO row is rewritten only when "Syuseki" was in
                    ' Modified, which the translation turned into "intSyuseki". The empty branch
                    ' means that row is left alone otherwise. With the flag off, the row is always
                    ' rewritten.
                    If blnUseModifiedFlag AndAlso Not Me.Modified.Contains("intSyuseki") Then
                        '修正していれば更新
                    Else
                        ' Only the row for the current Nendo is touched, and Gakunen, Kumi and
                        ' Syuseki overwrite its grade, class and Syuseki values. No new D_SIDO row
                        ' is created here.
                        SQL.Clear()
                        SQL.Add("intNendo", Me.Nendo)
                        SQL.Add("bytNen", Me.Gakunen)
                        SQL.Add("strKumi", Me.Kumi)
                        SQL.Add("intSyuseki", Me.Syuseki)
                        ' The row is matched on both intNendo and lngIdJido, so other years' rows
                        ' for this child and other children's rows for the same year stay
                        ' unchanged.
                        DB.Execute(SQL.UpdateSql("D_SIDO", "intNendo", Me.Nendo, "lngIdJido", Me.Id))
                    End If
                End If

                ' Modified is cleared only on this path. The insert and delete paths leave it as
                ' the caller filled it.
                Me.Modified.Clear()

                '論理削除レコード
            Else

                ' Deletes by Id from both tables with a new SqlSupporter, because no column values
                ' are needed for a delete.
                SQL = New SqlSupporter

                DB.Execute(SQL.DeleteSql("D_JIDO", "lngIdJido", Me.Id))
                ' All D_SIDO rows of the child are removed, whatever their school year.
                DB.Execute(SQL.DeleteSql("D_SIDO", "lngIdJido", Me.Id))

            End If
        End If

        Return
    End Sub
End Class
