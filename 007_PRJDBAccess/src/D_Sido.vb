' Holds one D_SIDO row and writes it back through Update, with Id and Nendo as the row's key.
' Settable auto-properties carry the values. Read-only properties named after the table's columns
' return the same values. The computed YouSyuseki and SyusekiNisu derive day counts from Jnichi,
' Kibiki and KessekiNisu. Update deletes the row when DelFlag is 1; otherwise it loads every
' column into a SqlSupporter, requires a matching D_JIDO row, and then inserts or updates the
' D_SIDO row. The Modified list links edits to Update: PropertyToDB turns its property names into
' column names before they reach the supporter.
Option Strict On

Imports ComLib.Lang
Imports ComLib.Text

'''=========================================================================
'''<Summary>
''' D_SIDO テーブル クラス
'''</Summary>
'''
'''<history>
''' 2016/08/12 作成
'''</history>
'''=========================================================================
Public Class D_SIDO
#Region "D_JIDO mirror code"
#Region "Properties"
    'Propertiesはほぼコピペ
    Public Property Id() As Integer = -1
    Public Property Name() As String = String.Empty
    Public Property FName() As String = String.Empty


 ''' <summary>
 ''' Nendo and Id form the key that Update uses in every D_SIDO WHERE clause. Nendo is never sent as
 ''' an ordinary column: it is added as intNendo only on insert, and otherwise passed as the key to
 ''' UpdateSql.
 ''' </summary>
 Public Property Nendo As Integer = -1
 ''' <summary>
 ''' Gakunen is stored in the column bytNen, both in Update and in PropertyToDB, even though it is
 ''' typed Integer here.
 ''' </summary>
 Public Property Gakunen As Integer = -1
 Public Property Kumi As String = String.Empty
 ''' <summary>
 ''' Syuseki is a plain stored Integer written to intSyuseki; it has no link to the computed
 ''' SyusekiNisu.
 ''' </summary>
 Public Property Syuseki As Integer = -1

 ''' <summary>
 ''' There are 72 Hyoka properties, in 12 groups of 6 (Hyoka1_0 to Hyoka12_5). Update reads them by
 ''' reflection with names built as Hyoka{n}_{m}, so renaming any of them breaks Update at run time
 ''' rather than at compile time.
 ''' </summary>
 Public Property Hyoka1_0 As String = String.Empty
 Public Property Hyoka1_1 As String = String.Empty
 Public Property Hyoka1_2 As String = String.Empty
 Public Property Hyoka1_3 As String = String.Empty
 Public Property Hyoka1_4 As String = String.Empty
 Public Property Hyoka1_5 As String = String.Empty
 Public Property Hyoka2_0 As String = String.Empty
 Public Property Hyoka2_1 As String = String.Empty
 Public Property Hyoka2_2 As String = String.Empty
 Public Property Hyoka2_3 As String = String.Empty
 Public Property Hyoka2_4 As String = String.Empty
 Public Property Hyoka2_5 As String = String.Empty
 Public Property Hyoka3_0 As String = String.Empty
 Public Property Hyoka3_1 As String = String.Empty
 Public Property Hyoka3_2 As String = String.Empty
 Public Property Hyoka3_3 As String = String.Empty
 Public Property Hyoka3_4 As String = String.Empty
 Public Property Hyoka3_5 As String = String.Empty
 Public Property Hyoka4_0 As String = String.Empty
 Public Property Hyoka4_1 As String = String.Empty
 Public Property Hyoka4_2 As String = String.Empty
 Public Property Hyoka4_3 As String = String.Empty
 Public Property Hyoka4_4 As String = String.Empty
 Public Property Hyoka4_5 As String = String.Empty
 Public Property Hyoka5_0 As String = String.Empty
 Public Property Hyoka5_1 As String = String.Empty
 Public Property Hyoka5_2 As String = String.Empty
 Public Property Hyoka5_3 As String = String.Empty
 Public Property Hyoka5_4 As String = String.Empty
 Public Property Hyoka5_5 As String = String.Empty
 Public Property Hyoka6_0 As String = String.Empty
 Public Property Hyoka6_1 As String = String.Empty
 Public Property Hyoka6_2 As String = String.Empty
 Public Property Hyoka6_3 As String = String.Empty
 Public Property Hyoka6_4 As String = String.Empty
 Public Property Hyoka6_5 As String = String.Empty
 Public Property Hyoka7_0 As String = String.Empty
 Public Property Hyoka7_1 As String = String.Empty
 Public Property Hyoka7_2 As String = String.Empty
 Public Property Hyoka7_3 As String = String.Empty
 Public Property Hyoka7_4 As String = String.Empty
 Public Property Hyoka7_5 As String = String.Empty
 Public Property Hyoka8_0 As String = String.Empty
 Public Property Hyoka8_1 As String = String.Empty
 Public Property Hyoka8_2 As String = String.Empty
 Public Property Hyoka8_3 As String = String.Empty
 Public Property Hyoka8_4 As String = String.Empty
 Public Property Hyoka8_5 As String = String.Empty
 Public Property Hyoka9_0 As String = String.Empty
 Public Property Hyoka9_1 As String = String.Empty
 Public Property Hyoka9_2 As String = String.Empty
 Public Property Hyoka9_3 As String = String.Empty
 Public Property Hyoka9_4 As String = String.Empty
 Public Property Hyoka9_5 As String = String.Empty
 Public Property Hyoka10_0 As String = String.Empty
 Public Property Hyoka10_1 As String = String.Empty
 Public Property Hyoka10_2 As String = String.Empty
 Public Property Hyoka10_3 As String = String.Empty
 Public Property Hyoka10_4 As String = String.Empty
 Public Property Hyoka10_5 As String = String.Empty
 Public Property Hyoka11_0 As String = String.Empty
 Public Property Hyoka11_1 As String = String.Empty
 Public Property Hyoka11_2 As String = String.Empty
 Public Property Hyoka11_3 As String = String.Empty
 Public Property Hyoka11_4 As String = String.Empty
 Public Property Hyoka11_5 As String = String.Empty
 Public Property Hyoka12_0 As String = String.Empty
 Public Property Hyoka12_1 As String = String.Empty
 Public Property Hyoka12_2 As String = String.Empty
 Public Property Hyoka12_3 As String = String.Empty
 Public Property Hyoka12_4 As String = String.Empty
 Public Property Hyoka12_5 As String = String.Empty
 ''' <summary>
 ''' Update also reads these twelve by reflection, as Hyotei{n}. Each is stored in a column with an
 ''' underscore, so Hyotei7 goes to strHyotei_7.
 ''' </summary>
 Public Property Hyotei1 As String = String.Empty
 Public Property Hyotei2 As String = String.Empty
 Public Property Hyotei3 As String = String.Empty
 Public Property Hyotei4 As String = String.Empty
 Public Property Hyotei5 As String = String.Empty
 Public Property Hyotei6 As String = String.Empty
 Public Property Hyotei7 As String = String.Empty
 Public Property Hyotei8 As String = String.Empty
 Public Property Hyotei9 As String = String.Empty
 Public Property Hyotei10 As String = String.Empty
 Public Property Hyotei11 As String = String.Empty
 Public Property Hyotei12 As String = String.Empty
 ''' <summary>
 ''' These four text values go to columns whose names differ from the property names: strSgkatsudou,
 ''' strSkanten, strShyouka and strSyoken. For that reason PropertyToDB gives each of them its own
 ''' branch.
 ''' </summary>
 Public Property SGkatsudou As String = String.Empty
 Public Property SKanten As String = String.Empty
 Public Property SHyouka As String = String.Empty
 Public Property SogoSyoken As String = String.Empty
 ''' <summary>
 ''' Jnichi, Kibiki and KessekiNisu start at 0, but the code below also treats -1 as a separate
 ''' value. YouSyuseki and SyusekiNisu read -1 as 0. The int-prefixed getters return -1 whenever
 ''' Jnichi is 0 or less.
 ''' </summary>
 Public Property Jnichi As Integer = 0
 Public Property Kibiki As Integer = 0
 Public Property KessekiNisu As Integer = 0
    ''' <summary>
    ''' The value is always computed as YouSyuseki minus KessekiNisu, with a KessekiNisu of -1 taken
    ''' as no absences. The setter discards its value, so assigning to this property has no effect.
    ''' For example, Jnichi 180, Kibiki 0 and KessekiNisu -1 give 180.
    ''' </summary>
    Public Property SyusekiNisu As Integer
        Get
            If KessekiNisu = -1 Then
                Return YouSyuseki
            Else
                Return (YouSyuseki - KessekiNisu)
            End If
        End Get
        Set(value As Integer)
        End Set
    End Property

    Public Property Bikon As String = String.Empty

    ''' <summary>
    ''' The value is computed as Jnichi minus Kibiki, with each -1 read as 0, and it is 0 when both
    ''' are -1. The setter discards its value. For example, Jnichi 200 with Kibiki -1 gives 200, and
    ''' Jnichi 200 with Kibiki 5 gives 195.
    ''' </summary>
    Public Property YouSyuseki As Integer
        Get
            ' Local copies let the -1 substitution happen without changing the stored Jnichi and
            ' Kibiki, which Update writes out unchanged.
            Dim intJnichi As Integer = Jnichi
            Dim intKibiki As Integer = Kibiki
            If intJnichi = -1 AndAlso intKibiki = -1 Then Return 0
            If intJnichi = -1 Then intJnichi = 0
            If intKibiki = -1 Then intKibiki = 0
            Return (intJnichi - intKibiki)
        End Get
        Set(value As Integer)
        End Set
    End Property

 ''' <summary>
 ''' Update writes these seven to strTokatu1 through strTokatu7. PropertyToDB reaches the same names
 ''' through its default branch, which only adds str.
 ''' </summary>
 Public Property Tokatu1 As String = String.Empty
 Public Property Tokatu2 As String = String.Empty
 Public Property Tokatu3 As String = String.Empty
 Public Property Tokatu4 As String = String.Empty
 Public Property Tokatu5 As String = String.Empty
 Public Property Tokatu6 As String = String.Empty
 Public Property Tokatu7 As String = String.Empty
 ''' <summary>
 ''' These thirteen map to strKoudou1 through strKoudou13 by adding str, both in Update and in
 ''' PropertyToDB.
 ''' </summary>
 Public Property Koudou1 As String = String.Empty
 Public Property Koudou2 As String = String.Empty
 Public Property Koudou3 As String = String.Empty
 Public Property Koudou4 As String = String.Empty
 Public Property Koudou5 As String = String.Empty
 Public Property Koudou6 As String = String.Empty
 Public Property Koudou7 As String = String.Empty
 Public Property Koudou8 As String = String.Empty
 Public Property Koudou9 As String = String.Empty
 Public Property Koudou10 As String = String.Empty
 Public Property Koudou11 As String = String.Empty
 Public Property Koudou12 As String = String.Empty
 Public Property Koudou13 As String = String.Empty
 ''' <summary>
 ''' PropertyToDB keeps only the last character of these names. That fits the single-digit suffixes
 ''' 1 to 6 and yields strEkanten1 to strEkanten6, with the lowercase k the columns use.
 ''' </summary>
 Public Property EKanten1 As String = String.Empty
 Public Property EKanten2 As String = String.Empty
 Public Property EKanten3 As String = String.Empty
 Public Property EKanten4 As String = String.Empty
 Public Property EKanten5 As String = String.Empty
 Public Property EKanten6 As String = String.Empty
 Public Property Dotoku As String = String.Empty
 ''' <summary>
 ''' KyokaSyoken and KyokaSyoken1 to KyokaSyoken11 each map to the same name with str in front, so
 ''' KyokaSyoken10 becomes strKyokaSyoken10.
 ''' </summary>
 Public Property KyokaSyoken As String = String.Empty
 Public Property KyokaSyoken1 As String = String.Empty
 Public Property KyokaSyoken2 As String = String.Empty
 Public Property KyokaSyoken3 As String = String.Empty
 Public Property KyokaSyoken4 As String = String.Empty
 Public Property KyokaSyoken5 As String = String.Empty
 Public Property KyokaSyoken6 As String = String.Empty
 Public Property KyokaSyoken7 As String = String.Empty
 Public Property KyokaSyoken8 As String = String.Empty
 Public Property KyokaSyoken9 As String = String.Empty
 Public Property KyokaSyoken10 As String = String.Empty
 Public Property KyokaSyoken11 As String = String.Empty
 Public Property Yobi1 As String = String.Empty
 Public Property Yobi2 As String = String.Empty
 Public Property Yobi3 As String = String.Empty
 Public Property KoudouSyoken As String = String.Empty

    Public Property TenFlag As Integer = 0
    Public Property MoveFlag As Integer = 0
    ''' <summary>
    ''' Only the value 1 makes Update delete the row instead of inserting or updating it.
    ''' </summary>
    Public Property DelFlag As Integer = 0
    ''' <summary>
    ''' The list holds property names, not column names, when Update starts. Update rewrites them in
    ''' place to column names and then clears the list, but only on the update path with
    ''' blnUseModifiedFlag set.
    ''' </summary>
    Public Property Modified As New List(Of String)

    '------------------------------------------------
    '以下は上記Setプロパティと排他です。
    'つまりgetだけ正常です。
    '------------------------------------------------
    ReadOnly Property lngIdJido() As Integer
        Get
            Return (Me.Id)
        End Get
    End Property
    ReadOnly Property intNendo() As Integer
        Get
            Return (Me.Nendo)
        End Get
    End Property

    ReadOnly Property bytNen() As Integer
        Get
            Return (Me.Gakunen)
        End Get
    End Property

    ReadOnly Property strKumi() As String
        Get
            Return (Me.Kumi)
        End Get
    End Property

''' <summary>
''' intSyuseki returns the stored Syuseki, not the computed SyusekiNisu.
''' </summary>
ReadOnly Property intSyuseki() As Integer
        Get
            Return (Me.Syuseki)
        End Get
    End Property

    ReadOnly Property strHyoka1_0() As String
        Get
            Return (Me.Hyoka1_0)
        End Get
    End Property
    ReadOnly Property strHyoka1_1() As String
        Get
            Return (Me.Hyoka1_1)
        End Get
    End Property
    ReadOnly Property strHyoka1_2() As String
        Get
            Return (Me.Hyoka1_2)
        End Get
    End Property
    ReadOnly Property strHyoka1_3() As String
        Get
            Return (Me.Hyoka1_3)
        End Get
    End Property
    ReadOnly Property strHyoka1_4() As String
        Get
            Return (Me.Hyoka1_4)
        End Get
    End Property
    ReadOnly Property strHyoka1_5() As String
        Get
            Return (Me.Hyoka1_5)
        End Get
    End Property

    ReadOnly Property strHyoka2_0() As String
        Get
            Return (Me.Hyoka2_0)
        End Get
    End Property

    ReadOnly Property strHyoka2_1() As String
        Get
            Return (Me.Hyoka2_1)
        End Get
    End Property

    ReadOnly Property strHyoka2_2() As String
        Get
            Return (Me.Hyoka2_2)
        End Get
    End Property

    ReadOnly Property strHyoka2_3() As String
        Get
            Return (Me.Hyoka2_3)
        End Get
    End Property

    ReadOnly Property strHyoka2_4() As String
        Get
            Return (Me.Hyoka2_4)
        End Get
    End Property

    ReadOnly Property strHyoka2_5() As String
        Get
            Return (Me.Hyoka2_5)
        End Get
    End Property

    ReadOnly Property strHyoka3_0() As String
        Get
            Return (Me.Hyoka3_0)
        End Get
    End Property

    ReadOnly Property strHyoka3_1() As String
        Get
            Return (Me.Hyoka3_1)
        End Get
    End Property

    ReadOnly Property strHyoka3_2() As String
        Get
            Return (Me.Hyoka3_2)
        End Get
    End Property

    ReadOnly Property strHyoka3_3() As String
        Get
            Return (Me.Hyoka3_3)
        End Get
    End Property

    ReadOnly Property strHyoka3_4() As String
        Get
            Return (Me.Hyoka3_4)
        End Get
    End Property

    ReadOnly Property strHyoka3_5() As String
        Get
            Return (Me.Hyoka3_5)
        End Get
    End Property

    ReadOnly Property strHyoka4_0() As String
        Get
            Return (Me.Hyoka4_0)
        End Get
    End Property

    ReadOnly Property strHyoka4_1() As String
        Get
            Return (Me.Hyoka4_1)
        End Get
    End Property

    ReadOnly Property strHyoka4_2() As String
        Get
            Return (Me.Hyoka4_2)
        End Get
    End Property

    ReadOnly Property strHyoka4_3() As String
        Get
            Return (Me.Hyoka4_3)
        End Get
    End Property

    ReadOnly Property strHyoka4_4() As String
        Get
            Return (Me.Hyoka4_4)
        End Get
    End Property

    ReadOnly Property strHyoka4_5() As String
        Get
            Return (Me.Hyoka4_5)
        End Get
    End Property

    ReadOnly Property strHyoka5_0() As String
        Get
            Return (Me.Hyoka5_0)
        End Get
    End Property

    ReadOnly Property strHyoka5_1() As String
        Get
            Return (Me.Hyoka5_1)
        End Get
    End Property

    ReadOnly Property strHyoka5_2() As String
        Get
            Return (Me.Hyoka5_2)
        End Get
    End Property

    ReadOnly Property strHyoka5_3() As String
        Get
            Return (Me.Hyoka5_3)
        End Get
    End Property

    ReadOnly Property strHyoka5_4() As String
        Get
            Return (Me.Hyoka5_4)
        End Get
    End Property

    ReadOnly Property strHyoka5_5() As String
        Get
            Return (Me.Hyoka5_5)
        End Get
    End Property

    ReadOnly Property strHyoka6_0() As String
        Get
            Return (Me.Hyoka6_0)
        End Get
    End Property

    ReadOnly Property strHyoka6_1() As String
        Get
            Return (Me.Hyoka6_1)
        End Get
    End Property

    ReadOnly Property strHyoka6_2() As String
        Get
            Return (Me.Hyoka6_2)
        End Get
    End Property

    ReadOnly Property strHyoka6_3() As String
        Get
            Return (Me.Hyoka6_3)
        End Get
    End Property

    ReadOnly Property strHyoka6_4() As String
        Get
            Return (Me.Hyoka6_4)
        End Get
    End Property

    ReadOnly Property strHyoka6_5() As String
        Get
            Return (Me.Hyoka6_5)
        End Get
    End Property

    ReadOnly Property strHyoka7_0() As String
        Get
            Return (Me.Hyoka7_0)
        End Get
    End Property

    ReadOnly Property strHyoka7_1() As String
        Get
            Return (Me.Hyoka7_1)
        End Get
    End Property

    ReadOnly Property strHyoka7_2() As String
        Get
            Return (Me.Hyoka7_2)
        End Get
    End Property

    ReadOnly Property strHyoka7_3() As String
        Get
            Return (Me.Hyoka7_3)
        End Get
    End Property

    ReadOnly Property strHyoka7_4() As String
        Get
            Return (Me.Hyoka7_4)
        End Get
    End Property

    ReadOnly Property strHyoka7_5() As String
        Get
            Return (Me.Hyoka7_5)
        End Get
    End Property

    ReadOnly Property strHyoka8_0() As String
        Get
            Return (Me.Hyoka8_0)
        End Get
    End Property

    ReadOnly Property strHyoka8_1() As String
        Get
            Return (Me.Hyoka8_1)
        End Get
    End Property

    ReadOnly Property strHyoka8_2() As String
        Get
            Return (Me.Hyoka8_2)
        End Get
    End Property

    ReadOnly Property strHyoka8_3() As String
        Get
            Return (Me.Hyoka8_3)
        End Get
    End Property

    ReadOnly Property strHyoka8_4() As String
        Get
            Return (Me.Hyoka8_4)
        End Get
    End Property

    ReadOnly Property strHyoka8_5() As String
        Get
            Return (Me.Hyoka8_5)
        End Get
    End Property

    ReadOnly Property strHyoka9_0() As String
        Get
            Return (Me.Hyoka9_0)
        End Get
    End Property

    ReadOnly Property strHyoka9_1() As String
        Get
            Return (Me.Hyoka9_1)
        End Get
    End Property

    ReadOnly Property strHyoka9_2() As String
        Get
            Return (Me.Hyoka9_2)
        End Get
    End Property

    ReadOnly Property strHyoka9_3() As String
        Get
            Return (Me.Hyoka9_3)
        End Get
    End Property

    ReadOnly Property strHyoka9_4() As String
        Get
            Return (Me.Hyoka9_4)
        End Get
    End Property

    ReadOnly Property strHyoka9_5() As String
        Get
            Return (Me.Hyoka9_5)
        End Get
    End Property

    ReadOnly Property strHyoka10_0() As String
        Get
            Return (Me.Hyoka10_0)
        End Get
    End Property

    ReadOnly Property strHyoka10_1() As String
        Get
            Return (Me.Hyoka10_1)
        End Get
    End Property

    ReadOnly Property strHyoka10_2() As String
        Get
            Return (Me.Hyoka10_2)
        End Get
    End Property

    ReadOnly Property strHyoka10_3() As String
        Get
            Return (Me.Hyoka10_3)
        End Get
    End Property

    ReadOnly Property strHyoka10_4() As String
        Get
            Return (Me.Hyoka10_4)
        End Get
    End Property

    ReadOnly Property strHyoka10_5() As String
        Get
            Return (Me.Hyoka10_5)
        End Get
    End Property

    ReadOnly Property strHyoka11_0() As String
        Get
            Return (Me.Hyoka11_0)
        End Get
    End Property

    ReadOnly Property strHyoka11_1() As String
        Get
            Return (Me.Hyoka11_1)
        End Get
    End Property

    ReadOnly Property strHyoka11_2() As String
        Get
            Return (Me.Hyoka11_2)
        End Get
    End Property

    ReadOnly Property strHyoka11_3() As String
        Get
            Return (Me.Hyoka11_3)
        End Get
    End Property

    ReadOnly Property strHyoka11_4() As String
        Get
            Return (Me.Hyoka11_4)
        End Get
    End Property

    ReadOnly Property strHyoka11_5() As String
        Get
            Return (Me.Hyoka11_5)
        End Get
    End Property

    ReadOnly Property strHyoka12_0() As String
        Get
            Return (Me.Hyoka12_0)
        End Get
    End Property

    ReadOnly Property strHyoka12_1() As String
        Get
            Return (Me.Hyoka12_1)
        End Get
    End Property

    ReadOnly Property strHyoka12_2() As String
        Get
            Return (Me.Hyoka12_2)
        End Get
    End Property

    ReadOnly Property strHyoka12_3() As String
        Get
            Return (Me.Hyoka12_3)
        End Get
    End Property

    ReadOnly Property strHyoka12_4() As String
        Get
            Return (Me.Hyoka12_4)
        End Get
    End Property

    ReadOnly Property strHyoka12_5() As String
        Get
            Return (Me.Hyoka12_5)
        End Get
    End Property

    ''' <summary>
    ''' The Hyotei getters carry the underscore that the column names use, so strHyotei_4 returns
    ''' Hyotei4. This matches what PropertyToDB and Update build.
    ''' </summary>
    ReadOnly Property strHyotei_1() As String
        Get
            Return (Me.Hyotei1)
        End Get
    End Property

    ReadOnly Property strHyotei_2() As String
        Get
            Return (Me.Hyotei2)
        End Get
    End Property

    ReadOnly Property strHyotei_3() As String
        Get
            Return (Me.Hyotei3)
        End Get
    End Property

    ReadOnly Property strHyotei_4() As String
        Get
            Return (Me.Hyotei4)
        End Get
    End Property

    ReadOnly Property strHyotei_5() As String
        Get
            Return (Me.Hyotei5)
        End Get
    End Property

    ReadOnly Property strHyotei_6() As String
        Get
            Return (Me.Hyotei6)
        End Get
    End Property

    ReadOnly Property strHyotei_7() As String
        Get
            Return (Me.Hyotei7)
        End Get
    End Property

    ReadOnly Property strHyotei_8() As String
        Get
            Return (Me.Hyotei8)
        End Get
    End Property

    ReadOnly Property strHyotei_9() As String
        Get
            Return (Me.Hyotei9)
        End Get
    End Property

    ReadOnly Property strHyotei_10() As String
        Get
            Return (Me.Hyotei10)
        End Get
    End Property

    ReadOnly Property strHyotei_11() As String
        Get
            Return (Me.Hyotei11)
        End Get
    End Property

    ReadOnly Property strHyotei_12() As String
        Get
            Return (Me.Hyotei12)
        End Get
    End Property

    ReadOnly Property strSgkatsudou() As String
        Get
            Return (Me.SGkatsudou)
        End Get
    End Property

    ReadOnly Property strSkanten() As String
        Get
            Return (Me.SKanten)
        End Get
    End Property

    ReadOnly Property strShyouka() As String
        Get
            Return (Me.SHyouka)
        End Get
    End Property

    ReadOnly Property strTokatu1() As String
        Get
            Return (Me.Tokatu1)
        End Get
    End Property

    ReadOnly Property strTokatu2() As String
        Get
            Return (Me.Tokatu2)
        End Get
    End Property

    ReadOnly Property strTokatu3() As String
        Get
            Return (Me.Tokatu3)
        End Get
    End Property

    ReadOnly Property strTokatu4() As String
        Get
            Return (Me.Tokatu4)
        End Get
    End Property

    ReadOnly Property strTokatu5() As String
        Get
            Return (Me.Tokatu5)
        End Get
    End Property

    ReadOnly Property strTokatu6() As String
        Get
            Return (Me.Tokatu6)
        End Get
    End Property

    ReadOnly Property strTokatu7() As String
        Get
            Return (Me.Tokatu7)
        End Get
    End Property

    ReadOnly Property strKoudou1() As String
        Get
            Return (Me.Koudou1)
        End Get
    End Property

    ReadOnly Property strKoudou2() As String
        Get
            Return (Me.Koudou2)
        End Get
    End Property

    ReadOnly Property strKoudou3() As String
        Get
            Return (Me.Koudou3)
        End Get
    End Property

    ReadOnly Property strKoudou4() As String
        Get
            Return (Me.Koudou4)
        End Get
    End Property

    ReadOnly Property strKoudou5() As String
        Get
            Return (Me.Koudou5)
        End Get
    End Property

    ReadOnly Property strKoudou6() As String
        Get
            Return (Me.Koudou6)
        End Get
    End Property

    ReadOnly Property strKoudou7() As String
        Get
            Return (Me.Koudou7)
        End Get
    End Property

    ReadOnly Property strKoudou8() As String
        Get
            Return (Me.Koudou8)
        End Get
    End Property

    ReadOnly Property strKoudou9() As String
        Get
            Return (Me.Koudou9)
        End Get
    End Property

    ReadOnly Property strKoudou10() As String
        Get
            Return (Me.Koudou10)
        End Get
    End Property

    ReadOnly Property strKoudou11() As String
        Get
            Return (Me.Koudou11)
        End Get
    End Property

    ReadOnly Property strKoudou12() As String
        Get
            Return (Me.Koudou12)
        End Get
    End Property

    ReadOnly Property strKoudou13() As String
        Get
            Return (Me.Koudou13)
        End Get
    End Property

    ''' <summary>
    ''' The column-style name strSyoken belongs to SogoSyoken, the same pairing that Update and
    ''' PropertyToDB use.
    ''' </summary>
    ReadOnly Property strSyoken() As String
        Get
            Return (Me.SogoSyoken)
        End Get
    End Property

    ReadOnly Property strEkanten1() As String
        Get
            Return (Me.EKanten1)
        End Get
    End Property

    ReadOnly Property strEkanten2() As String
        Get
            Return (Me.EKanten2)
        End Get
    End Property

    ReadOnly Property strEkanten3() As String
        Get
            Return (Me.EKanten3)
        End Get
    End Property

    ReadOnly Property strEkanten4() As String
        Get
            Return (Me.EKanten4)
        End Get
    End Property

    ReadOnly Property strEkanten5() As String
        Get
            Return (Me.EKanten5)
        End Get
    End Property

    ReadOnly Property strEkanten6() As String
        Get
            Return (Me.EKanten6)
        End Get
    End Property

    ReadOnly Property strDotoku() As String
        Get
            Return (Me.Dotoku)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken() As String
        Get
            Return (Me.KyokaSyoken)
        End Get
    End Property

    ReadOnly Property strYobi1() As String
        Get
            Return (Me.Yobi1)
        End Get
    End Property

    ReadOnly Property strYobi2() As String
        Get
            Return (Me.Yobi2)
        End Get
    End Property

    ReadOnly Property strYobi3() As String
        Get
            Return (Me.Yobi3)
        End Get
    End Property

    ReadOnly Property strKoudouSyoken() As String
        Get
            Return (Me.KoudouSyoken)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken1() As String
        Get
            Return (Me.KyokaSyoken1)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken2() As String
        Get
            Return (Me.KyokaSyoken2)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken3() As String
        Get
            Return (Me.KyokaSyoken3)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken4() As String
        Get
            Return (Me.KyokaSyoken4)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken5() As String
        Get
            Return (Me.KyokaSyoken5)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken6() As String
        Get
            Return (Me.KyokaSyoken6)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken7() As String
        Get
            Return (Me.KyokaSyoken7)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken8() As String
        Get
            Return (Me.KyokaSyoken8)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken9() As String
        Get
            Return (Me.KyokaSyoken9)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken10() As String
        Get
            Return (Me.KyokaSyoken10)
        End Get
    End Property

    ReadOnly Property strKyokaSyoken11() As String
        Get
            Return (Me.KyokaSyoken11)
        End Get
    End Property

    ''' <summary>
    ''' Any Jnichi of 0 or less reads as -1, so a stored 0 and a stored -1 look the same here. The
    ''' next four getters return -1 under the same condition: with Jnichi 0 and Kibiki 5, intKibiki
    ''' still gives -1.
    ''' </summary>
    ReadOnly Property intJnichi() As Integer
        Get
            If (Me.Jnichi > 0) Then
                Return (Me.Jnichi)
            End If
            Return -1
        End Get
    End Property

    ''' <summary>
    ''' Once Jnichi is positive, a Kibiki of -1 reads as 0, and any other value is returned as
    ''' stored. With Jnichi 200 and Kibiki -1 the result is 0.
    ''' </summary>
    ReadOnly Property intKibiki() As Integer
        Get
            If (Me.Jnichi <= 0) Then
                Return -1
            End If
            If (Me.Kibiki = -1) Then
                Return 0
            End If
            Return (Me.Kibiki)
        End Get
    End Property

    ''' <summary>
    ''' This applies the same rule as intKibiki to KessekiNisu: -1 when Jnichi is not positive, 0 in
    ''' place of -1, and otherwise the stored count.
    ''' </summary>
    ReadOnly Property intKessekiNisu() As Integer
        Get
            If (Me.Jnichi <= 0) Then
                Return -1
            End If
            If (Me.KessekiNisu = -1) Then
                Return 0
            End If
            Return (Me.KessekiNisu)
        End Get
    End Property

    ''' <summary>
    ''' This returns the computed SyusekiNisu only when Jnichi is positive. Jnichi 200, Kibiki 5 and
    ''' KessekiNisu -1 give 195, while Jnichi 0 gives -1.
    ''' </summary>
    ReadOnly Property intSyusekiNisu() As Integer
        Get
            If (Me.Jnichi <= 0) Then
                Return -1
            Else
                Return (Me.SyusekiNisu)
            End If
        End Get
    End Property

    ''' <summary>
    ''' The same guard is placed around the computed YouSyuseki. Update adds no intYouSyuseki
    ''' column, so this value is never written by Update.
    ''' </summary>
    ReadOnly Property intYouSyuseki() As Integer
        Get
            If (Me.Jnichi <= 0) Then
                Return -1
            Else
                Return (Me.YouSyuseki)
            End If
        End Get
    End Property

    ReadOnly Property strBikon() As String
        Get
            Return (Me.Bikon)
        End Get
    End Property
    '-----------------------------------------------------
    'プロパティから、データベース用のカラム名への変換を行う
    '-----------------------------------------------------
    Private Function PropertyToDB(strProp As String) As String
        '初期設定
        Dim strDB As String = String.Empty
        '------------------------------------------------
        'カラム名にないものは個別対応。
        'それ以外は単純にstr or lng をつけるだけでよい
        'しかし、intをstrで記録しているものもある。
        '------------------------------------------------
        If strProp.StartsWith("Hyoka") Then
            ' The branches are tested in order and the first match wins. Names starting with Hyoka
            ' keep their whole suffix, so Hyoka3_4 becomes strHyoka3_4, the same name that
            ' Update's reflection loop adds.
            strDB = "str" & strProp
        ElseIf strProp.StartsWith("Hyotei") Then
            ' Substring(6) drops the six letters of Hyotei and an underscore is put in their
            ' place, so Hyotei12 becomes strHyotei_12.
            strDB = "strHyotei_" & strProp.Substring(6)
        ElseIf strProp = "SGkatsudou" Then
            ' These four columns differ from their properties in letter case or wording, so each
            ' needs an exact match. For example, SogoSyoken maps to strSyoken.
            strDB = "strSgkatsudou"
        ElseIf strProp = "SKanten" Then
            strDB = "strSkanten"
        ElseIf strProp = "SHyouka" Then
            strDB = "strShyouka"
        ElseIf strProp = "SogoSyoken" Then
            strDB = "strSyoken"
        ElseIf strProp.StartsWith("EKanten") Then
            ' Only the final character of the name is appended, so EKanten5 becomes strEkanten5.
            strDB = "strEkanten" & strProp.Substring(strProp.Length - 1)
        ElseIf strProp = "Nendo" Then
            ' Integer properties take the int prefix instead of str. Gakunen is the one renamed
            ' outright, to bytNen.
            strDB = "intNendo"
        ElseIf strProp = "Gakunen" Then
            strDB = "bytNen"
        ElseIf strProp = "Kumi" Then
            strDB = "strKumi"
        ElseIf strProp = "Syuseki" Then
            strDB = "intSyuseki"
        ElseIf strProp = "Kibiki" Then
            strDB = "intKibiki"
        ElseIf strProp = "Jnichi" Then
            strDB = "intJnichi"
        ElseIf strProp = "KessekiNisu" Then
            strDB = "intKessekiNisu"
        ElseIf strProp = "SyusekiNisu" Then
            strDB = "intSyusekiNisu"
        ElseIf strProp = "YouSyuseki" Then
            strDB = "intYouSyuseki"
        Else
            ' Every other name, such as Tokatu3, Koudou13, KyokaSyoken10, Dotoku or Bikon, just
            ' gains str. These results must equal the names passed to c.Add in Update, or the
            ' converted Modified entries will not line up with the supporter's columns.
            strDB = "str" & strProp
        End If

        '結果を返す。
        Return strDB
    End Function

#End Region 'Properties

    ''' <summary>
    ''' This passes intNendo, which is Nendo unchanged, to the shared Wareki helper with fixed
    ''' arguments and returns the helper's string.
    ''' </summary>
    Public Function NendoWareki() As String
        Return PRJ_DBAccess.Wareki.NendoWareki(intNendo, 4, 1, False)
    End Function

    ''' <summary>
    ''' This writes the object to D_SIDO in one of three ways: a delete when DelFlag is 1, an insert
    ''' when no row exists for Id and Nendo, or an update otherwise. The insert and update happen
    ''' only when D_JIDO has a row with the same Id. blnUseModifiedFlag matters only on the update
    ''' path.
    ''' </summary>
    Public Sub Update(DB As ComLib.DB.clsDB, blnUseModifiedFlag As Boolean)
        ' Any other DelFlag, including the default 0, takes the insert or update path. The delete
        ' matches both Id and Nendo, so rows for the same Id under other Nendo values remain.
        If Me.DelFlag = 1 Then
            'この生徒が削除されている場合は、履歴を削除する
            Dim sb As New Text.StringBuilder
            With sb
                .AppendLine(" DELETE FROM D_SIDO")
                .AppendLine(" WHERE")
                ' Id and Nendo are Integers, so their ToString text is placed directly into the
                ' SQL without quoting.
                .AppendLine("   lngIdJido = " & Me.Id.ToString)
                .AppendLine(" AND")
                .AppendLine("   intNendo = " & Me.Nendo.ToString)
            End With
            DB.Execute(sb.ToString)
        Else
            ' c collects column name and value pairs, and the same collection later produces the
            ' INSERT or UPDATE text. Every column added below is therefore written on insert.
            Dim c As New PRJ_DBAccess.SqlSupporter

            ' The nested loop reads 72 Hyoka values (n from 1 to 12, m from 0 to 5) and 12 Hyotei
            ' values through reflection. With n 3 and m 4 it reads Hyoka3_4 into strHyoka3_4. If
            ' no property exists under a built name, InvokeMember throws at run time.
            For n As Integer = 1 To 12
                Dim buff As String
                For m As Integer = 0 To 5
                    ' The DirectCast to String holds because every Hyoka and Hyotei property is
                    ' declared As String.
                    buff = DirectCast(Me.GetType.InvokeMember("Hyoka" & n.ToString & "_" & m.ToString, System.Reflection.BindingFlags.GetProperty, Nothing, Me, Nothing), String)
                    c.Add("strHyoka" & n.ToString & "_" & m.ToString, buff)
                Next
                ' This runs once per n after the inner loop, so each Hyotei value follows its six
                ' Hyoka values. Hyotei3 goes to strHyotei_3.
                buff = DirectCast(Me.GetType.InvokeMember("Hyotei" & n.ToString, System.Reflection.BindingFlags.GetProperty, Nothing, Me, Nothing), String)
                c.Add("strHyotei_" & n.ToString, buff)
            Next

            ' The remaining columns are added by hand. Their names must match PropertyToDB's
            ' output so that the converted Modified names line up with them on the update path.
            c.Add("strKumi", Me.Kumi)
            ' Gakunen is written under the column name bytNen.
            c.Add("bytNen", Me.Gakunen)
            c.Add("intSyuseki", Me.Syuseki)

            c.Add("strSgkatsudou", Me.SGkatsudou)
            c.Add("strSkanten", Me.SKanten)
            c.Add("strShyouka", Me.SHyouka)
            ' SogoSyoken is stored under strSyoken, not under a name built from the property.
            c.Add("strSyoken", Me.SogoSyoken)

            c.Add("strTokatu1", Me.Tokatu1)
            c.Add("strTokatu2", Me.Tokatu2)
            c.Add("strTokatu3", Me.Tokatu3)
            c.Add("strTokatu4", Me.Tokatu4)
            c.Add("strTokatu5", Me.Tokatu5)
            c.Add("strTokatu6", Me.Tokatu6)
            c.Add("strTokatu7", Me.Tokatu7)

            c.Add("strKoudou1", Me.Koudou1)
            c.Add("strKoudou2", Me.Koudou2)
            c.Add("strKoudou3", Me.Koudou3)
            c.Add("strKoudou4", Me.Koudou4)
            c.Add("strKoudou5", Me.Koudou5)
            c.Add("strKoudou6", Me.Koudou6)
            c.Add("strKoudou7", Me.Koudou7)
            c.Add("strKoudou8", Me.Koudou8)
            c.Add("strKoudou9", Me.Koudou9)
            c.Add("strKoudou10", Me.Koudou10)
            c.Add("strKoudou11", Me.Koudou11)
            c.Add("strKoudou12", Me.Koudou12)
            c.Add("strKoudou13", Me.Koudou13)

            c.Add("strEkanten1", Me.EKanten1)
            c.Add("strEkanten2", Me.EKanten2)
            c.Add("strEkanten3", Me.EKanten3)
            c.Add("strEkanten4", Me.EKanten4)
            c.Add("strEkanten5", Me.EKanten5)
            c.Add("strEkanten6", Me.EKanten6)

            c.Add("strDotoku", Me.Dotoku)
            c.Add("strKyokaSyoken", Me.KyokaSyoken)
            c.Add("strKoudouSyoken", Me.KoudouSyoken)
            c.Add("strKyokaSyoken1", Me.KyokaSyoken1)
            c.Add("strKyokaSyoken2", Me.KyokaSyoken2)
            c.Add("strKyokaSyoken3", Me.KyokaSyoken3)
            c.Add("strKyokaSyoken4", Me.KyokaSyoken4)
            c.Add("strKyokaSyoken5", Me.KyokaSyoken5)
            c.Add("strKyokaSyoken6", Me.KyokaSyoken6)
            c.Add("strKyokaSyoken7", Me.KyokaSyoken7)
            c.Add("strKyokaSyoken8", Me.KyokaSyoken8)
            c.Add("strKyokaSyoken9", Me.KyokaSyoken9)
            c.Add("strKyokaSyoken10", Me.KyokaSyoken10)
            c.Add("strKyokaSyoken11", Me.KyokaSyoken11)

            ' Jnichi, Kibiki and KessekiNisu are written as stored, so a -1 reaches the table
            ' unchanged. The int-prefixed getters would have turned it into 0 or -1. YouSyuseki
            ' gets no column of its own.
            c.Add("intJnichi", Me.Jnichi)
            c.Add("intKibiki", Me.Kibiki)
            c.Add("intKessekiNisu", Me.KessekiNisu)
            ' The stored attendance count is read from SyusekiNisu, so a field of -1 counts
            ' as 0. For example, Jnichi 200, Kibiki 5 and
            ' KessekiNisu 3 store 192.
            c.Add("intSyusekiNisu", Me.SyusekiNisu)
            c.Add("strBikon", Me.Bikon)

            c.Add("strYobi1", Me.Yobi1)
            c.Add("strYobi2", Me.Yobi2)
            c.Add("strYobi3", Me.Yobi3)

            'D_JIDOに存在する時のみ処理する。
            'これはD_SIDOを表にした場合、自己点検をしたデータだけ
            '表示するためである。
            Dim sb As New Text.StringBuilder
            ' This check runs after c is filled. When no D_JIDO row has this Id, the method
            ' returns with nothing written and with Modified left unconverted and uncleared.
            With sb
                .AppendLine(" SELECT lngIdJido")
                .AppendLine(" FROM")
                .AppendLine("   D_JIDO")
                .AppendLine(" WHERE")
                .AppendLine("   lngIdJido = " & Me.Id.ToString)
            End With
         ' Using disposes the DataTable even when Exit Sub leaves from inside the block.
         Using dt1 = DB.Fill(sb.ToString)
             If dt1.Rows.Count = 0 Then
              '該当者がいない場合

              Exit Sub
             End If
         End Using
         ' The same StringBuilder is cleared and reused for the second query.
         With sb
                .Clear()
                ' The row is looked up by both Id and Nendo, the same key the delete uses.
                .AppendLine(" SELECT lngIdJido")
                .AppendLine(" FROM")
                .AppendLine("   D_SIDO")
                .AppendLine(" WHERE")
                .AppendLine("   lngIdJido = " & Me.Id.ToString)
                .AppendLine(" AND")
                .AppendLine("   intNendo = " & Me.Nendo.ToString)
            End With
            Using dt2 = DB.Fill(sb.ToString)
            ' When no row exists, the key columns are added only now. They appear in the INSERT,
            ' while on the update path they go to UpdateSql as key arguments instead. Modified is
            ' neither converted nor cleared on this branch.
            If dt2.Rows.Count = 0 Then
                c.Add("lngIdJido", Me.Id)
                c.Add("intNendo", Me.Nendo)
                DB.Execute(c.InsertSql("D_SIDO"))

            Else

                '変更にチェックのある物だけにする
                If blnUseModifiedFlag Then
			' Each entry is rewritten in place from a property name to its column name, so Hyotei5
			' becomes strHyotei_5. After this loop the list no longer holds property names.
			For n_u As Integer = 0 To Me.Modified.Count - 1
				Me.Modified(n_u) = PropertyToDB(Me.Modified(n_u))
			Next
                    ' The converted names are passed to c.RemoveCol before the UPDATE text is
                    ' built. The list is then emptied, so a later Update on this object starts
                    ' from an empty list.
                    c.RemoveCol(Me.Modified)
                    Me.Modified.Clear()
                End If
                ' The UPDATE runs only when c.HaveColumn is true; otherwise nothing is written for
                ' this row.
                If c.HaveColumn Then
                    ' UpdateSql receives two key pairs: lngIdJido with Id as text, and intNendo
                    ' with Nendo as an Integer.
                    DB.Execute(c.UpdateSql("D_SIDO", "lngIdJido", Me.Id.ToString, "intNendo", Me.Nendo))
                End If
            End If
            End Using
        End If
    End Sub

#End Region
End Class
