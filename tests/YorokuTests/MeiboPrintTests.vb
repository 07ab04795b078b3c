Imports PRJ_DBAccess
Imports PRJ_MeiboPrint
Imports Xunit

''' <summary>名簿印刷(011): mdlMeibo の名簿テーブルと、印刷形式ごとの帳票</summary>
Public Class MeiboPrintTests

    ''' <summary>2026 年度 2 年: 1 組に出席番号 2・1 の順で 2 人、2 組に 1 人。1 組の 1 番には 4 年 2 組の兄弟がいる。</summary>
    Private Shared Sub AddPupils(t As TestDB)
        ' The pupils are written to the test database in one list update, with the connection
        ' always released.
        Dim db As ComLib.DB.clsDB = t.Open()
        Try
            Dim list As New LIST_D_JIDO
            ' Attendance number 2 is inserted before number 1, so the ordering checks cannot pass
            ' just by insertion order.
            list.Add(New D_JIDO With {.Nendo = 2026, .Gakunen = 2, .Kumi = "1", .Syuseki = 2, .Name = "佐藤 次郎", .FName = "さとう じろう", .Sex = "男"})
            list.Add(New D_JIDO With {.Nendo = 2026, .Gakunen = 2, .Kumi = "1", .Syuseki = 1, .Name = "山田 太郎", .FName = "やまだ たろう", .Sex = "男",
                                      .Tel = "011-111-1111", .Hogosya = "山田 一郎"})
            list.Add(New D_JIDO With {.Nendo = 2026, .Gakunen = 2, .Kumi = "2", .Syuseki = 1, .Name = "鈴木 三郎", .FName = "すずき さぶろう", .Sex = "男"})
            ' This grade-4 pupil falls outside every grade-2 query, but shares Tel and Hogosya
            ' with the grade-2 class-1 pupil numbered 1. The sibling assertions rely on this pair.
            list.Add(New D_JIDO With {.Nendo = 2026, .Gakunen = 4, .Kumi = "2", .Syuseki = 5, .Name = "山田 花子", .FName = "やまだ はなこ", .Sex = "女",
                                      .Tel = "011-111-1111", .Hogosya = "山田 一郎"})
            list.Update(db, False)
        Finally
            db.DisConnect()
        End Try
    End Sub

    ''' <summary>
    ''' The helper builds the table in the same order the print flow uses.
    ''' </summary>
    Private Shared Function BuildMeibo(nendo As Integer, gakunen As Integer, kumi As String) As DataTable
        Dim pupils As New LIST_D_JIDO
        ComShare.clsUtil.GetJidoInfo(nendo, gakunen, kumi, pupils, Nothing)
        ' CreateJidoMeibo has to run before SetJidoMeibo. The table returned is the module's
        ' shared m_dtJidoMeibo field as SetJidoMeibo left it, so a later call builds over it.
        mdlMeibo.CreateJidoMeibo()
        mdlMeibo.SetJidoMeibo(pupils)
        Return mdlMeibo.m_dtJidoMeibo
    End Function

    <Fact>
    Public Sub SetJidoMeibo_OneRowPerPupilOfTheClass_InAttendanceOrder_WithGuardianAndSiblings()
        Using t As New TestDB
            AddPupils(t)
            Dim dt As DataTable = BuildMeibo(2026, 2, "1")

            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal("山田 太郎", dt.Rows(0)("strName"))
            ' The attendance number comes back as a string column value.
            Assert.Equal("1", dt.Rows(0)("intSyuseki"))
            Assert.Equal("佐藤 次郎", dt.Rows(1)("strName"))
            ' 同じ姓の保護者と兄弟は名だけ、兄弟には今の学年-組が付く
            Assert.Equal("一郎", dt.Rows(0)("strHogo"))
            ' The sibling entry is the grade and class joined by a hyphen, then the given name,
            ' then a trailing space.
            Assert.Equal("4-2花子 ", dt.Rows(0)("strBrosis"))
            Assert.Equal("", dt.Rows(1)("strBrosis"))
            Assert.Equal("2年1組", dt.Rows(0)("strSheetName"))
        End Using
    End Sub

    <Fact>
    Public Sub SetJidoMeibo_MarksTheLastPupilOfEachClass()
        Using t As New TestDB
            AddPupils(t)
            ' Passing vbTab as the class returns all three grade-2 pupils across both classes. The
            ' expected intKeisen values are "0" for the first pupil of class 1 and "1" for the
            ' last row of each class: the second row of class 1, and the single row of class 2.
            Dim dt As DataTable = BuildMeibo(2026, 2, vbTab)

            Assert.Equal({"0", "1", "1"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("intKeisen"))).ToArray())
        End Using
    End Sub

    <Theory>
    <InlineData(mdlMeibo.Enum帳票種類.児童名簿, True)>
    <InlineData(mdlMeibo.Enum帳票種類.名簿テンプレート9列, False)>
    <InlineData(mdlMeibo.Enum帳票種類.名簿テンプレート1列, False)>
    Public Sub Viewer_RunsTheReportOfEachFormat(format As mdlMeibo.Enum帳票種類, landscape As Boolean)
        Using t As New TestDB
            AddPupils(t)
            ' The format is module state and has to be set before F_Viewer is created and shown.
            mdlMeibo.m_PrintSyurui = format
            Using frm As New F_Viewer
                frm.DT_JIDO = BuildMeibo(2026, 2, vbTab)
                frm.Show()
                Dim viewer = frm.Controls.OfType(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)().Single()
                ' 2 組は改ページして別のページ
                Assert.Equal(2, viewer.Document.Pages.Count)
                ' Only the 児童名簿 format is expected in landscape; both template formats are
                ' portrait.
                Assert.Equal(landscape, viewer.Document.Landscape)
                frm.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 紙に出した名簿に文字が載り、横向きの帳票はどのページも右端の列まで横向きで載る。
    ''' 既定のプリンター(PDF プリンター、../shared/print-setup.sh)が $HOME/PDF に置いた PDF を読む。
    ''' </summary>
    <Fact>
    Public Sub PrintedRoster_HoldsItsTextOnEveryLandscapePage()
        Using t As New TestDB
            AddPupils(t)
            mdlMeibo.m_PrintSyurui = mdlMeibo.Enum帳票種類.児童名簿
            ' PDFs written before this moment are ignored, so output left by earlier runs cannot
            ' satisfy the test.
            Dim since As DateTime = DateTime.Now
            Using frm As New F_Viewer
                frm.DT_JIDO = BuildMeibo(2026, 2, vbTab)
                frm.Show()
                Assert.True(frm.Controls.OfType(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)().Single().Document.Print(False, False))
                frm.Close()
            End Using

            Dim folder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
            Dim text As String = String.Empty
            ' The loop polls up to 120 times with 500 ms pauses, so it waits at most about a
            ' minute for the printer output.
            For i As Integer = 1 To 120
                For Each pdf As String In If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder, "*.pdf"), {})
                    If IO.File.GetLastWriteTime(pdf) < since Then Continue For
                    Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                        Dim s As String = p.StandardOutput.ReadToEnd()
                        p.WaitForExit()
                        ' A PDF counts only if it holds a pupil from each class. It is deleted
                        ' once read, so later runs cannot pick it up again.
                        If s.Contains("山田 太郎") AndAlso s.Contains("鈴木 三郎") Then text = s : IO.File.Delete(pdf)
                    End Using
                Next
                If text <> String.Empty Then Exit For
                Threading.Thread.Sleep(500)
            Next

            Assert.Contains("011-111-1111", text)
            ' Split gives one more piece than there are matches. Two occurrences of the 連絡先２
            ' heading mean it was printed on both pages.
            Assert.Equal(2, Split(text, "連絡先２").Length - 1)
        End Using
    End Sub

End Class
