' Builds a text summary of the other D_JIDO records whose strTel equals a given value. LoadData
' runs SelectData and refills the base list with D_KYOUDAI objects. GetKyoudai calls LoadData
' itself, then queries D_SIDO for each loaded object to label it with its grade and class for
' intNendo, or as graduated or not yet enrolled. Enum表示区分 chooses a labelled layout or a compact
' one. Each call replaces the list, and GetKyoudai may shorten the stored objects' Name.
Option Strict On
Option Explicit On
Option Compare Binary

Imports ComLib.DB


Public Class LIST_D_KYOUDAI
  Inherits LIST_BASE

  ''' <summary>
  ''' Chooses the GetKyoudai layout: 基本情報 writes labelled entries (年/組/番, a colon, two spaces) with
  ''' two records per line, and 名簿印刷 writes compact grade-class codes and trims the part of the name
  ''' shared with strName.
  ''' </summary>
  Public Enum Enum表示区分
    基本情報
    名簿印刷
  End Enum

  ''' <summary>
  ''' Clears the list, then adds one D_KYOUDAI per row in query order. The first seven columns pass
  ''' through ToString before conversion, but the rest are cast directly, so a null there raises a
  ''' cast exception and leaves the list partly filled.
  ''' </summary>
  Public Sub LoadData(ByVal DB As clsDB, ByVal strTel As String, ByVal intId As Integer)
    Clear()
    Using dt As DataTable = SelectData(DB, strTel, intId)
      Dim obj As D_KYOUDAI
      For Each dr As DataRow In dt.Rows
        obj = New D_KYOUDAI()
        obj.Id = CInt(dr.Item("lngIdJido").ToString())
        obj.Name = dr.Item("strName").ToString()
        obj.FName = dr.Item("strFname").ToString()
        obj.Sex = dr.Item("strSex").ToString()
        obj.SeiNen = CInt(dr.Item("intSeinen").ToString())
        obj.SeiTuki = CInt(dr.Item("bytSeituki").ToString())
        obj.SeiHi = CInt(dr.Item("bytSeihi").ToString())
        obj.NyugakuNen = CInt(dr.Item("intNyunen"))
        obj.NyugakuTuki = CInt(dr.Item("intNyugakuTuki"))
        obj.NyugakuHi = CInt(dr.Item("intNyugakuHi"))
        obj.NyugakuGakunen = CInt(dr.Item("intNyugakuGakunen"))
        obj.HennyuFlag = CInt(dr.Item("blnNyugaku"))
        obj.HennyuRiyu = CStr(dr.Item("strHennyuRiyu"))
        obj.PostNumber = CStr(dr.Item("strYubin"))
        obj.Address1 = CStr(dr.Item("strAdre1"))
        obj.Address2 = CStr(dr.Item("strAdre2"))
        obj.Tel = CStr(dr.Item("strTel"))
        obj.Hogosya = CStr(dr.Item("strHogo"))
        obj.FHogosya = CStr(dr.Item("strFHogo"))
        obj.Chiku = CStr(dr.Item("strChiku"))
        obj.Renraku1 = CStr(dr.Item("strRenraku1"))
        obj.Renraku2 = CStr(dr.Item("strRenraku2"))
        obj.TelKin1 = CStr(dr.Item("strTelkin1"))
        obj.TelKin2 = CStr(dr.Item("strTelkin2"))
        obj.EMail = CStr(dr.Item("strEmail"))
        obj.TennyuNen = CInt(dr.Item("intTenNNen"))
        obj.TennyuTuki = CInt(dr.Item("bytTenNTuki"))
        obj.TennyuHi = CInt(dr.Item("bytTenNHi"))
        obj.TennyuFlag = CInt(dr.Item("blnTenNyu"))
        obj.TennyuGakunen = CInt(dr.Item("bytTenNGakunen"))
        obj.TennyuGako = CStr(dr.Item("strTenNGakko"))
        obj.TennyuAddress = CStr(dr.Item("strTenNAdre"))
        obj.TennyuRiyu = CStr(dr.Item("strTenNRiyu"))
        obj.TensyutuNen = CInt(dr.Item("intTenSNen"))
        obj.TensyutuTuki = CInt(dr.Item("bytTenSTuki"))
        obj.TensyutuHi = CInt(dr.Item("bytTenSHi"))
        obj.TensyutuFlag = CInt(dr.Item("blnTenSyutsu"))
        obj.UkeireNen = CInt(dr.Item("intTenSUkeNen"))
        obj.UkeireTuki = CInt(dr.Item("bytTenSUkeTuki"))
        obj.UkeireHi = CInt(dr.Item("bytTenSUkeHi"))
        obj.TensyutuGako = CStr(dr.Item("strTenSGakko"))
        obj.TensyutuGakunen = CInt(dr.Item("strTenSNen"))
        obj.TensyutuAddress = CStr(dr.Item("strTenSAdre"))
        obj.TensyutuRiyu = CStr(dr.Item("strTenSRiyu"))
        obj.Memo = CStr(dr.Item("strMemo"))
        obj.SotuNen = CInt(dr.Item("intTenSotuNen"))
        obj.SotuTuki = CInt(dr.Item("bytTenSotuTuki"))
        obj.SotuHi = CInt(dr.Item("bytTenSotuHi"))
        obj.SingakuGako = CStr(dr.Item("strSingaku"))
        obj.SingakuAddress = CStr(dr.Item("strSingakuAdrs"))
        obj.Foreigner = CInt(dr.Item("blnForeigner"))
        obj.HogosyaAddress1 = CStr(dr.Item("strHogoAdre1"))
        obj.HogosyaAddress2 = CStr(dr.Item("strHogoAdre2"))
        obj.FromNen = CInt(dr.Item("intZenFromNen"))
        obj.FromTuki = CInt(dr.Item("bytZenFromTuki"))
        obj.ToNen = CInt(dr.Item("intZenToNen"))
        obj.ToTuki = CInt(dr.Item("bytZenToTuki"))
        obj.ZaiName = CStr(dr.Item("strZenName"))
        obj.Yobi1 = CStr(dr.Item("strYobi1"))
        obj.Yobi2 = CStr(dr.Item("strYobi2"))
        obj.Yobi3 = CStr(dr.Item("strYobi3"))

        Add(obj)
      Next
    End Using
  End Sub

  ''' <summary>
  ''' Builds the D_JIDO query as concatenated text and returns the filled table; the Catch rethrows
  ''' unchanged, so DB.Fill errors reach the caller.
  ''' </summary>
  Private Function SelectData(ByVal DB As clsDB, ByVal strTel As String, ByVal intId As Integer) As DataTable
    Dim sbSQL As New System.Text.StringBuilder()
    With sbSQL
      .AppendLine(" SELECT")
      .AppendLine("   A.lngIdJido")
      .AppendLine("  ,A.strName")
      .AppendLine("  ,A.strFname")
      .AppendLine("  ,A.strSex")
      .AppendLine("  ,A.intSeinen")
      .AppendLine("  ,A.bytSeituki")
      .AppendLine("  ,A.bytSeihi")
      .AppendLine("  ,A.intNyunen")
      .AppendLine("  ,A.intNyugakuTuki")
      .AppendLine("  ,A.intNyugakuHi")
      .AppendLine("  ,A.intNyugakuGakunen")
      .AppendLine("  ,A.blnNyugaku")
      .AppendLine("  ,A.strHennyuRiyu")
      .AppendLine("  ,A.strYubin")
      .AppendLine("  ,A.strAdre1")
      .AppendLine("  ,A.strAdre2")
      .AppendLine("  ,A.strTel")
      .AppendLine("  ,A.strHogo")
      .AppendLine("  ,A.strFHogo")
      .AppendLine("  ,A.strChiku")
      .AppendLine("  ,A.strRenraku1")
      .AppendLine("  ,A.strRenraku2")
      .AppendLine("  ,A.strTelkin1")
      .AppendLine("  ,A.strTelkin2")
      .AppendLine("  ,A.strEmail")
      .AppendLine("  ,A.intTenNNen")
      .AppendLine("  ,A.bytTenNTuki")
      .AppendLine("  ,A.bytTenNHi")
      .AppendLine("  ,A.blnTenNyu")
      .AppendLine("  ,A.bytTenNGakunen")
      .AppendLine("  ,A.strTenNGakko")
      .AppendLine("  ,A.strTenNAdre")
      .AppendLine("  ,A.strTenNRiyu")
      .AppendLine("  ,A.intTenSNen")
      .AppendLine("  ,A.bytTenSTuki")
      .AppendLine("  ,A.bytTenSHi")
      .AppendLine("  ,A.blnTenSyutsu")
      .AppendLine("  ,A.intTenSUkeNen")
      .AppendLine("  ,A.bytTenSUkeTuki")
      .AppendLine("  ,A.bytTenSUkeHi")
      .AppendLine("  ,A.strTenSGakko")
      .AppendLine("  ,A.strTenSNen")
      .AppendLine("  ,A.strTenSAdre")
      .AppendLine("  ,A.strTenSRiyu")
      .AppendLine("  ,A.strMemo")
      .AppendLine("  ,A.intTenSotuNen")
      .AppendLine("  ,A.bytTenSotuTuki")
      .AppendLine("  ,A.bytTenSotuHi")
      .AppendLine("  ,A.strSingaku")
      .AppendLine("  ,A.strSingakuAdrs")
      .AppendLine("  ,A.blnForeigner")
      .AppendLine("  ,A.strHogoAdre1")
      .AppendLine("  ,A.strHogoAdre2")
      .AppendLine("  ,A.intZenFromNen")
      .AppendLine("  ,A.bytZenFromTuki")
      .AppendLine("  ,A.intZenToNen")
      .AppendLine("  ,A.bytZenToTuki")
      .AppendLine("  ,A.strZenName")
      .AppendLine("  ,A.strYobi1")
      .AppendLine("  ,A.strYobi2")
      .AppendLine("  ,A.strYobi3")
      .AppendLine(" FROM")
      .AppendLine("   D_JIDO A")
      .AppendLine(" WHERE")
      ' Single quotes in strTel are doubled so the value stays one SQL literal, e.g. a'b becomes
      ' 'a''b'.
      .AppendLine("   A.strTel = '" + strTel.Replace("'", "''") + "'")
      .AppendLine(" AND")
      ' A blank strTel never matches, so an empty argument returns no rows instead of every record
      ' with a blank value.
      .AppendLine("   A.strTel <> ''")
      .AppendLine(" AND")
      ' Leaves out the record identified by intId itself.
      .AppendLine("   A.lngIdJido <> " + intId.ToString())
      ' This ordering fixes the order in which GetKyoudai writes its entries.
      .AppendLine(" ORDER BY")
      .AppendLine("   A.intSeinen")
      .AppendLine("  ,A.bytSeituki")
      .AppendLine("  ,A.bytSeihi")
    End With
    Dim dt As DataTable = Nothing
    Try
      dt = DB.Fill(sbSQL.ToString)
    Catch ex As Exception
      Throw
    End Try
    Return dt
  End Function

  ''' <summary>
  ''' Reloads the list, then appends one fragment per record. It first looks for D_SIDO rows for
  ''' that Id in intNendo, and only if there are none does it fall back to the record's D_SIDO year
  ''' range. strName matters only in 名簿印刷 mode; with the default empty string no name is trimmed.
  ''' </summary>
  Public Function GetKyoudai(ByVal DB As clsDB, ByVal strTel As String, ByVal intId As Integer, ByVal intNendo As Integer, Optional ByVal intHyojiKbn As Enum表示区分 = Enum表示区分.基本情報, Optional ByVal strName As String = "") As String
    LoadData(DB, strTel, intId)
    Dim sb As New System.Text.StringBuilder
    Dim sbQuery As New System.Text.StringBuilder
    Dim i As Integer = 0
    For Each data As D_KYOUDAI In Me
      i += 1
      ' In 基本情報 mode a line break comes before the 3rd, 5th, 7th… record: i=1 and i=2 share a
      ' line, and i=3 starts a new one.
      Dim intKankaku As Integer = If(intHyojiKbn = Enum表示区分.基本情報 AndAlso i <> 1 AndAlso i Mod 2 = 1, 1, 0)
      If CBool(intKankaku) Then sb.Append(vbCrLf)
      sbQuery.Clear()
      With sbQuery
        .AppendLine(" SELECT bytNen,strKumi,intSyuseki")
        .AppendLine(" FROM")
        .AppendLine("   D_SIDO")
        .AppendLine(" WHERE")
        .AppendLine("   lngIdJido = " + data.Id.ToString())
        .AppendLine(" AND")
        .AppendLine("   intNendo = " + intNendo.ToString())
      End With
      Using dtGakunen As DataTable = DB.Fill(sbQuery.ToString())
        ' Each matching row adds a fragment: bytNen 2, strKumi 1, intSyuseki 15 gives 2年1組15番：Name
        ' in 基本情報 mode and 2-1Name in 名簿印刷 mode; an empty strKumi or a non-positive intSyuseki
        ' drops that part.
        If 0 < dtGakunen.Rows.Count Then
          For Each dr As DataRow In dtGakunen.Rows
            If intHyojiKbn = Enum表示区分.基本情報 Then
              sb.Append(CInt(dr.Item("bytNen")).ToString() + "年")
              If Not String.IsNullOrEmpty(CStr(dr.Item("strKumi"))) Then sb.Append(dr.Item("strKumi").ToString() + "組")
              If 0 < CInt(dr.Item("intSyuseki")) Then sb.Append(CInt(dr.Item("intSyuseki")).ToString() + "番")
              sb.Append("：" + data.Name + Space(2))
            Else
              sb.Append(CInt(dr.Item("bytNen")).ToString())
              If Not String.IsNullOrEmpty(CStr(dr.Item("strKumi"))) Then sb.Append("-" + dr.Item("strKumi").ToString())
              ' IgnoreWidth lets a full-width space match as well as an ASCII one. If strName's
              ' text before the space equals the same-length start of data.Name, that start and
              ' the next character are removed: strName "AB CD" (space at 2) turns "AB EF" into
              ' "EF". The stored object's Name is changed.
              Dim iIdx As Integer = System.Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(strName, Space(1), System.Globalization.CompareOptions.IgnoreWidth)
              If 0 <= iIdx AndAlso iIdx < data.Name.Length Then
                If strName.Substring(0, iIdx) = data.Name.Substring(0, iIdx) Then
                  data.Name = data.Name.Substring(iIdx + 1).ToString()
                End If
              End If
              sb.Append(data.Name.ToString() + Space(1))
            End If
          Next
          ' Skips the year-range lookup once a row for intNendo was found.
          Continue For
        End If
      End Using
      sbQuery.Clear()
      With sbQuery
        .AppendLine(" SELECT MIN(intNendo) AS MinNendo,MAX(intNendo) AS MaxNendo")
        .AppendLine(" FROM")
        .AppendLine("   D_SIDO")
        .AppendLine(" WHERE")
        .AppendLine("   lngIdJido = " + data.Id.ToString())
      End With
      Using dtNendo As DataTable = DB.Fill(sbQuery.ToString())
        ' An aggregate without GROUP BY returns one row; MinNendo is null when the record has no
        ' D_SIDO rows, and then nothing is written for it.
        If 0 < dtNendo.Rows.Count AndAlso Not IsDBNull(dtNendo.Rows(0).Item("MinNendo")) Then
          For Each dr As DataRow In dtNendo.Rows
            ' An earliest year before intNendo means graduated (卒業生/卒); otherwise a latest year
            ' after it means not yet enrolled (未入学/未). With intNendo 10, range 5–8 gives
            ' graduated, range 11–16 gives not enrolled, and if neither holds nothing is appended.
            If CInt(dr.Item("MinNendo")) < intNendo Then
              If intHyojiKbn = Enum表示区分.基本情報 Then
                sb.Append("卒業生：" + data.Name + Space(2))
              Else
                Dim iIdx As Integer = System.Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(strName, Space(1), System.Globalization.CompareOptions.IgnoreWidth)
                If 0 <= iIdx AndAlso iIdx < data.Name.Length Then
                  If strName.Substring(0, iIdx) = data.Name.Substring(0, iIdx) Then
                    data.Name = data.Name.Substring(iIdx + 1).ToString()
                  End If
                End If
                sb.Append("卒" + data.Name.ToString() + Space(1))
              End If
            ElseIf CInt(dr.Item("MaxNendo")) > intNendo Then
              If intHyojiKbn = Enum表示区分.基本情報 Then
                sb.Append("未入学：" + data.Name + Space(2))
              Else
                Dim iIdx As Integer = System.Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(strName, Space(1), System.Globalization.CompareOptions.IgnoreWidth)
                iIdx = System.Globalization.CultureInfo.CurrentCulture.CompareInfo.IndexOf(strName, Space(1), System.Globalization.CompareOptions.IgnoreWidth)
                If 0 <= iIdx AndAlso iIdx < data.Name.Length Then
                  If strName.Substring(0, iIdx) = data.Name.Substring(0, iIdx) Then
                    data.Name = data.Name.Substring(iIdx + 1).ToString()
                  End If
                End If
                sb.Append("未" + data.Name.ToString() + Space(1))
              End If
            End If
          Next
          Continue For
        End If
      End Using
    Next

    ' Empty when no other record shares the value or none has usable D_SIDO data.
    Return sb.ToString()
  End Function

End Class
