Imports ComLib.DB
Imports PRJ_DBAccess
Imports Xunit

''' <summary>データ層: clsDB と 007 のテーブルクラス</summary>
Public Class DataLayerTests

    <Fact>
    Public Sub ExecuteAndFill_WorkOnTheShippedSchema()
        Using t As New TestDB
            Dim db As clsDB = t.Open()
            Try
                ' D_CHIKU already exists in the database TestDB provides, so no table is created
                ' first.
                db.Execute("INSERT INTO D_CHIKU (intOrderby, strChiku) VALUES (1, '北地区')")
                Using dt As DataTable = db.Fill("SELECT strChiku FROM D_CHIKU")
                    Assert.Equal("北地区", dt.Rows(0)(0).ToString)
                End Using
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Transaction_CommitKeepsAndRollbackDrops()
        Using t As New TestDB
            Dim db As clsDB = t.Open()
            Try
                ' The first insert is committed before the second transaction starts, so the
                ' rollback drops only B.
                db.BeginTransaction()
                db.Execute("INSERT INTO D_CHIKU (intOrderby, strChiku) VALUES (1, 'A')")
                db.Commit()
                db.BeginTransaction()
                db.Execute("INSERT INTO D_CHIKU (intOrderby, strChiku) VALUES (2, 'B')")
                db.RollBack()
                Using dt As DataTable = db.Fill("SELECT strChiku FROM D_CHIKU")
                    Assert.Equal(1, dt.Rows.Count)
                    Assert.Equal("A", dt.Rows(0)(0).ToString)
                End Using
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CheckDB_ClassifiesFiles()
        Using t As New TestDB
            Dim db As New clsDB
            ' CheckDB with False reports the database TestDB provides as 正常.
            Assert.Equal(clsDB.チェック結果.正常, db.CheckDB(t.DBPath, False))

            Dim text As String = IO.Path.Combine(t.Folder, "text.db")
            ' These are 4096 'x' characters: a file with a .db name but no database content.
            IO.File.WriteAllText(text, New String("x"c, 4096))
            Assert.Equal(clsDB.チェック結果.ＤＢ以外, db.CheckDB(text, False))

            IO.File.SetAttributes(t.DBPath, IO.FileAttributes.ReadOnly)
            Try
                ' With the second argument True, a read-only file is reported as アクセス権なし.
                Assert.Equal(clsDB.チェック結果.アクセス権なし, db.CheckDB(t.DBPath, True))
            Finally
                ' This runs even when the assertion fails, so the file is writable again.
                IO.File.SetAttributes(t.DBPath, IO.FileAttributes.Normal)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Lock_HoldsTheLckFileUntilUnlock()
        Using t As New TestDB
            Dim db As New clsDB
            db.Lock(t.DBPath)
            ' The lock file is YorokuData.lck in the database's folder.
            Dim lck As String = IO.Path.Combine(t.Folder, "YorokuData.lck")
            Assert.True(IO.File.Exists(lck))
            ' While the lock is held, opening the file for writing with FileShare.None fails;
            ' ThrowsAny also accepts IOException subclasses.
            Assert.ThrowsAny(Of IO.IOException)(Sub() IO.File.Open(lck, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.None).Dispose())
            db.Unlock()
            ' After Unlock the same open succeeds; an exception here would fail the test.
            IO.File.Open(lck, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.None).Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub JidoAndSido_UpdateThenLoad_RoundTrip()
        Using t As New TestDB
            Dim db As clsDB = t.Open()
            Try
                Dim jido As New D_JIDO
                jido.Nendo = 2026 : jido.Gakunen = 2 : jido.Kumi = "1" : jido.Syuseki = 3
                jido.Name = "山田 太郎" : jido.FName = "やまだ たろう" : jido.Sex = "男"
                Dim list As New LIST_D_JIDO
                list.Add(jido)
                list.Update(db, False)

                Dim loaded As New LIST_D_JIDO
                loaded.LoadData(db, 2026, 2, "1")
                Assert.Equal(1, loaded.Count)
                Dim back As D_JIDO = DirectCast(loaded(0), D_JIDO)
                Assert.Equal("山田 太郎", back.Name)
                Assert.Equal(3, back.Syuseki)

                Dim sido As New LIST_D_SIDO
                ' -1 and vbTab are the same values Pupils(n, -1, vbTab) uses to get pupils of
                ' every grade and class; for this grade 2 pupil, two D_SIDO rows come back.
                sido.LoadData(db, back.Id, -1, 0, vbTab)
                Assert.Equal(2, sido.Count)
                ' FindData(Id, 2) picks the grade 2 row, the one checked through bytNen = 2 below.
                Dim second As D_SIDO = sido.FindData(back.Id, 2)
                second.SogoSyoken = "よく頑張った"
                ' 出席停止・忌引と欠席が空欄(-1)なら出席日数は授業日数のまま
                second.Jnichi = 200 : second.Kibiki = -1 : second.KessekiNisu = -1
                sido.Update(db, False)
                sido.LoadData(db, back.Id, -1, 0, vbTab)
                Assert.Equal("よく頑張った", sido.FindData(back.Id, 2).SogoSyoken)
                ' intSyusekiNisu comes back as a Long equal to Jnichi, 200, because both blanks
                ' count as no days off.
                Assert.Equal(200L, db.Fill("SELECT intSyusekiNisu FROM D_SIDO WHERE lngIdJido = @p0 AND bytNen = 2", back.Id).Rows(0)(0))
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseUpdate_OnAFreshDatabase_AddsTheCommentTables()
        Using t As New TestDB
            Dim db As clsDB = t.Open()
            Try
                ' On a fresh database the update adds the two comment tables and the
                ' strKyokaSyoken11 column, and records UPDATENO 1.
                M_UPDATE.DatabaseUpdate(db)
                Assert.True(db.IsExist("S_KYOKASYOKEN"))
                Assert.True(db.IsExist("M_KYOKASYOKEN"))
                Assert.True(db.IsExistColumn("D_SIDO", "strKyokaSyoken11"))
                Using dt As DataTable = db.Fill("SELECT UPDATENO FROM M_UPDATE")
                    Assert.Equal(1, CInt(dt.Rows(0)(0)))
                End Using
                ' A second run on the already updated database must not throw.
                M_UPDATE.DatabaseUpdate(db)
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

End Class
