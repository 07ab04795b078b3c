Imports System.Windows.Forms
Imports ComControl

Namespace MS
    ''' <summary>
    ''' clsMsg.ShowMessage で出すメッセージ
    ''' </summary>
    Public Enum メッセージID
        ''' <summary>
        ''' No member has an explicit value, so the IDs number from 0 in the order declared.
        ''' Reordering them changes each number.
        ''' </summary>
        M007
        M008
        M011
        M012
        M013
        M014
        M015
        M017
        M018
        M020
    End Enum

    ''' <summary>
    ''' メッセージIDで共通メッセージボックスを出す
    ''' </summary>
    Public Class clsMsg

        ''' <summary>
        ''' Each ID chooses one of ComYorokuMessageA, B or C, a title and a text. The args are
        ''' handed on with that text; texts that use an argument hold a {0} placeholder.
        ''' </summary>
        Public Shared Function ShowMessage(ByVal owner As Form, ByVal id As メッセージID, ByVal ParamArray args() As String) As DialogResult
            Select Case id
                Case メッセージID.M007
                    Return ComYorokuMessageA.ShowMessage(owner, "確認", ComYorokuMessage.M007, args)
                Case メッセージID.M008
                    Return ComYorokuMessageA.ShowMessage(owner, "確認", ComYorokuMessage.M004, args)
                ' The ID names here need not match the ComYorokuMessage constant they show: M008
                ' shows M004, and M011 shows M042.
                Case メッセージID.M011
                    Return ComYorokuMessageB.ShowMessage(owner, "確認", ComYorokuMessage.M042, args)
                Case メッセージID.M012
                    Return ComYorokuMessageB.ShowMessage(owner, "削除", "{0}を削除します。" & vbNewLine & "よろしいですか？", args)
                Case メッセージID.M013
                    Return ComYorokuMessageC.ShowMessage(owner, "確認", "{0}は変更されています。" & vbNewLine & "保存しますか？", args)
                Case メッセージID.M014
                    Return ComYorokuMessageA.ShowMessage(owner, "確認", "{0}できません。", args)
                Case メッセージID.M015
                    Return ComYorokuMessageA.ShowMessage(owner, "書式配布", "書式を保存してから配布してください。", args)
                Case メッセージID.M017
                    Return ComYorokuMessageA.ShowMessage(owner, "書式取込", ComYorokuMessage.M038, args)
                Case メッセージID.M018
                    Return ComYorokuMessageA.ShowMessage(owner, "確認", ComYorokuMessage.M033, args)
                ' M020 has no Case of its own, so it and any other unlisted value show the
                ' print-page message.
                Case Else
                    Return ComYorokuMessageA.ShowMessage(owner, "印刷", "印刷するページが選択されていません。", args)
            End Select
        End Function

    End Class
End Namespace
