''' <summary>
''' Carries one record's values as a flat set of properties. These are personal string fields,
''' Integer fields that start at -1, six numbered Nendo/Kumi/Syuseki groups, contact strings, and
''' the Tennyu and Tensyutu Integer triples, ending with Memo. Every setter uses the same
''' differs-then-assign guard as JD_BASE but has no ModFlg, so this class tracks no changes, has no
''' methods and only holds what a caller assigns. Several names match JD_BASE properties, such as
''' Name, FName, Sex, Hogo and Tel, while others, such as NyuNen, Address1 or EMail, have no
''' counterpart there. Nothing in this class moves values between the two.
''' </summary>
Public Class JD_IMPORT
    ''' <summary>
    ''' The guard in each setter here has no side effect besides the assignment itself. For Integer
    ''' properties the result is the same as assigning directly.
    ''' </summary>
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            ' For strings the guard does matter, because VB treats Nothing and String.Empty as
            ' equal. Assigning Nothing to a field holding String.Empty keeps String.Empty.
            ' Assigning Nothing to a field holding text stores Nothing, and after that the getter
            ' returns Nothing.
            If _Name <> value Then
                _Name = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The String.Empty initial value means an unassigned string property reads as empty, not
    ''' Nothing.
    ''' </summary>
    Private _Name As String = String.Empty

    Public Property FName As String
        Get
            Return _FName
        End Get
        Set(value As String)
            If _FName <> value Then
                _FName = value
            End If
        End Set
    End Property
    Private _FName As String = String.Empty

    Public Property Sex As String
        Get
            Return _Sex
        End Get
        Set(value As String)
            If _Sex <> value Then
                _Sex = value
            End If
        End Set
    End Property
    Private _Sex As String = String.Empty

    ''' <summary>
    ''' SeiNen, SeiTuki and SeiHi are three separate Integers that start at -1. No code here
    ''' combines them or checks their ranges, so any Integer, including 0 or a negative, is stored
    ''' as given.
    ''' </summary>
    Public Property SeiNen As Integer
        Get
            Return _SeiNen
        End Get
        Set(value As Integer)
            If _SeiNen <> value Then
                _SeiNen = value
            End If
        End Set
    End Property
    Private _SeiNen As Integer = -1

    Public Property SeiTuki As Integer
        Get
            Return _SeiTuki
        End Get
        Set(value As Integer)
            If _SeiTuki <> value Then
                _SeiTuki = value
            End If
        End Set
    End Property
    Private _SeiTuki As Integer = -1

    Public Property SeiHi As Integer
        Get
            Return _SeiHi
        End Get
        Set(value As Integer)
            If _SeiHi <> value Then
                _SeiHi = value
            End If
        End Set
    End Property
    Private _SeiHi As Integer = -1

    ''' <summary>
    ''' NyuNen and NyugakuGakuNen are independent Integers starting at -1. Neither is derived from
    ''' the other or from the numbered groups below.
    ''' </summary>
    Public Property NyuNen As Integer
        Get
            Return _NyuNen
        End Get
        Set(value As Integer)
            If _NyuNen <> value Then
                _NyuNen = value
            End If
        End Set
    End Property
    Private _NyuNen As Integer = -1

    Public Property NyugakuGakuNen As Integer
        Get
            Return _NyugakuGakuNen
        End Get
        Set(value As Integer)
            If _NyugakuGakuNen <> value Then
                _NyugakuGakuNen = value
            End If
        End Set
    End Property
    Private _NyugakuGakuNen As Integer = -1

    ''' <summary>
    ''' This is the first of six numbered groups, _1 to _6, each made of an Integer Nendo, a String
    ''' Kumi and an Integer Syuseki. The groups share no storage, so filling group 1 leaves groups 2
    ''' to 6 reading -1 and String.Empty.
    ''' </summary>
    Public Property Nendo_1 As Integer
        Get
            Return _Nendo_1
        End Get
        Set(value As Integer)
            If _Nendo_1 <> value Then
                _Nendo_1 = value
            End If
        End Set
    End Property
    Private _Nendo_1 As Integer = -1

    ''' <summary>
    ''' Kumi_1 belongs with Nendo_1 and Syuseki_1 only by its suffix. Nothing here requires all
    ''' three members of a group to be set together.
    ''' </summary>
    Public Property Kumi_1 As String
        Get
            Return _Kumi_1
        End Get
        Set(value As String)
            If _Kumi_1 <> value Then
                _Kumi_1 = value
            End If
        End Set
    End Property
    Private _Kumi_1 As String = String.Empty

    Public Property Syuseki_1 As Integer
        Get
            Return _Syuseki_1
        End Get
        Set(value As Integer)
            If _Syuseki_1 <> value Then
                _Syuseki_1 = value
            End If
        End Set
    End Property
    Private _Syuseki_1 As Integer = -1

    ''' <summary>
    ''' Group 2 has the same layout and defaults as group 1. The groups are separate properties
    ''' rather than an array, so a seventh group would need three more property and field pairs.
    ''' </summary>
    Public Property Nendo_2 As Integer
        Get
            Return _Nendo_2
        End Get
        Set(value As Integer)
            If _Nendo_2 <> value Then
                _Nendo_2 = value
            End If
        End Set
    End Property
    Private _Nendo_2 As Integer = -1

    Public Property Kumi_2 As String
        Get
            Return _Kumi_2
        End Get
        Set(value As String)
            If _Kumi_2 <> value Then
                _Kumi_2 = value
            End If
        End Set
    End Property
    Private _Kumi_2 As String = String.Empty

    Public Property Syuseki_2 As Integer
        Get
            Return _Syuseki_2
        End Get
        Set(value As Integer)
            If _Syuseki_2 <> value Then
                _Syuseki_2 = value
            End If
        End Set
    End Property
    Private _Syuseki_2 As Integer = -1

    ''' <summary>
    ''' Groups 3 to 6 follow the same pattern: their Integer members start at -1 and their Kumi
    ''' members at String.Empty.
    ''' </summary>
    Public Property Nendo_3 As Integer
        Get
            Return _Nendo_3
        End Get
        Set(value As Integer)
            If _Nendo_3 <> value Then
                _Nendo_3 = value
            End If
        End Set
    End Property
    Private _Nendo_3 As Integer = -1

    Public Property Kumi_3 As String
        Get
            Return _Kumi_3
        End Get
        Set(value As String)
            If _Kumi_3 <> value Then
                _Kumi_3 = value
            End If
        End Set
    End Property
    Private _Kumi_3 As String = String.Empty

    Public Property Syuseki_3 As Integer
        Get
            Return _Syuseki_3
        End Get
        Set(value As Integer)
            If _Syuseki_3 <> value Then
                _Syuseki_3 = value
            End If
        End Set
    End Property
    Private _Syuseki_3 As Integer = -1

    Public Property Nendo_4 As Integer
        Get
            Return _Nendo_4
        End Get
        Set(value As Integer)
            If _Nendo_4 <> value Then
                _Nendo_4 = value
            End If
        End Set
    End Property
    Private _Nendo_4 As Integer = -1

    Public Property Kumi_4 As String
        Get
            Return _Kumi_4
        End Get
        Set(value As String)
            If _Kumi_4 <> value Then
                _Kumi_4 = value
            End If
        End Set
    End Property
    Private _Kumi_4 As String = String.Empty

    Public Property Syuseki_4 As Integer
        Get
            Return _Syuseki_4
        End Get
        Set(value As Integer)
            If _Syuseki_4 <> value Then
                _Syuseki_4 = value
            End If
        End Set
    End Property
    Private _Syuseki_4 As Integer = -1

    Public Property Nendo_5 As Integer
        Get
            Return _Nendo_5
        End Get
        Set(value As Integer)
            If _Nendo_5 <> value Then
                _Nendo_5 = value
            End If
        End Set
    End Property
    Private _Nendo_5 As Integer = -1

    Public Property Kumi_5 As String
        Get
            Return _Kumi_5
        End Get
        Set(value As String)
            If _Kumi_5 <> value Then
                _Kumi_5 = value
            End If
        End Set
    End Property
    Private _Kumi_5 As String = String.Empty

    Public Property Syuseki_5 As Integer
        Get
            Return _Syuseki_5
        End Get
        Set(value As Integer)
            If _Syuseki_5 <> value Then
                _Syuseki_5 = value
            End If
        End Set
    End Property
    Private _Syuseki_5 As Integer = -1

    Public Property Nendo_6 As Integer
        Get
            Return _Nendo_6
        End Get
        Set(value As Integer)
            If _Nendo_6 <> value Then
                _Nendo_6 = value
            End If
        End Set
    End Property
    Private _Nendo_6 As Integer = -1

    Public Property Kumi_6 As String
        Get
            Return _Kumi_6
        End Get
        Set(value As String)
            If _Kumi_6 <> value Then
                _Kumi_6 = value
            End If
        End Set
    End Property
    Private _Kumi_6 As String = String.Empty

    Public Property Syuseki_6 As Integer
        Get
            Return _Syuseki_6
        End Get
        Set(value As Integer)
            If _Syuseki_6 <> value Then
                _Syuseki_6 = value
            End If
        End Set
    End Property
    Private _Syuseki_6 As Integer = -1

    ''' <summary>
    ''' PostNumber, Address1 and Address2 are stored exactly as given, with no formatting or
    ''' validation. Address1 and Address2 stay separate and are never joined here.
    ''' </summary>
    Public Property PostNumber As String
        Get
            Return _PostNumber
        End Get
        Set(value As String)
            If _PostNumber <> value Then
                _PostNumber = value
            End If
        End Set
    End Property
    Private _PostNumber As String = String.Empty

    Public Property Address1 As String
        Get
            Return _Address1
        End Get
        Set(value As String)
            If _Address1 <> value Then
                _Address1 = value
            End If
        End Set
    End Property
    Private _Address1 As String = String.Empty

    Public Property Address2 As String
        Get
            Return _Address2
        End Get
        Set(value As String)
            If _Address2 <> value Then
                _Address2 = value
            End If
        End Set
    End Property
    Private _Address2 As String = String.Empty

    ''' <summary>
    ''' Tel here is a single string, while TelKin1 and TelKin2 further down are separate properties.
    ''' </summary>
    Public Property Tel As String
        Get
            Return _Tel
        End Get
        Set(value As String)
            If _Tel <> value Then
                _Tel = value
            End If
        End Set
    End Property
    Private _Tel As String = String.Empty

    ''' <summary>
    ''' EMail accepts any string, because the setter does no format check.
    ''' </summary>
    Public Property EMail As String
        Get
            Return _EMail
        End Get
        Set(value As String)
            If _EMail <> value Then
                _EMail = value
            End If
        End Set
    End Property
    Private _EMail As String = String.Empty

    ''' <summary>
    ''' Hogo and FHogo are a pair of independent strings, as are Renraku1/Renraku2 and
    ''' TelKin1/TelKin2 below. Each member of a pair can be set without the other.
    ''' </summary>
    Public Property Hogo As String
        Get
            Return _Hogo
        End Get
        Set(value As String)
            If _Hogo <> value Then
                _Hogo = value
            End If
        End Set
    End Property
    Private _Hogo As String = String.Empty

    Public Property FHogo As String
        Get
            Return _FHogo
        End Get
        Set(value As String)
            If _FHogo <> value Then
                _FHogo = value
            End If
        End Set
    End Property
    Private _FHogo As String = String.Empty

    Public Property Chiku As String
        Get
            Return _Chiku
        End Get
        Set(value As String)
            If _Chiku <> value Then
                _Chiku = value
            End If
        End Set
    End Property
    Private _Chiku As String = String.Empty

    ''' <summary>
    ''' Renraku1 and Renraku2 are two separate strings here, whereas JD_BASE keeps a single Renraku.
    ''' </summary>
    Public Property Renraku1 As String
        Get
            Return _Renraku1
        End Get
        Set(value As String)
            If _Renraku1 <> value Then
                _Renraku1 = value
            End If
        End Set
    End Property
    Private _Renraku1 As String = String.Empty

    Public Property Renraku2 As String
        Get
            Return _Renraku2
        End Get
        Set(value As String)
            If _Renraku2 <> value Then
                _Renraku2 = value
            End If
        End Set
    End Property
    Private _Renraku2 As String = String.Empty

    Public Property TelKin1 As String
        Get
            Return _TelKin1
        End Get
        Set(value As String)
            If _TelKin1 <> value Then
                _TelKin1 = value
            End If
        End Set
    End Property
    Private _TelKin1 As String = String.Empty

    Public Property TelKin2 As String
        Get
            Return _TelKin2
        End Get
        Set(value As String)
            If _TelKin2 <> value Then
                _TelKin2 = value
            End If
        End Set
    End Property
    Private _TelKin2 As String = String.Empty

    ''' <summary>
    ''' TennyuNen, TennyuTuki and TennyuHi start at -1 like the Sei triple, so a record with none of
    ''' them assigned reads -1 in all three rather than 0.
    ''' </summary>
    Public Property TennyuNen As Integer
        Get
            Return _TennyuNen
        End Get
        Set(value As Integer)
            If _TennyuNen <> value Then
                _TennyuNen = value
            End If
        End Set
    End Property
    Private _TennyuNen As Integer = -1

    Public Property TennyuTuki As Integer
        Get
            Return _TennyuTuki
        End Get
        Set(value As Integer)
            If _TennyuTuki <> value Then
                _TennyuTuki = value
            End If
        End Set
    End Property
    Private _TennyuTuki As Integer = -1

    Public Property TennyuHi As Integer
        Get
            Return _TennyuHi
        End Get
        Set(value As Integer)
            If _TennyuHi <> value Then
                _TennyuHi = value
            End If
        End Set
    End Property
    Private _TennyuHi As Integer = -1

    ''' <summary>
    ''' The Tensyutu triple mirrors the Tennyu triple with its own fields. Values are kept exactly
    ''' as assigned, with no range checks and no comparison against the Tennyu values.
    ''' </summary>
    Public Property TensyutuNen As Integer
        Get
            Return _TensyutuNen
        End Get
        Set(value As Integer)
            If _TensyutuNen <> value Then
                _TensyutuNen = value
            End If
        End Set
    End Property
    Private _TensyutuNen As Integer = -1

    Public Property TensyutuTuki As Integer
        Get
            Return _TensyutuTuki
        End Get
        Set(value As Integer)
            If _TensyutuTuki <> value Then
                _TensyutuTuki = value
            End If
        End Set
    End Property
    Private _TensyutuTuki As Integer = -1

    Public Property TensyutuHi As Integer
        Get
            Return _TensyutuHi
        End Get
        Set(value As Integer)
            If _TensyutuHi <> value Then
                _TensyutuHi = value
            End If
        End Set
    End Property
    Private _TensyutuHi As Integer = -1

    ''' <summary>
    ''' Memo is the last property and, like the other strings, starts as String.Empty and accepts
    ''' any length.
    ''' </summary>
    Public Property Memo As String
        Get
            Return _Memo
        End Get
        Set(value As String)
            If _Memo <> value Then
                _Memo = value
            End If
        End Set
    End Property
    Private _Memo As String = String.Empty

End Class
