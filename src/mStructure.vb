''' <summary>
''' Declares plain records, one per database table, whose fields hold that table's columns as
''' strings so a row can be kept in memory field by field. Dim inside a Structure makes each field
''' Public. Because these are value types, assigning one to another variable copies it, and string
''' fields start as Nothing. Circle_Log has no circle key, following the rebuilt Circle_Log table in
''' mSQLScript, so the link between a circle and its items is held in Circle_Relation_Table pairs.
''' Config_Table includes the key maximums and application entries added by
''' Script_Config_Table_Field_Add.
''' </summary>
Module mStructure

    '---------------------------------------
    'サークル情報
    '---------------------------------------
    Public Structure Circle_Info
        Dim CIRCLE_KEY As String    'サークルキー
        Dim NAME As String          'サークル名
        ''' <summary>
        ''' Filled from NAME by the kana update only when the name starts with a listed kana;
        ''' otherwise it keeps whatever the table held.
        ''' </summary>
        Dim NAMEKANA As String      'サークル名（かな）
        Dim MAIL As String          'メール
        Dim URL As String           '希望WEBサイトURL
        Dim RANK_KEY As String      '希望度
        Dim COMMENT As String       'コメント
        Dim DELETE_FLG As String    '削除フラグ
        Dim SNAME As String         '略称
        Dim SNAMEKANA As String     '略称（かな）
        Dim LAST_UPDATE As String   '最終更新日
    End Structure

    '---------------------------------------
    'サークル参加ログ
    '---------------------------------------
    Public Structure Circle_Log
        ''' <summary>
        ''' Primary key of the rebuilt Circle_Log table, a text column 10 characters wide.
        ''' </summary>
        Dim Item_Key As String      '発行物キー
        Dim Name As String          'サークル名
        Dim NameKana As String      'サークル名（かな）
        Dim LDate As String         '発行日
        Dim Media_Key As String     '媒体キー
        Dim Type_Key As String      '領域キー
        Dim Location_Key As String  '場所キー
        Dim Price As String         '価格
        Dim Filename As String      'ファイル名
        Dim Comment As String       'コメント
        Dim Delete_Flg As String    '削除フラグ
        Dim Last_Update As String   '最終更新日時
    End Structure

    '---------------------------------------
    'サークル関連テーブル
    '---------------------------------------
    Public Structure Circle_Relation_Table
        ''' <summary>
        ''' Together with Item_Key, this pair is the only place an item's owning circle is stored
        ''' once Circle_Log loses its Circle_Key column.
        ''' </summary>
        Dim Circle_Key As String    'サークルキー
        Dim Item_Key As String      '発行物キー
    End Structure

    '---------------------------------------
    'C3I情報
    '---------------------------------------
    Public Structure ComicMarket_Info
        Dim EVENT_KEY As String     'イベントキー
        Dim CIRCLE_KEY As String    'サークルキー
        Dim GOUKAKU As String       '合格日付
        Dim CIDATE As String        'CI日付
        Dim KUBUN1 As String        '出展地域１
        Dim KUBUN2 As String        '出展地域２
        Dim KUBUN3 As String        '出展地域３
        Dim KUBUN4 As String        '出展地域４
        Dim COMMENT As String       'コメント
    End Structure

    '---------------------------------------
    '　環境情報
    '---------------------------------------
    Public Structure Config_Table
        Dim DATA_FILEPATH As String     'データ格納パス
        Dim MDB_VER As String           'データベースVER
        Dim STARTUP As String           '起動時表示画面
        Dim AUTOSAVE_FLG As String      '自動保存モード
        Dim UPDATE_FLG As String        '自動更新モード
        Dim DBBACKUP_FLG As String      'DBバックアップFLG
        Dim UPDATELOG_FLG As String     '更新ログ表示
        Dim FULLSCREEN_FLG As String        '全画面表示FLG
        ''' <summary>
        ''' Written as text by Script_Config_Table_MDBVER_Update into an 8-character column, the
        ''' same width as the Circle_Key columns.
        ''' </summary>
        Dim CIRCLE_KEY_MAXCOUNT As String   'サークルキー最大値
        ''' <summary>
        ''' Stored in a 10-character column, the same width as the Item_Key columns.
        ''' </summary>
        Dim ITEM_KEY_MAXCOUNT As String     '発行物キー最大値
        ''' <summary>
        ''' The Exe columns hold up to 200 characters and the Name columns up to 50.
        ''' </summary>
        Dim APPlICATION1Exe As String   'アプリケーション１
        Dim APPlICATION1Name As String   'アプリケーション１表示名
        Dim APPlICATION2Exe As String   'アプリケーション2
        Dim APPlICATION2Name As String   'アプリケーション2表示名
    End Structure

    '---------------------------------------
    '　友達サークルテーブル
    '---------------------------------------
    Public Structure FriendCircle_Table
        Dim Circle_Key As String            'サークルキー
        ''' <summary>
        ''' The table has no key, so the same pair may occur more than once.
        ''' </summary>
        Dim Friend_Circle_Key As String     '友達サークルキー
    End Structure

    '---------------------------------------
    '　場所マスタ
    '---------------------------------------
    Public Structure Location_Table
        Dim LOCATION_KEY As String  '場所キー
        Dim NAME As String          '名称
        Dim COMMENT As String       'コメント
        Dim FLG1 As String          'ランク用FLG
        ''' <summary>
        ''' Set to '1' on every row by Script_Location_Table_FLG2_Update.
        ''' </summary>
        Dim FLG2 As String          'FLG2
    End Structure

    '---------------------------------------
    '　媒体マスタ
    '---------------------------------------
    Public Structure Media_Table
        Dim MEDIA_KEY As String     '媒体キー
        Dim MEDIA As String         '名称
        Dim COMMENT As String       'コメント
        Dim FLG1 As String          'ランク用FLG
        Dim FLG2 As String          'ランク用FLG
    End Structure

    '---------------------------------------
    '　希望度マスタ
    '---------------------------------------
    Public Structure Rank_Table
        Dim RANK_KEY As String      '希望度キー
        ''' <summary>
        ''' Widened to 20 characters by Script_Rank_Table_Rank_LengthUpdate.
        ''' </summary>
        Dim RANK As String          '希望度
        Dim COMMENT As String       'コメント
        Dim FLG1 As String          'ランク用FLG
        Dim FLG2 As String          'ランク用FLG
    End Structure

    '---------------------------------------
    '　種別マスタ
    '---------------------------------------
    Public Structure Type_Table
        Dim TYPE_KEY As String      '種別キー
        Dim NAME As String          '名称
        Dim COMMENT As String       'コメント
        Dim FLG1 As String          'ランク用FLG
        Dim FLG2 As String          'ランク用FLG
    End Structure

    '---------------------------------------
    '　更新ログテーブル
    '---------------------------------------
    Public Structure UpdateLog_Table
        Dim UPDATEYMD As String     '更新日
        Dim UPDATETIME As String    '更新時刻
        Dim MESSAGE1 As String      '更新内容
        Dim SYURUI As String        '種類
    End Structure
End Module
