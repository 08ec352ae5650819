''' <summary>F_Main, reached from the menu: the download, the two CSV uploads and the migration.</summary>
Public Class DataTransferTests

    ''' <summary>
    ''' Both the CSVs written here and the expected download bytes use Shift_JIS. GetBytes adds no
    ''' byte-order mark, so the downloaded files must have none.
    ''' </summary>
    Private ReadOnly SJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

    ''' <summary>Opens F_Main from the menu as a person does.</summary>
    Private Function OpenFMain() As F_Main
        ' The menu hiding is the sign that F_Main has taken over.
        Click(Shown(MainMenu.DefInstance), "データのダウンロード・アップロード")
        Assert.False(MainMenu.DefInstance.Visible)
        Return Application.OpenForms.OfType(Of F_Main)().Last()
    End Function

    ''' <summary>戻る: the menu comes back and F_Main goes.</summary>
    Private Sub Return_(ByVal f As F_Main)
        ' After 戻る the menu must be back and F_Main disposed. The menu is then closed, so no form
        ' is left open.
        Click(f, "戻　　る")
        Assert.True(MainMenu.DefInstance.Visible)
        Assert.True(f.IsDisposed)
        MainMenu.DefInstance.Close()
    End Sub

    Private Function NewFolder() As String
        ' The GUID in its N form gives each call a new, empty folder under the temp path.
        Dim d As String = IO.Path.Combine(IO.Path.GetTempPath(), "koku3-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Writes a CSV in Shift_JIS, as the download writes it.</summary>
    Private Function Csv(ByVal folder As String, ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = IO.Path.Combine(folder, name)
        IO.File.WriteAllText(p, String.Join(vbCrLf, lines) & vbCrLf, SJIS)
        Return p
    End Function

    <Fact>
    Public Sub DownloadWritesEachTableAsShiftJisCsv()
        NewDatabase()
        ' Only the address, with its comma, and the phone, with its leading space and quote, come
        ' out quoted, with the quote doubled. The empty columns stay empty.
        Sqlite(Folder & "/KOKU-A-DB4.mdb",
            "CREATE TABLE [ts_0605_01-2345-07-8-A] (日付 TEXT, SEQ_購入者 INTEGER, 氏名 TEXT, 購入数量 INTEGER);" &
            "INSERT INTO [ts_0605_01-2345-07-8-A] VALUES ('2024/05/01', 1, '山田　太郎', 200);" &
            "INSERT INTO t_購入者一覧 (氏名, 所在地, 電話番号, フリガナ) VALUES ('山田　太郎', '港区1,2', ' 03""1', 'ﾔﾏﾀﾞ');" &
            "INSERT INTO t_登録番号一覧 (登録番号, 名称, 系列名, 二者三者の別) VALUES ('01-2345-07-8-A', 'Ａ石油', '元売07', '三者');")
        Dim d As String = NewFolder()
        Dim f As F_Main = OpenFMain()
        ' The folder prompt is answered with d, and the only message must be the completion
        ' notice.
        Dim seen As List(Of String) = Answering(Sub() Click(f, "データのダウンロード"), "folder:" & d)
        Assert.Equal({"KokuA42System|処理が終了しました。"}, seen)
        Dim expect = New Dictionary(Of String, String) From {
            {"ts_0605_01-2345-07-8-A.csv", "日付,SEQ_購入者,氏名,購入数量" & vbCrLf & "2024/05/01,1,山田　太郎,200" & vbCrLf},
            {"Kounyusya-Jouhou.csv", "SEQ_購入者,氏名,所在地,電話番号,所属農林漁協等組合名,フリガナ" & vbCrLf &
                "1,山田　太郎,""港区1,2"","" 03""""1"",,ﾔﾏﾀﾞ" & vbCrLf},
            {"Jigyousya-Jouhou.csv", "SEQ_登録番号,登録番号,名称,所在地,電話番号,系列名,直近供給先,二者三者の別,新旧フラグ" & vbCrLf &
                "1,01-2345-07-8-A,Ａ石油,,,元売07,,三者,False" & vbCrLf}}
        ' The sorted names must match exactly, so the download writes these three files and no
        ' others.
        Assert.Equal(expect.Keys.OrderBy(Function(k) k), IO.Directory.GetFiles(d).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(k) k))
        For Each e In expect
            Assert.Equal(SJIS.GetBytes(e.Value), IO.File.ReadAllBytes(IO.Path.Combine(d, e.Key)))
        Next
        Return_(f)
    End Sub

    Private Const DealerHeader As String = "SEQ_登録番号,登録番号,名称,所在地,電話番号,系列名,直近供給先,二者三者の別,新旧フラグ"

    ''' <summary>A dealer CSV data row.</summary>
    Private Shared Function Row(ByVal no As String, Optional ByVal name As String = "Ａ", Optional ByVal addr As String = "Ｂ",
                                Optional ByVal via As String = "", Optional ByVal kind As String = "二者") As String
        ' Fields are joined with no quoting, so the arguments must not contain commas.
        Return String.Join(",", "1", no, name, addr, "1", "", via, kind, "False")
    End Function

    <Fact>
    Public Sub DealerUploadAppendsCheckedRowsWithA()
        NewDatabase()
        Dim d As String = NewFolder()
        ' Stored fields are rewritten. The number gets -A, and half-width letters, digits and
        ' commas in the name and address become full-width. The phone's ０３ becomes 03. An empty
        ' 系列名 is filled from the third part of the number: 07 gives 元売07 and 02 gives ＪＸ.
        Dim good As String = Csv(d, "Jigyousya-Jouhou.csv", DealerHeader,
            "1,01-2345-07-8,""ABC石油,本店"",港区1,０３-1111,,供給元,三者,False",
            "2,47-0001-02-1,Ｂ石油,那覇市,098-1,,供給元,二者,False")
        Dim f As F_Main = OpenFMain()
        Assert.Equal({"KokuA42System|処理が終了しました。"}, Answering(Sub() Click(f, "事業所情報のアップロード"), "file:" & good))
        Assert.Equal({"01-2345-07-8-A|ＡＢＣ石油，本店|港区１|03-1111|元売07|供給元|三者|False",
                      "47-0001-02-1-A|Ｂ石油|那覇市|098-1|ＪＸ||二者|False"},
                     Rows("SELECT 登録番号, 名称, 所在地, 電話番号, 系列名, 直近供給先, 二者三者の別, 新旧フラグ FROM t_登録番号一覧"))

        ' A wrong number stops at its line, though the line before it passed; nothing is added.
        Dim bad As String = Csv(d, "bad.csv", DealerHeader,
            "1,01-9999-07-8,Ｃ石油,港区,03,,,二者,False",
            "2,01-99999-07-8,Ｄ石油,港区,03,,,二者,False")
        Dim seen As List(Of String) = Answering(Sub() Click(f, "事業所情報のアップロード"), "file:" & bad)
        Assert.Equal("登録番号エラー|このデータは事業所情報ですか？" & vbCr & "登録番号が規定の形式ではありません。" & vbCr & "ご確認ください。" & vbCr & "エラー行：3行目" & vbCr & vbCr & "作業を中止します。", seen.Single())
        Assert.Equal(2, Rows("SELECT * FROM t_登録番号一覧").Count)
        Return_(f)
    End Sub

    <Fact>
    Public Sub DealerUploadChecksRefuseTheFile()
        NewDatabase()
        Dim d As String = NewFolder()
        Dim f As F_Main = OpenFMain()
        ' Prefecture code 48 fails, as does a letter O in place of a zero. Dealer codes 12 and O7
        ' fail, and 06, 14 and 08 are refused by value. A two-digit last part fails. The name,
        ' address and 直近供給先 are capped at 30, 44 and 24 characters.
        Dim cases = New Dictionary(Of String, String) From {
            {Row("48-0001-07-1"), "登録番号（県コード）の数値が違います。"},
            {Row("O1-0001-07-1"), "登録番号（県コード）の数値が違います。"},
            {Row("01-0001-O7-1"), "登録番号（元売コード）の数値が違います。"},
            {Row("01-0001-12-1"), "登録番号（元売コード）の数値が違います。"},
            {Row("01-0001-06-1"), "数値６は登録できません。"},
            {Row("01-0001-14-1"), "数値１４は登録できません。"},
            {Row("01-0001-08-1"), "数値８は登録できません。"},
            {Row("01-0001-07-12"), "登録番号の桁数が違います。"},
            {Row("01-0001-07-1", name:=New String("名"c, 31)), "事業所名称が３０文字を越えています。"},
            {Row("01-0001-07-1", addr:=New String("所"c, 45)), "事業所住所が４４文字を越えています。"},
            {Row("01-0001-07-1", via:=New String("供"c, 25), kind:="三者"), "直近供給先が２４文字を越えています。"},
            {Row("01-0001-07-1", kind:="五者"), "二者、三者、四者以外の言葉が入っています。"},
            {Row("01-0001-07-1") & vbCrLf & Row("01-0001-07-1"), "新規データ内でダブりがあります。"}}
        For Each c In cases
            Dim seen As List(Of String) = Answering(Sub() Click(f, "事業所情報のアップロード"), "file:" & Csv(d, "j.csv", DealerHeader, c.Key))
            Assert.Contains(c.Value, seen.Single())
        Next
        Assert.Empty(Rows("SELECT * FROM t_登録番号一覧"))

        ' A number already stored with "-A" is refused, by the number as the file gives it.
        Sqlite(Folder & "/KOKU-A-DB4.mdb", "INSERT INTO t_登録番号一覧 (登録番号) VALUES ('01-0001-07-1-A');")
        Dim again As List(Of String) = Answering(Sub() Click(f, "事業所情報のアップロード"), "file:" & Csv(d, "j.csv", DealerHeader, Row("01-0001-07-1")))
        Assert.Contains("新規と既存のデータとの間に登録番号のダブりがあります。", again.Single())
        Assert.Contains("　01-0001-07-1" & vbCr, again.Single())
        Assert.Single(Rows("SELECT * FROM t_登録番号一覧"))
        Return_(f)
    End Sub

    <Fact>
    Public Sub PurchaserUploadAppendsRowsAndRefusesRepeats()
        NewDatabase()
        Dim d As String = NewFolder()
        Const header As String = "SEQ_購入者,氏名,所在地,電話番号,所属農林漁協等組合名,フリガナ"
        ' These rows are stored with a full-width space in the name, 港区１，２ as the address, 03-1 as
        ' the phone, and ﾔﾏﾀﾞ in half-width; SEQ runs 1, 2.
        Dim good As String = Csv(d, "Kounyusya-Jouhou.csv", header, "1,山田 太郎,""港区1,2"",０３-1,港漁協,ヤマダ", "2,佐藤,北区,03-2,,")
        Dim f As F_Main = OpenFMain()
        Assert.Equal({"KokuA42System|処理が終了しました。"}, Answering(Sub() Click(f, "購入者情報のアップロード"), "file:" & good))
        Dim added As List(Of String) = Rows("SELECT * FROM t_購入者一覧")
        Assert.Equal({"1|山田　太郎|港区１，２|03-1|港漁協|ﾔﾏﾀﾞ", "2|佐藤|北区|03-2||"}, added)

        Dim twice As String = Csv(d, "twice.csv", header, "1,伊藤,南区,1,,", "2,伊藤,南区,1,,")
        Assert.StartsWith("購入者のダブりエラー|新規データ内でダブりがあります。", Answering(Sub() Click(f, "購入者情報のアップロード"), "file:" & twice).Single())
        ' Both rows now repeat stored purchasers. 佐藤 is listed first, the reverse of the file's
        ' order, and the table is left as it was.
        Dim seen As String = Answering(Sub() Click(f, "購入者情報のアップロード"), "file:" & good).Single()
        Assert.StartsWith("購入者のダブりエラー|新規と既存のデータとの間にダブりがあります。", seen)
        Assert.Contains("　佐藤" & vbCr & "　山田　太郎" & vbCr, seen)
        Assert.Equal(added, Rows("SELECT * FROM t_購入者一覧"))

        Return_(f)
    End Sub

    ''' <summary>An older database (no 新旧フラグ, no 旧グループ番号) with its own rows.</summary>
    Private Function OlderDatabase(ByVal name As String) As String
        Dim p As String = IO.Path.Combine(NewFolder(), name)
        ' The dealer codes 06, 08, 14 and 07, the purchasers at SEQ 5 and 7, and the repeated (7,
        ' 4) membership give the migration cases to map or drop.
        Sqlite(p,
            "CREATE TABLE t_登録番号一覧 (SEQ_登録番号 INTEGER PRIMARY KEY AUTOINCREMENT, 登録番号 TEXT, 名称 TEXT, 所在地 TEXT, 電話番号 TEXT, 系列名 TEXT, 直近供給先 TEXT, 二者三者の別 TEXT);" &
            "CREATE TABLE t_購入者一覧 (SEQ_購入者 INTEGER PRIMARY KEY AUTOINCREMENT, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT, フリガナ TEXT);" &
            "CREATE TABLE t_グループ一覧 (グループ番号 INTEGER PRIMARY KEY AUTOINCREMENT, グループ名 TEXT);" &
            "CREATE TABLE t_グループ登録リスト (SEQ_購入者 INTEGER, グループ番号 INTEGER);" &
            "INSERT INTO t_登録番号一覧 (登録番号, 名称, 系列名, 二者三者の別) VALUES ('01-1111-06-1', '甲', 'ジャパンエナジー', '三者'), ('01-2222-08-2', '乙', '九州石油', '二者'), ('01-3333-14-3', '丙', 'ＭＯＣ', '二者'), ('01-4444-07-4', '丁', '元売07', '二者');" &
            "INSERT INTO t_購入者一覧 VALUES (5, '佐藤', '北区', '1', '港漁協', 'ｻﾄｳ'), (7, '鈴木', '南区', '2', '', 'ｽｽﾞｷ');" &
            "INSERT INTO t_グループ一覧 VALUES (3, 'Ａ組'), (4, 'Ｂ組');" &
            "INSERT INTO t_グループ登録リスト VALUES (5, 3), (7, 4), (7, 4), (5, 4);")
        Return p
    End Function

    Private Const Migrate As String = "前バージョン (Ver2.0, 3.0) のＤＢからのアップロード"

    <Fact>
    Public Sub MigrationFromOlderDatabaseMapsAndDeduplicates()
        NewDatabase()
        ' The target already holds the 07 dealer, 鈴木 with the same details, and Ｂ組 as group 1. It
        ' also holds 1000 memberships for SEQ 101 to 1100, making 1001 rows before the migration.
        Sqlite(Folder & "/KOKU-A-DB4.mdb",
            "INSERT INTO t_登録番号一覧 (登録番号, 名称) VALUES ('01-4444-07-4', '丁');" &
            "INSERT INTO t_購入者一覧 (氏名, 所在地, 電話番号) VALUES ('鈴木', '南区', '2');" &
            "INSERT INTO t_グループ一覧 (グループ名) VALUES ('Ｂ組');" &
            "INSERT INTO t_グループ登録リスト VALUES (1, 1);" &
            "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 1000) INSERT INTO t_グループ登録リスト SELECT 100 + i, 1 FROM n;")
        Dim f As F_Main = OpenFMain()
        ' The answers go in order: the file, Yes to the dealer repeat, OK, then Yes to the
        ' purchaser repeat.
        Dim seen As List(Of String) = Answering(Sub() Click(f, Migrate),
            "file:" & OlderDatabase("KOKU-A-DB3.mdb"), "Yes", "OK", "Yes")
        Assert.Equal({"登録番号の重複エラー|登録番号【01-4444-07-4】は重複しています。" & vbCr & "このまま続けますか？",
                      "KokuA42System|処理を続行します。" & vbCr & "ただし登録番号【01-4444-07-4】は追加されません。",
                      "購入者の重複エラー|購入者【鈴木】は重複しています。" & vbCr & "このまま続けますか？",
                      "KokuA42System|処理を続行します。" & vbCr & "ただし購入者【鈴木】は追加されません。",
                      "KokuA42System|処理が終了しました。"}, seen)
        ' The repeated 07 number is skipped. The 06 dealer yields a 02 row with ＪＸ flagged False
        ' beside its own row flagged True. The 08 dealer comes over flagged True, and the 14
        ' dealer is not added.
        Assert.Equal({"01-4444-07-4||False", "01-1111-02-1|ＪＸ|False", "01-1111-06-1|ジャパンエナジー|True", "01-2222-08-2|九州石油|True"},
                     Rows("SELECT 登録番号, 系列名, 新旧フラグ FROM t_登録番号一覧"))
        ' 鈴木 is skipped, and 佐藤, old SEQ 5, becomes 2.
        Assert.Equal({"1|鈴木", "2|佐藤"}, Rows("SELECT SEQ_購入者, 氏名 FROM t_購入者一覧"))
        ' Ｂ組 matches group 1 by name. Ａ組 is added as 2, keeping its old number 3.
        Assert.Equal({"1|Ｂ組|", "2|Ａ組|3"}, Rows("SELECT * FROM t_グループ一覧"))
        ' 佐藤's old groups 3 and 4 map to 2 and 1. 鈴木's two (7, 4) rows map onto the existing (1,
        ' 1) and add nothing, so the total goes from 1001 to 1003.
        Assert.Equal({"1|1", "2|2", "2|1"}, Rows("SELECT * FROM t_グループ登録リスト WHERE SEQ_購入者 < 100"))
        Assert.Equal(1003, Rows("SELECT * FROM t_グループ登録リスト").Count)

        ' A No to a prompt stops before anything is written; a file not named KOKU-A-DB…, or named as
        ' this version's own file, is refused.
        Assert.Equal("KokuA42System|処理を中止します。", Answering(Sub() Click(f, Migrate),
            "file:" & OlderDatabase("KOKU-A-DB2.mdb"), "No").Last())
        Assert.Equal(4, Rows("SELECT * FROM t_登録番号一覧").Count)
        ' Each of these names draws only the format message.
        For Each name As String In {"old.mdb", "KOKU-A-DB4.mdb"}
            Assert.Equal({"KokuA42System|データベースの形式が違います。処理を中止します。"}, Answering(Sub() Click(f, Migrate),
                "file:" & OlderDatabase(name)))
        Next
        Return_(f)
    End Sub

End Class
