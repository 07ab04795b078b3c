Imports ComControl
Imports ComLib.DB
Imports ComShare.GL.clsGlobal
Imports ComSpread
Imports PRJ_DBAccess

''' <summary>
''' 新年度のクラス編成(新年度の設定のステップ 4、StepNo 14)。昨年度の児童を学年ごとに今年度の
''' 組へ振り分けて今年度の指導要録(D_SIDO)に書き、F_ConfirmClass で編成を確かめる。
''' 組は昨年度と同じ名前の組があればその組(出席番号もそのまま)から始める。
''' 進み具合は M_KANRI.StepNo に残す: 中断・戻る・確認は 3(ステップ 3 まで済み)、完了は 4。
''' </summary>
Public Class F_ClassHensei

    ''' <summary>表示中の学年(今年度の学年。1 年生は新入生なので 2 から)</summary>
    Private _Gakunen As Integer = 2
    ''' <summary>学年ごとの行(D_CLASSHENSEI)</summary>
    Private _L_ROW As New Dictionary(Of Integer, LIST_BASE)
    ''' <summary>学年ごとの今年度の組</summary>
    Private _L_KUMI As New Dictionary(Of Integer, List(Of String))

    ''' <summary>
    ''' These are set before MyBase.OnLoad so they are in place when the base load handling runs.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        年度 = G_M_SYSTEM.Nendo
        先生名 = G_LOGINUSER.UserName
        ユーザ区分 = G_LOGINUSER.DBUserKubun
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        ' If G_MaxGakunen is 4, the btnTab5 and btnTab6 tabs are hidden. Each btnTab control must
        ' exist, or Find(...)(0) throws.
        MyBase.OnShown(e)

        '最高学年を超える学年のタブは出さない
        For i As Integer = G_MaxGakunen + 1 To 6
            Controls.Find("btnTab" & i.ToString, True)(0).Visible = False
        Next

        ' Order matters: GetData fills _L_ROW and _L_KUMI, SetTab sets _Gakunen, and SetSpread
        ' reads all three.
        GetData()
        SetTab(btnTab2)
        SetSpread()
    End Sub

    ''' <summary>学年タブ</summary>
    Private Sub tabLst_Click(sender As Object, e As EventArgs) Handles btnTab2.Click, btnTab3.Click, btnTab4.Click, btnTab5.Click, btnTab6.Click
        ' The grid is copied back into the current grade's rows before switching. Otherwise
        ' SetSpread would load the next grade and lose the edits.
        sprList.SaveData(_L_ROW(_Gakunen))
        SetTab(sender)
        SetSpread()
    End Sub

    ''' <summary>選んだタブを表示中にし、その学年を _Gakunen に持つ(タブの並び = 学年 2 から)</summary>
    Private Sub SetTab(ByVal sender As Object)
        Dim iGakunen As Integer = 2
        ' The position in this array gives the grade, so clicking btnTab4 sets _Gakunen to 4.
        ' Image names are built from each button's Tag.
        For Each button As ComYorokuButton In New ComYorokuButton() {btnTab2, btnTab3, btnTab4, btnTab5, btnTab6}
            If sender Is button Then
                button.NormalImageName = button.Tag + "_active"
                button.HoverImageName = button.Tag + "_active"
                _Gakunen = iGakunen
            Else
                button.NormalImageName = button.Tag + "_nml"
                button.HoverImageName = button.Tag + "_hover"
            End If
            iGakunen += 1
        Next
    End Sub

    ''' <summary>編成を保存して、今年度のクラスを確かめる</summary>
    Private Sub btnConfirm_Click(sender As Object, e As EventArgs) Handles btnConfirm.Click
        ' The result is not checked. SaveProc throws on failure, so F_ConfirmClass opens only
        ' after a commit.
        SaveProc(3)
        Using frm As New F_ConfirmClass
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Stop, Previous and Confirm all save with StepNo 3. The edits are kept, and NextStepNo
    ''' resumes setup at this screen (14).
    ''' </summary>
    Protected Overrides Function OnStop() As Boolean
        Return SaveProc(3)
    End Function

    Protected Overrides Function OnPrevious() As Boolean
        Return SaveProc(3)
    End Function

    ''' <summary>完了: クラス編成が済んだ(StepNo 4)</summary>
    Protected Overrides Function OnNext() As Boolean
        ' StepNo 4 makes IsSettingUp return False.
        Return SaveProc(4)
    End Function

    ''' <summary>
    ''' 学年ごとに、昨年度ひとつ下の学年にいた児童(転出した児童を除く)と、今年度の組を読む。
    ''' </summary>
    Private Sub GetData()
        Dim DB As New clsDB
        DB.Connect()
        Try
            ' Grade 1 is skipped because new entrants have no row from last year.
            For intGakunen As Integer = 2 To G_MaxGakunen
                Dim lstKumi As List(Of String) = LIST_D_PASSWORD.GetKumi(DB, G_M_SYSTEM.Nendo, intGakunen)
                Dim L_JIDO As New LIST_D_JIDO
                L_JIDO.LoadData(DB, G_M_SYSTEM.Nendo - 1, intGakunen - 1, vbTab)
                Dim L_SIDO As New LIST_D_SIDO
                ' This year's existing records are read, so reopening after an interruption shows
                ' the assignments saved before.
                L_SIDO.LoadData(DB, -1, G_M_SYSTEM.Nendo, intGakunen, vbTab)

                Dim rows As New LIST_BASE
                For Each jido As D_JIDO In L_JIDO
                    ' Children with TensyutuFlag 1 get no row and are never written.
                    If jido.TensyutuFlag = 1 Then Continue For
                    Dim row As New D_CLASSHENSEI With {.Id = jido.Id, .Name = jido.Name, .FName = jido.FName, .Sex = jido.Sex,
                                                       .ZenKumi = jido.Kumi, .ZenSyuseki = jido.Syuseki}
                    ' The class is chosen in this order: the class already saved this year, then
                    ' last year's class if a class with that name exists this year, else blank.
                    ' For example, last year's "1" with this year's "1" and "2" keeps "1" and the
                    ' same number; with only "A" and "B" it stays blank.
                    Dim sido As D_SIDO = L_SIDO.FindData(jido.Id)
                    If sido IsNot Nothing Then
                        row.Kumi = sido.Kumi
                        row.Syuseki = sido.Syuseki
                    ElseIf lstKumi.Contains(jido.Kumi) Then
                        row.Kumi = jido.Kumi
                        row.Syuseki = jido.Syuseki
                    End If
                    rows.Add(row)
                Next
                _L_ROW(intGakunen) = rows
                _L_KUMI(intGakunen) = lstKumi
            Next
        Finally
            DB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>表示中の学年の一覧。新しい組は、その学年の今年度の組(空は振り分けない)から選ぶ。</summary>
    Private Sub SetSpread()
        ' The leading empty entry lets a child be left out. Choosing it leaves Kumi empty.
        Dim lstKumi As New List(Of String) From {String.Empty}
        lstKumi.AddRange(_L_KUMI(_Gakunen))

        ' The columns are redefined on every call because the class choices differ by grade.
        sprList.DefineColumn(New ComColumnType("昨年度の組", "ZenKumi", 100, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False), True)
        sprList.DefineColumn(New ComColumnType("番号", "ZenSyuseki", 60, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False))
        sprList.DefineColumn(New ComColumnType("児童氏名", "Name", 170, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 4000, False))
        sprList.DefineColumn(New ComColumnType("ふりがな", "FName", 170, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 4000, False))
        sprList.DefineColumn(New ComColumnType("性別", "Sex", 50, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprList.DefineColumn(New ComColumnType("新しい組", "Kumi", 100, lstKumi.ToArray, lstKumi.ToArray, False, FarPoint.Win.Spread.CellHorizontalAlignment.Center))
        sprList.DefineColumn(New ComColumnType("番号", "Syuseki", 60, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center))
        sprList.Initialize(False, 2, 32)

        sprList.SetData(_L_ROW(_Gakunen))
    End Sub

    ''' <summary>
    ''' 全学年の振り分けを今年度の D_SIDO に書き(組の無い児童は今年度から外す)、進み具合を残す。
    ''' </summary>
    Private Function SaveProc(ByVal intStepNo As Integer) As Boolean
        ' Only the visible grade needs copying here, because other grades were copied when their
        ' tab was left.
        sprList.SaveData(_L_ROW(_Gakunen))

        Dim DB As New clsDB
        DB.Connect()
        Try
            DB.BeginTransaction()
            ' Every loaded grade is written, visited or not, in one transaction.
            For Each intGakunen As Integer In _L_ROW.Keys
                For Each row As D_CLASSHENSEI In _L_ROW(intGakunen)
                    Dim sido As New D_SIDO With {.Id = row.Id, .Nendo = G_M_SYSTEM.Nendo, .Gakunen = intGakunen, .Kumi = row.Kumi, .Syuseki = row.Syuseki}
                    ' A blank class is still written, with DelFlag 1, instead of being skipped.
                    If String.IsNullOrEmpty(row.Kumi) Then sido.DelFlag = 1
                    '既にある行は学年・組・出席番号だけを書き換える
                    sido.Modified.AddRange({"Gakunen", "Kumi", "Syuseki"})
                    sido.Update(DB, True)
                Next
            Next
            ' G_M_KANRI(0) is the same row that mdlClassHensei reads. Writing StepNo in this
            ' transaction commits the progress together with the assignments.
            G_M_KANRI(0).StepNo = intStepNo
            G_M_KANRI(0).Update(DB)
            DB.Commit()
        Catch ex As Exception
            ' On any error, every grade's writes and the StepNo are rolled back together, and the
            ' exception goes to the caller.
            DB.RollBack()
            Throw
        Finally
            DB.DisConnect(True)
        End Try
        ' True is the only result; a failure arrives as an exception instead.
        Return True
    End Function

End Class
