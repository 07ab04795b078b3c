''' ******************************************
''' Class Name   : ComTextCellType
'''
''' Description  : ï∂éöóÒÉZÉãÉ^ÉCÉv
'''
''' Inheritance  : FarPoint.Win.Spread.CellType.TextCellType
'''
''' Date Created : 2015/
''' Date Changed : 2015/
''' ******************************************
Public Class ComTextCellType
        Inherits FarPoint.Win.Spread.CellType.TextCellType

    ''' ******************************************
    ''' Function Name: ì¸ $ óeësîªåÀì¡ÉdÉâÉèÉìÇÃâ∫
    ''' Argument     :
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2015/04/23
    ''' Update Date  : 
    ''' ******************************************
    Public Property InvalidChar As String = String.Empty

    ''' ******************************************
    ''' Function Name: ì¸ $ éÊëÉëµÅÀ
    ''' Argument     :
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2014/11/27
    ''' Update Date  : 
    ''' ******************************************
    Public Property Print As Boolean = False

    ''' ******************************************
    ''' Function Name: ì¸ $ ìΩóÝÔ@
    ''' Argument     :
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2014/12/16
    ''' Update Date  : 
    ''' ******************************************
    Public Property NoCheck As Boolean = False

    ''' ******************************************
    ''' Function Name: ì¸ $ ç≈ëÂï∂éöêîÇ®
    ''' Argument     :
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2015/03/11
    ''' Update Date  : 
    ''' ******************************************
    Public Property LengthAsByte As Boolean = False

    ''' ******************************************
    ''' Function Name: ì¸ $ ÉRÉìÉXÉgÉâÉNÉ^
    ''' Argument     : 
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2015/09/03
    ''' Update Date  : 
    ''' ******************************************
    Public Sub New()
            MyBase.New()

            ' Places the caret after the existing text when editing starts, so typed characters
            ' are added to the end instead of replacing the cell content.
            FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.End
        End Sub

    ''' ******************************************
    ''' Function Name:ÉZÉãflÇ◊ÇÈï∂éöÇ™óLå¯Ç©îªíË
    ''' Argument     :
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2015/09/01
    ''' Update Date  : 
    ''' ******************************************
    Public Overridable Function IsValidValue(strValue As String) As Boolean
            Dim t As String

            ' An empty or Nothing set turns the check off, so any value passes.
            If String.IsNullOrEmpty(InvalidChar) Then
                Return True
            End If

            ' Every character must appear in InvalidChar, and the first one missing returns False.
            ' With "0123456789", "12a" fails at 'a', while an empty strValue passes. strValue must
            ' not be Nothing once the set is non-empty, because iterating Nothing throws.
            For Each t In strValue
                ' Matching is per character and case-sensitive: "abc" does not accept "A".
                If InvalidChar.IndexOf(t) = -1 Then
                    Return False
                End If
            Next

            Return True
        End Function

    ''' ******************************************
    ''' Function Name: Ç±ÇÃä÷êîÇÕÅAÉZÉãìÆìIï`âÊèàóù
    '''
    ''' Argument     : 
    '''
    ''' Return Value : 
    '''
    ''' Creation Date: 2015/09/09 
    ''' Update Date  : 
    ''' ******************************************
    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics _
                                , ByVal r As System.Drawing.Rectangle _
                                , ByVal appearance As FarPoint.Win.Spread.Appearance _
                                , ByVal value As Object _
                                , ByVal isSelected As Boolean _
                                , ByVal isLocked As Boolean _
                                , ByVal zoomFactor As Single)

            ' Drawing is left entirely to the base text cell type.
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)

        End Sub

    End Class
