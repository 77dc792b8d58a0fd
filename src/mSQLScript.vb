''' <summary>
''' Builds SQL statement strings, one per function, for restructuring the circle database and for a
''' few reads and updates. Nothing here executes SQL; callers run the returned text. Every function
''' writes into the shared sWSQLString field and returns it, so the field only ever holds the most
''' recently built statement. The schema statements depend on each other. Columns must be added
''' before they are filled. Circle_Log and Circle_Info are each copied to a backup table, dropped,
''' recreated with a primary key and refilled from the backup, and the backup is dropped last. Three
''' functions take key values and double single quotes before quoting them.
''' </summary>
Module mSQLScript

    '-------------------------------------------------------------------------------
    '　機能：ALTER SQL文作成(Circle_Infoテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Private sWSQLString As String

    ''' <summary>
    ''' Adds three columns in one ALTER TABLE. Existing rows get NULL in them, so this must run
    ''' before the two Circle_Info kana updates and before Script_Circle_Info_Backup_RecordInsert,
    ''' which reads all three.
    ''' </summary>
    Function Script_Circle_Info_Field_Add() As String
        sWSQLString = Nothing

        ' TEXT(050) and TEXT(50) both declare a 50-character text column; the leading zero changes
        ' nothing.
        sWSQLString = "ALTER TABLE Circle_Info ADD COLUMN NameKana TEXT(050), Mail TEXT(50), SNameKana TEXT(50) "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：ALTER SQL文作成(Config_Tableテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Config_Table_Field_Add() As String

        ' Adds the six columns that Script_Config_Table_MDBVER_Update later fills and that the
        ' Config_Table structure mirrors. The ALTER fails if any of them already exists.
        sWSQLString = Nothing

        sWSQLString = "ALTER TABLE Config_Table ADD COLUMN "
        ' Each fragment but the last ends with a comma and space, so the definitions join into one
        ' comma-separated list. Adding a column means giving the current last fragment a comma.
        sWSQLString += " Circle_Key_Maxcount TEXT(008), "
        sWSQLString += " Item_Key_Maxcount TEXT(010), "
        sWSQLString += " APPlICATION1Exe TEXT(200), "
        sWSQLString += " APPlICATION1Name TEXT(50), "
        sWSQLString += " APPlICATION2Exe TEXT(200), "
        sWSQLString += " APPlICATION2Name TEXT(50) "

        Return sWSQLString
    End Function


    '-------------------------------------------------------------------------------
    '　機能：UPDATE SQL文作成(Circle_Info)
    '　　　　"NameKana"の値を "Name"　の値から設定
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Info_NameKana_Update() As String

        sWSQLString = Nothing

        ' Copies Name into NameKana only for rows whose first character is one of the hiragana or
        ' katakana listed below. Rows starting with anything else, such as kanji, Latin letters or
        ' digits, keep their current NameKana, which after Script_Circle_Info_Field_Add is NULL.
        ' For example, Name 'さくら' starts with 'さ' from the さ行 list, so NameKana becomes 'さくら',
        ' while 'Sakura' is left unchanged.
        sWSQLString = "UPDATE Circle_Info SET NameKana = Name "
        ' WHERE has no trailing space because each condition fragment starts with spaces. All
        ' fragments but the last end with OR plus a space, so a new group must go before the last
        ' line or the last line must gain an OR. A NULL Name makes LEFT return NULL, so such rows
        ' never match.
        sWSQLString += "WHERE"
        '「あ行」
        sWSQLString += "   LEFT(Name, 1) IN ('あ','ぁ','い','ぃ','う','ぅ','え','ぇ','お','ぉ','ア','ァ','イ','ィ','ウ','ゥ','エ','ェ','オ','ォ') OR "
        '「か行」
        sWSQLString += "   LEFT(Name, 1) IN ('か','き','く','け','こ','カ','キ','ク','ケ','コ') OR "
        '「が行」
        sWSQLString += "   LEFT(Name, 1) IN ('が','ぎ','ぐ','げ','ご','ガ','ギ','グ','ゲ','ゴ') OR "
        '「さ行」
        sWSQLString += "   LEFT(Name, 1) IN ('さ','し','す','せ','そ','サ','シ','ス','セ','ソ') OR "
        '「ざ行」
        sWSQLString += "   LEFT(Name, 1) IN ('ざ','じ','ず','ぜ','ぞ','ザ','ジ','ズ','ゼ','ゾ') OR "
        '「た行」
        sWSQLString += "   LEFT(Name, 1) iN ('た','ち','つ','て','と','タ','チ','ツ','テ','ト') OR "
        '「っ」
        sWSQLString += "   LEFT(Name, 1) iN ('っ','ッ') OR "
        '「だ行」
        sWSQLString += "   LEFT(Name, 1) iN ('だ','ぢ','づ','で','ど','ダ','ヂ','ヅ','デ','ド') OR "
        '「な行」
        sWSQLString += "   LEFT(Name, 1) IN ('な','に','ぬ','ね','の','ナ','ニ','ヌ','ネ','ノ') OR "
        '「は行」
        sWSQLString += "   LEFT(Name, 1) IN ('は','ひ','ふ','へ','ほ','ハ','ヒ','フ','ヘ','ホ') OR "
        '「ば行」
        sWSQLString += "   LEFT(Name, 1) IN ('ば','び','ぶ','べ','ぼ','バ','ビ','ブ','ベ','ボ') OR "
        '「ぱ行」
        sWSQLString += "   LEFT(Name, 1) IN ('ぱ','ぴ','ぷ','ぺ','ぽ','パ','ピ','プ','ペ','ポ') OR "
        '「ま行」
        sWSQLString += "   LEFT(Name, 1) IN ('ま','み','む','め','も','マ','ミ','ム','メ','モ') OR "
        '「や行」
        sWSQLString += "   LEFT(Name, 1) IN ('や','ゆ','よ','ゃ','ゅ','ょ','ヤ','ユ','ヨ','ャ','ュ','ョ') OR "
        '「ら行」
        sWSQLString += "   LEFT(Name, 1) IN ('ら','り','る','れ','ろ','ラ','リ','ル','レ','ロ') OR "
        '「わ行」
        sWSQLString += "   LEFT(Name, 1) IN ('わ','ん','ゎ','ワ','ン','ヮ') "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：UPDATE SQL文作成(Circle_Info)
    '　　　　"SNameKana"の値を "SName"　の値から設定
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Info_SNameKana_Update() As String

        sWSQLString = Nothing

        ' Applies the same first-character filter to SName and SNameKana. The kana lists are
        ' written out separately in each of the three kana updates, so a change to one list has to
        ' be repeated in the others to keep them consistent.
        sWSQLString = "UPDATE Circle_Info SET SNameKana = SName "
        sWSQLString += "WHERE"
        '「あ行」
        sWSQLString += "   LEFT(SName, 1) IN ('あ','ぁ','い','ぃ','う','ぅ','え','ぇ','お','ぉ','ア','ァ','イ','ィ','ウ','ゥ','エ','ェ','オ','ォ') OR "
        '「か行」
        sWSQLString += "   LEFT(SName, 1) IN ('か','き','く','け','こ','カ','キ','ク','ケ','コ') OR "
        '「が行」
        sWSQLString += "   LEFT(SName, 1) IN ('が','ぎ','ぐ','げ','ご','ガ','ギ','グ','ゲ','ゴ') OR "
        '「さ行」
        sWSQLString += "   LEFT(SName, 1) IN ('さ','し','す','せ','そ','サ','シ','ス','セ','ソ') OR "
        '「ざ行」
        sWSQLString += "   LEFT(SName, 1) IN ('ざ','じ','ず','ぜ','ぞ','ザ','ジ','ズ','ゼ','ゾ') OR "
        '「た行」
        sWSQLString += "   LEFT(SName, 1) iN ('た','ち','つ','て','と','タ','チ','ツ','テ','ト') OR "
        '「っ」
        sWSQLString += "   LEFT(SName, 1) iN ('っ','ッ') OR "
        '「だ行」
        sWSQLString += "   LEFT(SName, 1) iN ('だ','ぢ','づ','で','ど','ダ','ヂ','ヅ','デ','ド') OR "
        '「な行」
        sWSQLString += "   LEFT(SName, 1) IN ('な','に','ぬ','ね','の','ナ','ニ','ヌ','ネ','ノ') OR "
        '「は行」
        sWSQLString += "   LEFT(SName, 1) IN ('は','ひ','ふ','へ','ほ','ハ','ヒ','フ','ヘ','ホ') OR "
        '「ば行」
        sWSQLString += "   LEFT(SName, 1) IN ('ば','び','ぶ','べ','ぼ','バ','ビ','ブ','ベ','ボ') OR "
        '「ぱ行」
        sWSQLString += "   LEFT(SName, 1) IN ('ぱ','ぴ','ぷ','ぺ','ぽ','パ','ピ','プ','ペ','ポ') OR "
        '「ま行」
        sWSQLString += "   LEFT(SName, 1) IN ('ま','み','む','め','も','マ','ミ','ム','メ','モ') OR "
        '「や行」
        sWSQLString += "   LEFT(SName, 1) IN ('や','ゆ','よ','ゃ','ゅ','ょ','ヤ','ユ','ヨ','ャ','ュ','ョ') OR "
        '「ら行」
        sWSQLString += "   LEFT(SName, 1) IN ('ら','り','る','れ','ろ','ラ','リ','ル','レ','ロ') OR "
        '「わ行」
        sWSQLString += "   LEFT(SName, 1) IN ('わ','ん','ゎ','ワ','ン','ヮ') "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：UPDATE SQL文作成(Circle_Log)
    '　　　　"NameKana"の値を　サークル名の頭文字から設定
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Log_NameKana_Update() As String

        sWSQLString = Nothing

        ' Applies the same filter to Circle_Log. The NameKana column from
        ' Script_Circle_Log_NameKana_Add must exist first, otherwise this statement fails.
        sWSQLString = "UPDATE Circle_Log SET NameKana = Name "
        sWSQLString += "WHERE"
        '「あ行」
        sWSQLString += "   LEFT(Name, 1) IN ('あ','ぁ','い','ぃ','う','ぅ','え','ぇ','お','ぉ','ア','ァ','イ','ィ','ウ','ゥ','エ','ェ','オ','ォ') OR "
        '「か行」
        sWSQLString += "   LEFT(Name, 1) IN ('か','き','く','け','こ','カ','キ','ク','ケ','コ') OR "
        '「が行」
        sWSQLString += "   LEFT(Name, 1) IN ('が','ぎ','ぐ','げ','ご','ガ','ギ','グ','ゲ','ゴ') OR "
        '「さ行」
        sWSQLString += "   LEFT(Name, 1) IN ('さ','し','す','せ','そ','サ','シ','ス','セ','ソ') OR "
        '「ざ行」
        sWSQLString += "   LEFT(Name, 1) IN ('ざ','じ','ず','ぜ','ぞ','ザ','ジ','ズ','ゼ','ゾ') OR "
        '「た行」
        sWSQLString += "   LEFT(Name, 1) iN ('た','ち','つ','て','と','タ','チ','ツ','テ','ト') OR "
        '「っ」
        sWSQLString += "   LEFT(Name, 1) iN ('っ','ッ') OR "
        '「だ行」
        sWSQLString += "   LEFT(Name, 1) iN ('だ','ぢ','づ','で','ど','ダ','ヂ','ヅ','デ','ド') OR "
        '「な行」
        sWSQLString += "   LEFT(Name, 1) IN ('な','に','ぬ','ね','の','ナ','ニ','ヌ','ネ','ノ') OR "
        '「は行」
        sWSQLString += "   LEFT(Name, 1) IN ('は','ひ','ふ','へ','ほ','ハ','ヒ','フ','ヘ','ホ') OR "
        '「ば行」
        sWSQLString += "   LEFT(Name, 1) IN ('ば','び','ぶ','べ','ぼ','バ','ビ','ブ','ベ','ボ') OR "
        '「ぱ行」
        sWSQLString += "   LEFT(Name, 1) IN ('ぱ','ぴ','ぷ','ぺ','ぽ','パ','ピ','プ','ペ','ポ') OR "
        '「ま行」
        sWSQLString += "   LEFT(Name, 1) IN ('ま','み','む','め','も','マ','ミ','ム','メ','モ') OR "
        '「や行」
        sWSQLString += "   LEFT(Name, 1) IN ('や','ゆ','よ','ゃ','ゅ','ょ','ヤ','ユ','ヨ','ャ','ュ','ョ') OR "
        '「ら行」
        sWSQLString += "   LEFT(Name, 1) IN ('ら','り','る','れ','ろ','ラ','リ','ル','レ','ロ') OR "
        '「わ行」
        sWSQLString += "   LEFT(Name, 1) IN ('わ','ん','ゎ','ワ','ン','ヮ') "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：ALTER SQL文作成(Circle_Logテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Circle_Log_NameKana_Add() As String

        sWSQLString = Nothing

        ' Adds only NameKana to Circle_Log, as a 50-character text column that stays NULL for
        ' existing rows until the kana update runs.
        sWSQLString = "ALTER TABLE Circle_Log ADD COLUMN NameKana TEXT(050) "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：UPDATE SQL文作成(Circle_Log)
    '　　　　指定されたサークルの発行物キーを更新
    '
    '　引数：(IN) iCircle_Key   サークルキー
    '　　　　(IN) iOldItem_Key  旧発行物キー
    '　　　　(IN) iNewItem_Key  新発行物キー
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Log_ItemKey_Update(ByVal iCircle_Key As String, ByVal iOldItem_Key As String, ByVal iNewItem_Key As String) As String

        sWSQLString = Nothing

        ' Every single quote in each argument is doubled before the value is wrapped in quotes, so
        ' a key a'b is sent as 'a''b'. Only rows matching both Circle_Key and the old Item_Key
        ' change; if none match, the statement affects no rows.
        sWSQLString = "UPDATE Circle_Log SET Item_Key = '" & Replace(iNewItem_Key, "'", "''") & "' " & _
                        "WHERE Circle_Key = '" & Replace(iCircle_Key, "'", "''") & "' AND Item_Key = '" & Replace(iOldItem_Key, "'", "''") & "'"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：SELECT SQL文作成(Circle_Log)
    '　　　　全てのレコードを取得
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Log_AllGet() As String

        sWSQLString = Nothing

        ' Sorted by Circle_Key then Item_Key, so all rows of one circle arrive together with item
        ' keys in ascending text order. It reads Circle_Key, so it only works against the
        ' Circle_Log layout that still has that column, before Script_Circle_Log_Drop.
        sWSQLString = "SELECT * FROM Circle_Log " & _
                      "ORDER BY Circle_Key, Item_Key "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：ALTER SQL文作成(Circle_Logテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Circle_Log_ItemKey_LengthUpdate() As String

        sWSQLString = Nothing

        ' Changes ITEM_KEY in place to 10 characters, the width Item_Key has in Circle_Log_Backup,
        ' the new Circle_Log and Circle_Relation_Table, so the columns agree before rows are
        ' copied between them.
        sWSQLString = "ALTER TABLE Circle_Log ALTER COLUMN ITEM_KEY TEXT(010)  "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：ALTER SQL文作成(Rank_Tableテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Rank_Table_Rank_LengthUpdate() As String

        sWSQLString = Nothing

        ' Changes Rank_Table's Rank column in place to 20 characters, without the backup-and-copy
        ' steps used for Circle_Log and Circle_Info.
        sWSQLString = "ALTER TABLE Rank_Table ALTER COLUMN Rank TEXT(020)  "

        Return sWSQLString
    End Function


    '-------------------------------------------------------------------------------
    '　機能：DROP SQL文作成(Circle_Logテーブル）（1.04→1.05移行用）
    '       「DROP」
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Circle_Log_Drop() As String

        sWSQLString = Nothing

        ' Drops Circle_Log with all its rows. Script_Circle_Log_Backup_RecordInsert must already
        ' have copied them, because the new table is refilled only from Circle_Log_Backup.
        sWSQLString = "DROP TABLE Circle_Log "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：DROP SQL文作成(Circle_Log_Backupテーブル）（1.04→1.05移行用）
    '       「DROP」
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Circle_Log_Backup_Drop() As String

        sWSQLString = Nothing

        ' Must run only after Script_NewCircle_Log_RecordInsert, since that insert reads from this
        ' table.
        sWSQLString = "DROP TABLE Circle_Log_Backup "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：CREATE SQL文作成(Circle_Relation_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Relation_Table_Create() As String

        sWSQLString = Nothing

        ' Both columns reject NULL, but there is no primary key or unique constraint, so the same
        ' circle and item pair can be inserted more than once.
        sWSQLString = "CREATE TABLE Circle_Relation_Table("
        sWSQLString += "Circle_Key TEXT(008) NOT NULL , "
        sWSQLString += "Item_Key   TEXT(010) NOT NULL)"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：CREATE SQL文作成(Circle_Log_Backup）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Log_Backup_Create() As String

        sWSQLString = Nothing

        ' Keeps the old Circle_Log layout including Circle_Key, with no NOT NULL or key
        ' constraints, so rows with NULL or repeated keys are accepted when copied in.
        sWSQLString = "CREATE TABLE Circle_Log_Backup("
        sWSQLString += "Circle_Key     TEXT(008), "
        sWSQLString += "Item_Key       TEXT(010), "
        sWSQLString += "Name           TEXT(050), "
        sWSQLString += "NameKana       TEXT(050), "
        sWSQLString += "LDate          TEXT(020), "
        sWSQLString += "Media_Key      TEXT(003), "
        sWSQLString += "Type_Key       TEXT(006), "
        sWSQLString += "Location_Key   TEXT(005), "
        sWSQLString += "Price          TEXT(006), "
        sWSQLString += "Filename       MEMO, "
        sWSQLString += "Comment        MEMO, "
        sWSQLString += "Delete_Flg     TEXT(001), "
        sWSQLString += "Last_Update    TEXT(019)) "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：CREATE SQL文作成(Circle_Log）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_NewCircle_Log_Create() As String

        sWSQLString = Nothing

        ' The new Circle_Log has no Circle_Key column and makes Item_Key the primary key, so each
        ' item key may appear once. The CREATE fails while the old Circle_Log exists, so
        ' Script_Circle_Log_Drop has to run first.
        sWSQLString = "CREATE TABLE Circle_Log("
        sWSQLString += "Item_Key       TEXT(010) NOT NULL, "
        sWSQLString += "Name           TEXT(050) NULL, "
        sWSQLString += "NameKana       TEXT(050) NULL, "
        sWSQLString += "LDate          TEXT(020) NULL, "
        sWSQLString += "Media_Key      TEXT(003) NULL, "
        sWSQLString += "Type_Key       TEXT(006) NULL, "
        sWSQLString += "Location_Key   TEXT(005) NULL, "
        sWSQLString += "Price          TEXT(006) NULL, "
        sWSQLString += "Filename       MEMO NULL, "
        sWSQLString += "Comment        MEMO NULL, "
        sWSQLString += "Delete_Flg     TEXT(001) NULL, "
        sWSQLString += "Last_Update    TEXT(019) NULL, "
        sWSQLString += "PRIMARY KEY(Item_Key))"
        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：INSERT SQL文作成(Circle_Relation_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) iCircle_Key   サークルキー
    '　　　　(IN) iItem_Key     発行物キー
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Relation_Table_RecordInsert(ByVal iCircle_Key As String, ByVal iItem_Key As String) As String

        sWSQLString = Nothing

        ' Quotes in both keys are doubled as in Script_Circle_Log_ItemKey_Update. With keys C01
        ' and I01, the text ends in VALUES ('C01','I01').
        sWSQLString = "INSERT INTO Circle_Relation_Table(Circle_Key, Item_Key) VALUES ('" & Replace(iCircle_Key, "'", "''") & "','" & Replace(iItem_Key, "'", "''") & "')"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：INSERT SQL文作成(Circle_Log_Backup）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Log_Backup_RecordInsert() As String

        sWSQLString = Nothing

        ' The column list and the SELECT list are matched by position, not by name, so both name
        ' Price last. Reordering one without the other would put values into the wrong columns.
        sWSQLString = "INSERT INTO Circle_Log_Backup(Circle_Key, Item_Key, Name, NameKana, LDate, Media_Key, Type_Key, Location_Key, Filename, Comment, Delete_Flg, Last_Update, Price) "
        sWSQLString += "SELECT Circle_Key, Item_Key, Name, NameKana, LDate, Media_Key, Type_Key, Location_Key, Filename, Comment, Delete_Flg, Last_Update, Price FROM Circle_Log"

        Return sWSQLString
    End Function


    '-------------------------------------------------------------------------------
    '　機能：INSERT SQL文作成(Circle_Log）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_NewCircle_Log_RecordInsert() As String

        sWSQLString = Nothing

        ' Copies every backup row except Circle_Key. Because Item_Key is the primary key, a backup
        ' row with a NULL Item_Key, or an Item_Key repeated under two circles, conflicts with the
        ' key. After this, an item's circle survives only in Circle_Relation_Table and the backup.
        sWSQLString = "INSERT INTO Circle_Log(Item_Key, Name, NameKana, LDate, Media_Key, Type_Key, Location_Key, Filename, Comment, Delete_Flg, Last_Update, Price) "
        sWSQLString += "SELECT Item_Key, Name, NameKana, LDate, Media_Key, Type_Key, Location_Key, Filename, Comment, Delete_Flg, Last_Update, Price FROM Circle_Log_Backup"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：SELECT SQL文作成(Config_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Config_Table_AllGet() As String

        sWSQLString = Nothing

        ' Returns all columns of every Config_Table row, including the six added by
        ' Script_Config_Table_Field_Add once that has run.
        sWSQLString = "SELECT * FROM Config_Table"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：UPDATE SQL文作成(Config_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) iMDB_Ver        データベースVER
    '　　　　(IN) iMaxCircle_Key  サークルキー最大値
    '　　　　(IN) iMaxItem_Key    発行物キー最大値
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Config_Table_MDBVER_Update(ByVal iMDB_Ver As String, ByVal iMaxCircle_Key As String, ByVal iMaxItem_Key As String) As String

        sWSQLString = Nothing

        ' There is no WHERE clause, so every Config_Table row gets the same version and key
        ' maximums. Each value is quote-escaped and written as text into columns that
        ' Script_Config_Table_Field_Add must already have created.
        sWSQLString = "UPDATE Config_Table SET MDB_VER = '" & Replace(iMDB_Ver, "'", "''") & "', CIRCLE_KEY_MAXCOUNT = '" & Replace(iMaxCircle_Key, "'", "''") & "', ITEM_KEY_MAXCOUNT = '" & Replace(iMaxItem_Key, "'", "''") & "' "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：SELECT SQL文作成(Circle_Relation_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Relation_Table_MAXKey_Get() As String

        sWSQLString = Nothing
        ' Both maximums are taken over TEXT columns, so they compare as strings: '9' ranks above
        ' '10' unless the keys share one width with leading zeros. The two maximums are
        ' independent and need not come from the same row. The query yields one row, with NULL in
        ' both aliases when the table is empty.
        sWSQLString = "SELECT MAX(Circle_Key) AS MAX_CircleKey, MAX(Item_Key) AS MAX_ItemKey FROM Circle_Relation_Table "
        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：CREATE SQL文作成(Circle_Info_Backup）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Info_Backup_Create() As String

        sWSQLString = Nothing

        ' Has the same columns as the new Circle_Info but no primary key, so repeated Circle_Key
        ' values are accepted here; only Circle_Key rejects NULL.
        sWSQLString = "CREATE TABLE Circle_Info_Backup("
        sWSQLString += "Circle_Key     TEXT(008) NOT NULL, "
        sWSQLString += "Name           TEXT(050) NULL, "
        sWSQLString += "NameKana       TEXT(050) NULL, "
        sWSQLString += "SName          TEXT(050) NULL, "
        sWSQLString += "SNameKana      TEXT(050) NULL, "
        sWSQLString += "Rank_Key       TEXT(002) NULL, "
        sWSQLString += "Mail           TEXT(050) NULL, "
        sWSQLString += "URL            MEMO NULL, "
        sWSQLString += "Comment        MEMO NULL, "
        sWSQLString += "Delete_Flg     TEXT(001) NULL, "
        sWSQLString += "Last_Update    TEXT(019) NULL) "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：CREATE SQL文作成(Circle_Info）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_NewCircle_Info_Create() As String

        sWSQLString = Nothing

        ' Circle_Key becomes the primary key, so refilling from Circle_Info_Backup conflicts if
        ' any key repeats. The CREATE fails while the old Circle_Info exists, so
        ' Script_Circle_Info_OLD_Drop must come first.
        sWSQLString = "CREATE TABLE Circle_Info("
        sWSQLString += "Circle_Key     TEXT(008) NOT NULL, "
        sWSQLString += "Name           TEXT(050) NULL, "
        sWSQLString += "NameKana       TEXT(050) NULL, "
        sWSQLString += "SName          TEXT(050) NULL, "
        sWSQLString += "SNameKana      TEXT(050) NULL, "
        sWSQLString += "Rank_Key       TEXT(002) NULL, "
        sWSQLString += "Mail           TEXT(050) NULL, "
        sWSQLString += "URL            MEMO NULL, "
        sWSQLString += "Comment        MEMO NULL, "
        sWSQLString += "Delete_Flg     TEXT(001) NULL, "
        sWSQLString += "Last_Update    TEXT(019) NULL, "
        sWSQLString += "PRIMARY KEY(Circle_Key))"
        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：INSERT SQL文作成(Circle_Info_Backup）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Info_Backup_RecordInsert() As String

        sWSQLString = Nothing

        ' Reads NameKana, SNameKana and Mail, so Script_Circle_Info_Field_Add must have run first.
        ' The two column lists match by position, as in the Circle_Log backup copy.
        sWSQLString = "INSERT INTO Circle_Info_Backup(Circle_Key, Name, NameKana, SName, SNameKana, Rank_Key, Mail, URL, Comment, Delete_Flg, Last_Update) "
        sWSQLString += "SELECT Circle_Key, Name, NameKana, SName, SNameKana, Rank_Key, Mail, URL, Comment, Delete_Flg, Last_Update FROM Circle_Info"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：DROP SQL文作成(Circle_Infoテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Circle_Info_OLD_Drop() As String

        sWSQLString = Nothing

        ' Run only after Script_Circle_Info_Backup_RecordInsert, since the rows are restored
        ' solely from Circle_Info_Backup.
        sWSQLString = "DROP TABLE Circle_Info "

        Return sWSQLString
    End Function


    '-------------------------------------------------------------------------------
    '　機能：INSERT SQL文作成(Circle_Info）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Circle_Info_RecordInsert() As String

        sWSQLString = Nothing

        ' Restores every backup row into the recreated Circle_Info, with the same column order on
        ' both sides.
        sWSQLString = "INSERT INTO Circle_Info(Circle_Key, Name, NameKana, SName, SNameKana, Rank_Key, Mail, URL, Comment, Delete_Flg, Last_Update) "
        sWSQLString += "SELECT Circle_Key, Name, NameKana, SName, SNameKana, Rank_Key, Mail, URL, Comment, Delete_Flg, Last_Update FROM Circle_Info_Backup"

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：DROP SQL文作成(Circle_Info_Backupテーブル）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------

    Function Script_Circle_Info_Backup_Drop() As String

        sWSQLString = Nothing

        ' Must come after Script_Circle_Info_RecordInsert, because that insert reads from this
        ' table.
        sWSQLString = "DROP TABLE Circle_Info_Backup "

        Return sWSQLString
    End Function

    '-------------------------------------------------------------------------------
    '　機能：CREATE SQL文作成(FriendCircle_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_FriendCircle_Table_Create() As String

        sWSQLString = Nothing

        ' Both columns allow NULL and there is no key, so neither missing nor repeated circle
        ' pairs are rejected.
        sWSQLString = "CREATE TABLE FriendCircle_Table("
        sWSQLString += "Circle_Key         TEXT(008) NULL, "
        sWSQLString += "Friend_Circle_Key  TEXT(008) NULL) "

        Return sWSQLString
    End Function


    '-------------------------------------------------------------------------------
    '　機能：UPDATE SQL文作成(Location_Table）（1.04→1.05移行用）
    '
    '　引数：(IN) なし
    '
    '　戻値：SQL文
    '
    '　備考：
    '-------------------------------------------------------------------------------
    Function Script_Location_Table_FLG2_Update() As String

        sWSQLString = Nothing

        ' There is no WHERE clause, so FLG2 becomes '1' on every Location_Table row, overwriting
        ' any earlier value.
        sWSQLString = "UPDATE Location_Table SET FLG2 = '1' "

        Return sWSQLString
    End Function

End Module
