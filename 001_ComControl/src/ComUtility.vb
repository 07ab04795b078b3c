' Shared helpers that fill ComYorokuCombobox controls from global state and, for some users, from
' database queries. The year list comes from G_M_KANRI. The Gakunen and Kumi lists branch on
' G_LOGINUSER.UserKubun: value 2 gets lists read for the user's id, and other values get derived
' or query-wide lists. Each helper selects the first item when there is one.
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

Public Class ComUtility

    Public Shared Sub SetNendoCombo(ByVal prmComboBox As ComYorokuCombobox, ByVal blnSuffix As Boolean)
        Dim strName As String = String.Empty
        If blnSuffix Then
            strName = "年度"
        End If
        ' Items are appended in G_M_KANRI order without clearing the combo first, and any Nendo
        ' above G_M_SYSTEM.Nendo is skipped.
        For i As Integer = 0 To G_M_KANRI.Count - 1
            If G_M_KANRI(i).Nendo > G_M_SYSTEM.Nendo Then
                Continue For
            End If
            prmComboBox.Items.Add(New ComYorokuIntegerItem(G_M_KANRI(i).Nendo, "", strName))
        Next
        '初期選択
        If prmComboBox.Items.Count > 0 Then
            prmComboBox.SelectedIndex = 0
        End If
    End Sub

    Public Shared Sub SetGakunenCombo(ByVal prmComboBox As ComYorokuCombobox, ByVal intNendo As Integer, ByVal blnAll As Boolean, ByVal blnSuffix As Boolean)

        Dim strName As String = String.Empty
        If blnSuffix Then
            strName = "年"
        End If

        ' In this branch blnAll is ignored and entries of 0 or less are dropped. An empty result
        ' leaves the combo cleared with SelectedIndex -1. The connection is closed in Finally even
        ' when the query throws.
        If G_LOGINUSER.UserKubun = 2 Then
            'コンボボックスに表示項目種目を設定する
            Dim db As New ComLib.DB.clsDB
            db.Connect()
            Try
                Dim lstGakunen As List(Of Integer) = LIST_D_PASSWORD.GetSenseiGakunen(db, G_LOGINUSER.Id, intNendo)
                prmComboBox.Items.Clear()
                If lstGakunen.Count > 0 Then

                    For Each intGakunen As Integer In lstGakunen
                        If intGakunen > 0 Then
                            prmComboBox.Items.Add(New ComYorokuIntegerItem(intGakunen, "", strName))
                        End If
                    Next
                    '初期選択
                    If prmComboBox.Items.Count > 0 Then
                        prmComboBox.SelectedIndex = 0
                    End If
                Else
                    prmComboBox.SelectedIndex = -1
                End If
            Catch ex As Exception
                Throw
            Finally
                db.DisConnect(True)
            End Try
        Else

            Dim i As Integer = G_MaxGakunen

            ' Years before the start year shorten the list by one grade per year. With
            ' G_MaxGakunen 6, GetStartNendo 10 and intNendo 8, i is 4 and items 1 to 4 are added.
            ' A result of 0 or less adds no items.
            If intNendo < G_M_KANRI.GetStartNendo Then
                'MASTER_M_GAKUNEN.Countは現在の年度を基準にしているため
                'ユーザーが指定した年度を基準にするのに必要となる、補正
                i = G_MaxGakunen - (G_M_KANRI.GetStartNendo - intNendo)
            End If

            prmComboBox.Items.Clear()
            If blnAll Then
                ' blnAll puts a -1 item with no suffix first, so it becomes the initial selection.
                prmComboBox.Items.Add(New ComYorokuIntegerItem(-1, "", ""))
            End If
            For cnt As Integer = 1 To i
                prmComboBox.Items.Add(New ComYorokuIntegerItem(cnt, "", strName))
            Next
            '初期選択
            If prmComboBox.Items.Count > 0 Then
                prmComboBox.SelectedIndex = 0
            End If
        End If
    End Sub

    Public Shared Sub SetKumiCombo(ByVal prmComboBox As ComYorokuCombobox, ByVal intNendo As Integer, ByVal intGakunen As Integer, ByVal blnAll As Boolean, ByVal blnSuffix As Boolean)

        Dim strName As String = String.Empty
        If blnSuffix Then
            strName = "組"
        End If

        'コンボボックスに表示項目種目を設定する
        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            Dim lstKumi As List(Of String)
            If G_LOGINUSER.UserKubun = 2 Then
                lstKumi = LIST_D_PASSWORD.GetSenseiKumi(db, G_LOGINUSER.Id, intNendo, intGakunen)

            Else
                ' The Tensyutsu value comes from the M_KANRI row for G_M_SYSTEM.Nendo, not for
                ' intNendo.
                Dim mKanri As M_KANRI = G_M_KANRI.FindData(G_M_SYSTEM.Nendo)
                lstKumi = LIST_D_SIDO.GetKumi(db, intNendo, intGakunen, mKanri.Tensyutsu)
            End If

            prmComboBox.Items.Clear()
            If lstKumi.Count > 0 Then
                ' Only UserKubun 1 gets the vbTab entry for blnAll. It is placed first, so it
                ' becomes the initial selection.
                If G_LOGINUSER.UserKubun = 1 AndAlso blnAll Then
                    prmComboBox.Items.Add(New ComYorokuStringItem(vbTab, "", ""))
                End If
                For Each i As String In lstKumi
                    prmComboBox.Items.Add(New ComYorokuStringItem(i, "", strName))
                Next
                prmComboBox.SelectedIndex = 0
            Else
                prmComboBox.SelectedIndex = -1
            End If
        Catch ex As Exception
            Throw
        Finally
            db.DisConnect(True)
        End Try

    End Sub

End Class
