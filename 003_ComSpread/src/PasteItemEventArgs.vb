#Region "Option"
Option Strict On
Option Explicit On
#End Region 'Option

''' <summary>
''' Row and PropertyName are fixed at construction. PasteValue, ErrorValue and Cancel are
''' writable so an event handler can change them.
''' </summary>
Public Class PasteItemEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' The only constructor overwrites this, so callers never see -1.
    ''' </summary>
    Private _Row As Integer = -1
    ''' <summary>
    ''' The only constructor overwrites this too, so PropertyName is Nothing whenever Nothing is
    ''' passed in.
    ''' </summary>
    Private _PropertyName As String = String.Empty

    Public ReadOnly Property Row As Integer
        Get
            Return _Row
        End Get
    End Property

    Public ReadOnly Property PropertyName As String
        Get
            Return _PropertyName
        End Get
    End Property

    ''' ******************************************
    ''' Property Name: èëÇ´çûÇﬁç6çÒ
    ''' Argument     : 
    '''
    ''' Return Value : 
    ''' 
    ''' Creation Date: 2012/01/29
    ''' Update Date  : 
    ''' ******************************************
    Public Property PasteValue As String = String.Empty

    ''' ******************************************
    ''' Property Name: Ç»ÇÈç6ÇÃÉ^ÉCÉv
    ''' Argument     : 
    '''
    ''' Return Value : 
    ''' 
    ''' Creation Date: 2012/01/29
    ''' Update Date  : 
    ''' ******************************************
    Public Property ErrorValue As Boolean = False

    ''' ******************************************
    ''' Property Name: exit
    ''' Argument     : 
    '''
    ''' Return Value : 
    ''' 
    ''' Creation Date: 2012/01/30
    ''' Update Date  : 
    ''' ******************************************
    Public Property Cancel As Boolean = False

    ''' ******************************************
    ''' Property Name: ÉRÉìÉXÉgÉâÉNÉ^
    ''' Argument     : 
    '''
    ''' Return Value : 
    ''' 
    ''' Creation Date: 2009/01/01
    ''' Update Date  : 2012/02/01
    ''' ******************************************
    Public Sub New(ByVal intRow As Integer, _
                   ByVal strPropertyName As String, _
                   ByVal strValue As String _
                   )
        ''ÉvÉçÉpÉeÉBÅëèëÇ´çûÇﬁ''
        _Row = intRow

        ''ÉvÉçÉpÉeÉBÅëç6Ç≥ÇÒÅ©''
        _PropertyName = strPropertyName

        ''ÉvÉçÉpÉeÉBÅë’l''
        Me.PasteValue = strValue

    End Sub

End Class
