''' <summary>
''' Holds the program-wide constants and enumerations. mMessage reads them for captions and message
''' codes, and mControl reads them for the start-up result. Several enums share member names but not
''' values, so a value of one cannot stand in for another. Each enum member is given an explicit
''' number, so reordering members in source does not change any value.
''' </summary>
Module mConst
    'プログラム情報
    Public Const ProgramName As String = "同人誌購入履歴"
    ''' <summary>
    ''' The program's version is kept apart from MDBVersion below, so the two numbers can differ.
    ''' </summary>
    Public Const ProgramVer As String = "1.0.0"
    ''' <summary>
    ''' mMessage passes this as the caption of every box it shows.
    ''' </summary>
    Public Const MessageTitle As String = "同人誌購入履歴"

    'SQL文字変換
    Public Const SQLBeforeConvertStr As String = "'"
    ''' <summary>
    ''' These two values form a pair for SQL text: replacing each single quote with two keeps it
    ''' literal inside a quoted SQL string, for example it's becomes it''s.
    ''' </summary>
    Public Const SQLAfterConvertStr As String = "''"

    'MDBファイルのバージョン
    Public Const MDBVersion As String = "1.05"

    '設定項目
    Public Const CIRCLE_KEY_FORMAT_STR As String = "00000000"   ' サークルキー文字フォーマット（８ＢＹＴＥ）
    ''' <summary>
    ''' Each MAX value is its format's width filled with nines, the largest key that width can hold;
    ''' for example, 42 formatted with CIRCLE_KEY_FORMAT_STR gives 00000042.
    ''' </summary>
    Public Const CIRCLE_KEY_MAX As String = "99999999"          ' サークルキーの上限数（８ＢＹＴＥ）
    ''' <summary>
    ''' Item keys are ten digits wide, so 42 becomes 0000000042. ITEM_KEY_MAX, 9999999999, exceeds
    ''' Integer's 2,147,483,647, so turning it into a number needs Long or Decimal.
    ''' </summary>
    Public Const ITEM_KEY_FORMAT_STR As String = "0000000000"   ' 買ったもの情報キー文字フォーマット（１０ＢＹＴＥ）
    Public Const ITEM_KEY_MAX As String = "9999999999"          ' 買ったもの情報の上限数（１０ＢＹＴＥ）

    '削除フラグの定数
    Public Const DB_DELETE_FLG_OFF As String = "0"
    ''' <summary>
    ''' The delete flags are the text "0" and "1" rather than Boolean, so they compare as strings.
    ''' </summary>
    Public Const DB_DELETE_FLG_ON As String = "1"

    '文字数のカウント
    Public Const EmptyString As String = ""                         ' 空の文字列

    ''' <summary>
    ''' エラー
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum ErrorNumber

        '     正常終了
        nonError = 0
        ''' <summary>
        ''' Codes are grouped by range rather than by declaration order: 10 and 90 are form-level,
        ''' 3001 is for files, 9001 to 9022 are for the database, and 9999 is a system fault.
        ''' </summary>
        FormOpenError = 10 'Formオープンエラー
        ''' <summary>
        ''' mControl.main ends quietly when frmDBConnect reports this value.
        ''' </summary>
        UserExit = 90 'ユーザー操作による終了

        SystemError = 9999 'システムエラー発生

        FileOpenError = 3001 'ファイルオープンエラー
        ''' <summary>
        ''' This is 9001 here but 13 as ErrorMessageNumber.MDBOpenError, so the two enums cannot be
        ''' converted into each other by value.
        ''' </summary>
        MDBOpenError = 9001 'MDBオープンエラー
        MDBRecordGetError = 9010 'MDBレコード取得エラー
        MDBRecordNothingError = 9011 '該当レコードなしエラー
        MDBRecordInsertError = 9020 'MDBレコード登録エラー
        MDBRecordUpdateError = 9021 'MDBレコード更新エラー
        MDBRecordDeleteError = 9022 'MDBレコード削除エラー
        ''' <summary>
        ''' MDBBackupError is declared last, but 9002 places it numerically next to MDBOpenError.
        ''' </summary>
        MDBBackupError = 9002 'MDBバックアップエラー

    End Enum

    ''' <summary>
    ''' エラーメッセージ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum ErrorMessageNumber
        ' 指定
        Direct = 0
        ' システムエラー発生！
        SystemError1 = 1
        ' 入力エラー
        ZeroLengthError = 2
        ''' <summary>
        ''' Values run from 0 to 21 without gaps; only some have a branch in
        ''' mMessage.ErrorMessageBox.
        ''' </summary>
        InputKanaError = 3
        SelectCountZero = 4
        ExecError = 5
        ListViewNonSelect = 6
        ComboBoxNonSelect = 7
        ' ファイル関連
        FileOpenError = 8
        FileWriteError = 9
        FileReadError = 10
        NonFileError = 11
        ' DBエラー
        MDBVersionError = 12
        MDBOpenError = 13
        MDBRecordGetError = 14
        MDBRecordUpdateError = 15
        MDBRecordInsertError = 16
        MDBRecordDeleteError = 17
        MDBRecordNothingError = 18
        MDBRecordInsertDoubleError = 19
        CircleKeyMAXError = 20
        ItemKeyMaxError = 21
    End Enum

    ''' <summary>
    ''' インフォメーションメッセージ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum InfomationMessageNumber
        ' 指定
        Direct = 0
        ' 修正なし
        nonEdit = 1
    End Enum

    ''' <summary>
    ''' クエスチョンメッセージ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum QuestionMessageNumber
        ' 指定
        Direct = 0
        ' 追加
        RecordInsert = 1
        ' 更新
        RecordUpdate = 2
        ' 削除
        RecordDelete = 3
        ' サークル参加情報の削除
        CircleEventDelect = 4
        ' サークルの削除
        CircleDelete = 5
        ' 購入品の削除
        ItemDelete = 6
        InputCancel = 7
    End Enum

    ''' <summary>
    ''' 0:False 1:True
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum Data_Boolean
        ''' <summary>
        ''' These stand in for a boolean stored as a number. CInt(Data_True) is 1, whereas VB's True
        ''' converts to -1, so the two must not be mixed.
        ''' </summary>
        Data_False = 0
        Data_True = 1
    End Enum

    ''' <summary>
    ''' 0:Initialize 1:Get 2:Set
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum Data_GetSetFlg
        ''' <summary>
        ''' These values are zero-based, like UpdateFlg below.
        ''' </summary>
        Data_Initialize = 0
        Data_Get = 1
        Data_Set = 2
    End Enum

    ''' <summary>
    ''' FILEUpdateFlg
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum UpdateFlg
        ''' <summary>
        ''' The insert, update and delete order matches FormDBUpdateFlg, which adds Non as 3.
        ''' </summary>
        RecordInsert = 0  '追加
        RecordUpdate = 1  '更新
        RecordDelete = 2  '削除
    End Enum

    ''' <summary>
    ''' FORMクローズモード
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum FormCloseMode
        ''' <summary>
        ''' An unassigned FormCloseMode variable holds 0, which reads as Quit.
        ''' </summary>
        Quit = 0        '      終了
        Decision = 1    '　    決定(データ)
        DecisionNonUpdate = 2    '　   決定(アップデートなし)
    End Enum

    ''' <summary>
    ''' FORM DB更新フラグ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum FormDBUpdateFlg
        ''' <summary>
        ''' Because Insert is 0, an unassigned FormDBUpdateFlg variable defaults to Insert, not Non.
        ''' </summary>
        Insert = 0
        Update = 1
        Delete = 2
        Non = 3
    End Enum


    ''' <summary>
    ''' FORMオープンモード
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum FormOpenMode
        ''' <summary>
        ''' An unassigned FormOpenMode variable defaults to ShowEditMode, which is 0.
        ''' </summary>
        ShowEditMode = 0
        ShowViewMode = 1
        ShowInsertMode = 2
        ShowUpdateMode = 3
    End Enum

    ''' <summary>
    ''' 参加フラグ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Enum EventParticipation
        ''' <summary>
        ''' Unknown is 0, so an unassigned EventParticipation variable reads as Unknown.
        ''' </summary>
        Unknown = 0
        Participation = 1
        Nonparticipation = 2
        Entrust = 3
    End Enum


    ''' <summary>
    ''' Numbers run from 0 to 90 without gaps, so a member appended at the end would take 91.
    ''' </summary>
    Public Enum FormMessageLabel
        Non = 0
        SelectMenu = 1
        SearchWait = 2
        NonEdit = 3                                     ' 修正なし
        DialogUpdateFocus = 4                           ' アップデートダイアログフォーカス中
        DialogQuitFocus = 5                             ' クエストダイアログフォーカス中
        DialogSearchFocus = 6                           ' 検索ダイアログフォーカス中
        DialogExitFocus = 7                             ' Exitダイアログフォーカス中
        ReadOnly_True = 8                               ' 読み込み専用
        txtFileNameFocus = 9
        txtCircleNameFocus = 10
        txtCircleNameKanaFocus = 11
        txtSNameFocus = 12
        txtSNameKanaFocus = 13
        txtMemoFocus = 14
        txtURLFocus = 15
        txtMailFocus = 16
        txtItemNameFocus = 17
        txtItemNameKanaFocus = 18
        txtPriceFocus = 19
        cmbRankFocus = 20
        cmbTypeFocus = 21
        cmbLocationFocus = 22
        cmbMediaFocus = 23
        dtpBuyDateFocus = 24
        btnSearchGotFocus = 25
        btnFileSearchDialogFoccus = 26
        btnPreviewDisplayFocus = 27
        ListSelect_Delete = 28
        List_AddNew = 29
        frmMainForm_btnCircleInfoGotFocus = 30
        frmMainForm_btnPurchaseViewGotFocus = 31
        frmMainForm_btnConfigGotFocus = 32
        frmMainForm_btnQuitGotFocus = 33
        frmMainForm_MDBClose = 34
        frmSystemConfig_txtDataFilePathGotFocus = 35
        frmSystemConfig_txtApplicationNameGotFocus = 36
        frmSystemConfig_txtApplicationExeGotFocus = 37
        frmSystemConfig_btnDataFilePathGotFocus = 38
        frmSystemConfig_btnApplicationExeGotFocus = 39
        frmCircleView_treeCircleListGotFocus = 40
        frmCircleView_lvEventListGotFocus = 41
        frmCircleView_lvPurchaseListGotFocus = 42
        frmCircleView_lvFriendCircleListGotFocus = 43
        frmPurchaseView_treePurchaseListGotFocus = 44
        frmPurchaseView_lvCircleListGotFocus = 45
        frmParticipationEvent_cmbParticipationGotFocus = 46
        frmParticipationEvent_mtxtCDateGotFocus = 47
        frmParticipationEvent_cmbKoumoku1GotFocus = 48
        frmParticipationEvent_txtKoumoku2GotFocus = 49
        frmParticipationEvent_mtxtKoumoku3GotFocus = 50
        frmParticipationEvent_cmbKoumoku4GotFocus = 51
        frmGenreView_GenreListFocus = 52
        frmGenreView_GenreUpdateListFocus = 53
        frmGenreEdit_txtCodeGotFocus = 54
        frmGenreEdit_txtContentsGotFocus = 55
        frmRankEdit_txtCodeGotFocus = 56
        frmRankEdit_txtContentsGotFocus = 57
        frmMediaEdit_txtCodeGotFocus = 58
        frmMediaEdit_txtContentsGotFocus = 59
        frmRankView_RankUpdateListFocus = 60
        frmRankView_RankListFocus = 61
        frmLocationView_LocationListFocus = 62
        frmLocationView_LocationUpdateListFocus = 63
        frmLocationEdit_txtCodeGotFocus = 64
        frmLocationEdit_txtContentsGotFocus = 65
        frmLocationEdit_chkDisplayFlgGotFocus = 66
        frmLocationEdit_chkEventFlgGotFocus = 67
        frmMediaView_MediaListFocus = 68
        frmMediaView_MediaUpdateListFocus = 69
        frmSearchCircle_txtSearchCircleNameGotFocus = 70
        frmSearchCircle_txtSearchCircleNameKanaGotFocus = 71
        frmSearchCircle_txtSearchCircleSNameGotFocus = 72
        frmSearchCircle_txtSearchCircleSNameKanaGotFocus = 73
        frmSearchCircle_cmbSearchRankGotFocus = 74
        frmSearchCircle_cmbSearchEventGotFocus = 75
        frmSearchBuyItem_txtSearchItemNameGotFocus = 76
        frmSearchBuyItem_txtSearchItemNameKanaGotFocus = 77
        frmSearchBuyItem_dtpSearchBuyDateGotFocus = 78
        frmSearchBuyItem_cmbSearchTypeGotFocus = 79
        frmSearchBuyItem_cmbSearchLocationGotFocus = 80
        frmSearchBuyItem_cmbSearchMediaGotFocus = 81
        frmSelectBuyItems_ckBuyItemOnlyGotFocus = 82
        frmSelectFriendCircle_txtSearchCircleNameGotFocus = 83
        frmSelectFriendCircle_txtSearchCircleNameKanaGotFocus = 84
        frmSelectFriendCircle_txtSearchCircleSNameGotFocus = 85
        frmSelectFriendCircle_txtSearchCircleSNameKanaGotFocus = 86
        frmSelectFriendCircle_cmbSearchRankGotFocus = 87
        frmSelectFriendCircle_cmbSearchEventGotFocus = 88
        frmSelectFriendCircle_ckFriendCircleOnlyGotFocus = 89
        frmSelectFriendCircle_lvCircleSearchListGotFocus = 90

    End Enum

End Module
