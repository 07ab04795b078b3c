' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' Keystrokes, input maps and the named grid actions they point at.

Namespace FarPoint.Win.Spread

    ''' <summary>A key with its modifiers, or a typed character.</summary>
    Public Class Keystroke
        Friend ReadOnly Code As Keys
        Friend ReadOnly Mods As Keys
        Friend ReadOnly Ch As Char
        Friend ReadOnly IsChar As Boolean

        Public Sub New(keyCode As Keys, modifiers As Keys)
            Code = keyCode And Keys.KeyCode
            Mods = (modifiers Or keyCode) And Keys.Modifiers
        End Sub

        Public Sub New(keyChar As Char)
            Ch = keyChar
            IsChar = True
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim k = TryCast(obj, Keystroke)
            Return k IsNot Nothing AndAlso k.IsChar = IsChar AndAlso k.Code = Code AndAlso k.Mods = Mods AndAlso k.Ch = Ch
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return If(IsChar, AscW(Ch) Or &H40000000, CInt(Code Or Mods))
        End Function
    End Class

    ''' <summary>Keystroke to action-name table; keys it lacks are looked up in Parent.</summary>
    Public Class InputMap
        Private ReadOnly _map As New Dictionary(Of Keystroke, Object)

        Public Property Parent As InputMap

        Public Sub Put(ks As Keystroke, actionMapKey As Object)
            If actionMapKey Is Nothing Then
                _map.Remove(ks)
            Else
                _map(ks) = actionMapKey
            End If
        End Sub

        Public Sub Remove(ks As Keystroke)
            _map.Remove(ks)
        End Sub

        Friend Function Find(ks As Keystroke) As Object
            Dim m = Me
            Dim depth = 0
            Do While m IsNot Nothing AndAlso depth < 16
                Dim v As Object = Nothing
                If m._map.TryGetValue(ks, v) Then Return v
                m = m.Parent
                depth += 1
            Loop
            Return Nothing
        End Function
    End Class

    ''' <summary>Names of the grid actions an InputMap or ActionMap refers to.</summary>
    Public NotInheritable Class SpreadActions
        Private Sub New()
        End Sub

        Public Const CancelEditing As String = "CancelEditing"
        Public Const ClearCell As String = "ClearCell"
        Public Const ClipboardCopy As String = "ClipboardCopy"
        Public Const ClipboardCut As String = "ClipboardCut"
        Public Const ClipboardPasteAll As String = "ClipboardPasteAll"
        Public Const ComboShowList As String = "ComboShowList"
        Public Const DateTimeNow As String = "DateTimeNow"
        Public Const ExtendToFirstCell As String = "ExtendToFirstCell"
        Public Const ExtendToFirstColumn As String = "ExtendToFirstColumn"
        Public Const ExtendToLastCell As String = "ExtendToLastCell"
        Public Const ExtendToLastColumn As String = "ExtendToLastColumn"
        Public Const ExtendToNextColumnVisual As String = "ExtendToNextColumnVisual"
        Public Const ExtendToNextPageOfColumns As String = "ExtendToNextPageOfColumns"
        Public Const ExtendToNextPageOfRows As String = "ExtendToNextPageOfRows"
        Public Const ExtendToNextRow As String = "ExtendToNextRow"
        Public Const ExtendToPreviousColumnVisual As String = "ExtendToPreviousColumnVisual"
        Public Const ExtendToPreviousPageOfColumns As String = "ExtendToPreviousPageOfColumns"
        Public Const ExtendToPreviousPageOfRows As String = "ExtendToPreviousPageOfRows"
        Public Const ExtendToPreviousRow As String = "ExtendToPreviousRow"
        Public Const MoveToFirstCell As String = "MoveToFirstCell"
        Public Const MoveToFirstColumn As String = "MoveToFirstColumn"
        Public Const MoveToLastCell As String = "MoveToLastCell"
        Public Const MoveToLastColumn As String = "MoveToLastColumn"
        Public Const MoveToNextColumnVisual As String = "MoveToNextColumnVisual"
        Public Const MoveToNextColumnWrap As String = "MoveToNextColumnWrap"
        Public Const MoveToNextPageOfColumns As String = "MoveToNextPageOfColumns"
        Public Const MoveToNextPageOfRows As String = "MoveToNextPageOfRows"
        Public Const MoveToNextRow As String = "MoveToNextRow"
        Public Const MoveToNextRowWrap As String = "MoveToNextRowWrap"
        Public Const MoveToPreviousColumnVisual As String = "MoveToPreviousColumnVisual"
        Public Const MoveToPreviousColumnWrap As String = "MoveToPreviousColumnWrap"
        Public Const MoveToPreviousPageOfColumns As String = "MoveToPreviousPageOfColumns"
        Public Const MoveToPreviousPageOfRows As String = "MoveToPreviousPageOfRows"
        Public Const MoveToPreviousRow As String = "MoveToPreviousRow"
        Public Const Redo As String = "Redo"
        Public Const SelectColumn As String = "SelectColumn"
        Public Const SelectRow As String = "SelectRow"
        Public Const SelectSheet As String = "SelectSheet"
        Public Const ShowSubEditor As String = "ShowSubEditor"
        Public Const StartEditing As String = "StartEditing"
        Public Const StartEditingFormula As String = "StartEditingFormula"
        Public Const StopEditing As String = "StopEditing"
        Public Const Undo As String = "Undo"
    End Class

    ''' <summary>Gives the runnable action for an action name.</summary>
    Public Class ActionMap
        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        ''' <summary>
        ''' Any non-null key gives a new action that carries the key's text as its name, even if no
        ''' action was ever put under that name. The FarPoint ActionMap returns only actions that
        ''' were put into it or into its parent, and null for other keys.
        ''' </summary>
        Public Function [Get](actionMapKey As Object) As SpreadAction
            If actionMapKey Is Nothing Then Return Nothing
            Return New SpreadAction(_owner, actionMapKey.ToString())
        End Function
    End Class

    ''' <summary>One grid action bound to its grid.</summary>
    Public Class SpreadAction
        Private ReadOnly _owner As FpSpread
        Private ReadOnly _name As String

        Friend Sub New(owner As FpSpread, name As String)
            _owner = owner
            _name = name
        End Sub

        ''' <param name="source">The view the action acts on (GetRootWorkbook); its grid runs it.</param>
        Public Sub PerformAction(source As Object)
            Dim target = _owner
            Dim v = TryCast(source, SpreadView)
            If v IsNot Nothing AndAlso v.Owner IsNot Nothing Then target = v.Owner
            target.DoAction(_name)
        End Sub
    End Class

End Namespace
