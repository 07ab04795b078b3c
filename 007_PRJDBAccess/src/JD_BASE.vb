''' <summary>
''' Holds one record's values as properties and tracks whether any tracked value has changed since
''' ModFlg was last cleared. The identifier and position properties at the top (TeacherId through
''' SyusekiNoSave) and the Honseki properties at the bottom are plain auto-properties. Every
''' property from Name through TenFlg keeps a private backing field and raises ModFlg to 1 when
''' assigned a value different from the one it holds. Code here only ever sets ModFlg to 1 and never
''' back to 0, so the caller marks where a round of changes starts by assigning it. JidoSet is a
''' read-only constant and takes no part in tracking.
''' </summary>
Public Class JD_BASE
    ''' <summary>
    ''' The auto-properties from here through SyusekiNoSave have no change tracking, so assigning
    ''' them never touches ModFlg. Strings start as String.Empty and Integers as -1, so a value of 0
    ''' only appears when something assigns it.
    ''' </summary>
    Public Property TeacherId As String = String.Empty

    Public Property Nen As Integer = -1

    Public Property ClassId As String = String.Empty
    Public Property ClassIdJido As String = String.Empty

    Public Property JidoId As String = String.Empty
    Public Property Kumi As String = String.Empty
    Public Property ClassNo As Integer = -1
    Public Property MeiboNo As Integer = -1
    Public Property SyusekiNo As Integer = -1
    ''' <summary>
    ''' Nothing in this class copies SyusekiNo into SyusekiNoSave or back; the two hold independent
    ''' values.
    ''' </summary>
    Public Property SyusekiNoSave As Integer = -1


    ''' <summary>
    ''' Every tracked property down to TenFlg follows this pattern: the getter returns the private
    ''' field declared just below it. The setter writes that field and sets ModFlg only when the new
    ''' value differs, so assigning the current value again leaves ModFlg untouched.
    ''' </summary>
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing as equal to an empty string, so assigning
            ' Nothing while the field holds String.Empty counts as no change: the field keeps
            ' String.Empty and ModFlg stays as it was. The comparison also follows the project's
            ' Option Compare setting.
            If _Name <> value Then
                _Name = value
                ' ModFlg is set to 1 rather than incremented, so several edits still leave it at
                ' 1.
                ModFlg = 1

            End If

        End Set

    End Property
    ''' <summary>
    ''' Starts as String.Empty rather than Nothing, so the getter returns an empty string until a
    ''' different value is stored.
    ''' </summary>
    Private _Name As String = String.Empty

    Public Property FName As String
        Get
            Return _FName
        End Get
        Set(value As String)
            If _FName <> value Then
                _FName = value
                ModFlg = 1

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
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Sex As String = String.Empty

    ''' <summary>
    ''' Integer tracked properties start at -1. Example: on a new object ModFlg is 0. Seinen = -1
    ''' leaves ModFlg at 0 because the values match, and Seinen = 3 sets it to 1. Setting Seinen =
    ''' -1 again restores the field, but ModFlg stays 1 because the setter never clears it.
    ''' </summary>
    Public Property Seinen As Integer
        Get
            Return _Seinen
        End Get
        Set(value As Integer)
            If _Seinen <> value Then
                _Seinen = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Seinen As Integer = -1

    Public Property Seituki As Integer
        Get
            Return _Seituki
        End Get
        Set(value As Integer)
            If _Seituki <> value Then
                _Seituki = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Seituki As Integer = -1

    Public Property Seihi As Integer
        Get
            Return _Seihi
        End Get
        Set(value As Integer)
            If _Seihi <> value Then
                _Seihi = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Seihi As Integer = -1

    Public Property Tennen As Integer
        Get
            Return _Tennen
        End Get
        Set(value As Integer)
            If _Tennen <> value Then
                _Tennen = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Tennen As Integer = -1

    Public Property Tentuki As Integer
        Get
            Return _Tentuki
        End Get
        Set(value As Integer)
            If _Tentuki <> value Then
                _Tentuki = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Tentuki As Integer = -1

    Public Property Tenhi As Integer
        Get
            Return _Tenhi
        End Get
        Set(value As Integer)
            If _Tenhi <> value Then
                _Tenhi = value
                ModFlg = 1
            End If

        End Set

    End Property
    Private _Tenhi As Integer = -1

    ''' <summary>
    ''' Hogo through FMemo are string properties that use the same guarded setter. A change to any
    ''' one of them marks the whole record, because ModFlg does not record which property changed.
    ''' </summary>
    Public Property Hogo As String
        Get
            Return _Hogo
        End Get
        Set(value As String)
            If _Hogo <> value Then
                _Hogo = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Hogo As String = String.Empty

    Public Property Kankei As String
        Get
            Return _Kankei
        End Get
        Set(value As String)
            If _Kankei <> value Then
                _Kankei = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Kankei As String = String.Empty

    Public Property Yubin As String
        Get
            Return _Yubin
        End Get
        Set(value As String)
            If _Yubin <> value Then
                _Yubin = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Yubin As String = String.Empty

    Public Property Adre As String
        Get
            Return _Adre
        End Get
        Set(value As String)
            If _Adre <> value Then
                _Adre = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Adre As String = String.Empty

    Public Property Tel As String
        Get
            Return _Tel
        End Get
        Set(value As String)
            If _Tel <> value Then
                _Tel = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Tel As String = String.Empty

    Public Property Fax As String
        Get
            Return _Fax
        End Get
        Set(value As String)
            If _Fax <> value Then
                _Fax = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Fax As String = String.Empty

    Public Property Telkin1 As String
        Get
            Return _Telkin1
        End Get
        Set(value As String)
            If _Telkin1 <> value Then
                _Telkin1 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Telkin1 As String = String.Empty

    Public Property Telkin2 As String
        Get
            Return _Telkin2
        End Get
        Set(value As String)
            If _Telkin2 <> value Then
                _Telkin2 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Telkin2 As String = String.Empty

    Public Property Renraku As String
        Get
            Return _Renraku
        End Get
        Set(value As String)
            If _Renraku <> value Then
                _Renraku = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Renraku As String = String.Empty

    ''' <summary>
    ''' Family1 to Family5 and FKankei1 to FKankei5 alternate in numbered pairs. Each string is
    ''' tracked on its own, so setting only one member of a pair is enough to set ModFlg.
    ''' </summary>
    Public Property Family1 As String
        Get
            Return _Family1
        End Get
        Set(value As String)
            If _Family1 <> value Then
                _Family1 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Family1 As String = String.Empty

    Public Property FKankei1 As String
        Get
            Return _FKankei1
        End Get
        Set(value As String)
            If _FKankei1 <> value Then
                _FKankei1 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _FKankei1 As String = String.Empty

    Public Property Family2 As String
        Get
            Return _Family2
        End Get
        Set(value As String)
            If _Family2 <> value Then
                _Family2 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Family2 As String = String.Empty

    Public Property FKankei2 As String
        Get
            Return _FKankei2
        End Get
        Set(value As String)
            If _FKankei2 <> value Then
                _FKankei2 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _FKankei2 As String = String.Empty

    Public Property Family3 As String
        Get
            Return _Family3
        End Get
        Set(value As String)
            If _Family3 <> value Then
                _Family3 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Family3 As String = String.Empty

    Public Property FKankei3 As String
        Get
            Return _FKankei3
        End Get
        Set(value As String)
            If _FKankei3 <> value Then
                _FKankei3 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _FKankei3 As String = String.Empty

    Public Property Family4 As String
        Get
            Return _Family4
        End Get
        Set(value As String)
            If _Family4 <> value Then
                _Family4 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Family4 As String = String.Empty

    Public Property FKankei4 As String
        Get
            Return _FKankei4
        End Get
        Set(value As String)
            If _FKankei4 <> value Then
                _FKankei4 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _FKankei4 As String = String.Empty

    Public Property Family5 As String
        Get
            Return _Family5
        End Get
        Set(value As String)
            If _Family5 <> value Then
                _Family5 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _Family5 As String = String.Empty

    Public Property FKankei5 As String
        Get
            Return _FKankei5
        End Get
        Set(value As String)
            If _FKankei5 <> value Then
                _FKankei5 = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _FKankei5 As String = String.Empty

    Public Property FMemo As String
        Get
            Return _FMemo
        End Get
        Set(value As String)
            If _FMemo <> value Then
                _FMemo = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _FMemo As String = String.Empty

    ''' <summary>
    ''' TenFlg is the last tracked property. Like the other Integers it starts at -1, and any
    ''' different value, including 0, sets ModFlg.
    ''' </summary>
    Public Property TenFlg As Integer
        Get
            Return _TenFlg
        End Get
        Set(value As Integer)
            If _TenFlg <> value Then
                _TenFlg = value
                ModFlg = 1

            End If

        End Set

    End Property
    Private _TenFlg As Integer = -1

    ''' <summary>
    ''' Always returns 1, whatever the object's state. It has no setter or backing field and does
    ''' not affect ModFlg.
    ''' </summary>
    Public ReadOnly Property JidoSet As Integer
        Get
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' The Honseki properties are untracked auto-properties like those at the top, so they can be
    ''' assigned without marking the record as modified.
    ''' </summary>
    Public Property HonsekiMeiboNo As Integer = -1
    Public Property HonsekiSyusekiNo As Integer = -1
    Public Property HonsekiKumi As String = String.Empty

    ''' <summary>
    ''' ModFlg is 0 after construction, and the tracked setters raise it to 1. It is a public
    ''' read-write property, so a caller must assign 0 itself to start a new round of tracking.
    ''' Filling a new object through tracked properties also sets it to 1 whenever a value differs
    ''' from the initial defaults.
    ''' </summary>
    Public Property ModFlg As Integer = 0


End Class
