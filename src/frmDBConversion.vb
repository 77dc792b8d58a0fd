''' <summary>
''' Upgrades an Access MDB data file from version 1.04 to the version held in MDBVersion, and shows
''' progress in four status labels. On load the form reads the config table and accepts only a file
''' marked 1.04. The run button then calls MDBConversionMainProc, which copies the file to a
''' numbered backup, changes and rebuilds tables, moves data, and finally writes the new version,
''' stopping at the first step that does not return nonError. Between most steps the shared
''' ppMDBConnect connection is closed and reopened. That connection is closed again when the form is
''' disposed, which both the quit button and a failed load trigger.
''' </summary>
Public Class frmDBConversion
    ''' <summary>
    ''' Set while a run is in progress. MDBConversionMainProc calls DoEvents, so without this flag a
    ''' second click on the run button could start a second conversion on top of the first.
    ''' </summary>
    Dim WaitFlg As Boolean = False '多重起動防止

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        '取り消しボタン押下処理
        Dispose()
    End Sub

    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        '開始ボタン押下処理

        If WaitFlg Then Exit Sub

        WaitFlg = True


        Dim outfrm As frmMemo
        Dim rtn As mConst.ErrorNumber


        rtn = MDBConversionMainProc()
        ' On any error code the flag is just cleared. Only step 1 marks its own label as failed,
        ' so a later failure shows up as the first step still labelled 未処理 (unprocessed).
        Select Case rtn
            Case mConst.ErrorNumber.nonError
                '終了処理
                outfrm = New frmMemo
                ' Shown modally, so WaitFlg stays set until the dialog is closed.
                outfrm.ShowDialog()
            Case Else
                WaitFlg = False
                Exit Sub
        End Select


        WaitFlg = False

    End Sub
    ''' <summary>
    ''' Resets all four step labels to 未処理 (unprocessed). Load calls this before the version check.
    ''' </summary>
    Private Sub FormInitialize()
        lblStep1State.Text = "未処理"
        lblStep2State.Text = "未処理"
        lblStep3State.Text = "未処理"
        lblStep4State.Text = "未処理"

    End Sub

    Private Function BackupFileNameGet() As String
        'バックアップファイル名生成

        'ReturnValue:作成したファイル名

        Dim NowFileNumber As String = Nothing

        ' Picks the first free numbered suffix from 000 to 999. For example, with cat.mdb, if
        ' cat.000 and cat.001 exist, this returns cat.002. The path stays as given; only .MDB is
        ' matched without regard to case.
        For cnt As Integer = 0 To 999
            NowFileNumber = cnt.ToString("000")
            ' Dir gives an empty result when no normal file matches, and that compares equal to
            ' Nothing, so the suffix is free. If the name has no .MDB part, Replace leaves it
            ' unchanged, the file itself is found on every pass, and the loop ends with Nothing.
            If Dir(Replace(ppMDBConnect.MDBFileName, ".MDB", "." & NowFileNumber, Compare:=CompareMethod.Text), FileAttribute.Normal) = Nothing Then
                Return Replace(ppMDBConnect.MDBFileName, ".MDB", "." & NowFileNumber, Compare:=CompareMethod.Text)
            End If
        Next

        ' Reached when all 1000 suffixes are taken. The caller's FileCopy then fails and the run
        ' stops with MDBBackupError.
        Return Nothing

    End Function
    ''' <summary>
    ''' Runs every conversion step in a fixed order and returns nonError only when all of them
    ''' succeed. A failed step returns at once, leaving earlier changes in the file and the step 1
    ''' copy in place. After each of the four stages a label is set and DoEvents is called so the
    ''' form repaints during the run.
    ''' </summary>
    Private Function MDBConversionMainProc() As mConst.ErrorNumber
        'ReturnValue バージョン１．０４から１．０５への変換処理



        '更新内容
        'ＭＤＢファイルのバックアップ

        'テーブル変更追加
        'テーブル新規追加
        'データ追加
        '   見本かな列にデータ追加
        'テーブル削除


        '最後にバージョンを１．０５に更新する。


        Dim backupFileName As String = Nothing

        Dim maxCircleKey As String
        Dim maxItemKey As String


        '---------------------------------------------------------------------
        '以下ステップ１　MDBファイルのバックアップ
        '---------------------------------------------------------------------

        'ＭＤＢファイルのバックアップ

        Try
            ' The copy is taken before any table is touched, so the unconverted file stays beside
            ' the one being changed.
            backupFileName = BackupFileNameGet()
            FileSystem.FileCopy(ppMDBConnect.MDBFileName, backupFileName)

        Catch ex As Exception
            lblStep1State.Text = "失敗！"
            Return ErrorNumber.MDBBackupError
        End Try


        ' Dir returns only the file name, so these labels show names without their folders.
        lblOldFileName.Text = Dir(backupFileName, FileAttribute.Normal)
        lblNewFileName.Text = Dir(ppMDBConnect.MDBFileName, FileAttribute.Normal)

        lblStep1State.Text = "完了！"

        '押すだけo(^^)oのためのもの
        System.Windows.Forms.Application.DoEvents()


        '---------------------------------------------------------------------
        '以下ステップ２　テーブルの寸法の変更
        '---------------------------------------------------------------------

        Select Case SQL_Circle_Info_Field_Add() 'サークル情報テーブル　フィールド追加
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                ' Every step after the backup maps any failure to SystemError, so the returned
                ' code alone does not tell which step failed.
                Return ErrorNumber.SystemError
        End Select

        ' Closing and reopening means each following SQL call starts on a new connection opened
        ' after the previous step's changes.
        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Log_NameKana_Add() '更新ログファイルに名称かなフィールドを追加
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Config_Table_Field_Add() 'コンフィグテーブルに追加フィールドを追加
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Log_ItemKey_LengthUpdate() '更新ログ項目コード長を設定する
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Rank_Table_Rank_LengthUpdate() 'ランクテーブルランクマークを設定する
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Relation_Table_Create() '関連付けファイル新規作成
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_FriendCircle_Table_Create() '知人ファイル新規作成
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        ' The two backup tables are created in step 2 because step 3 fills the log backup, and
        ' step 4 fills the info backup, before the original tables are dropped.
        Select Case SQL_Circle_Info_Backup_Create() 'サークル情報バックアップテーブル新規作成
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Log_Backup_Create() '更新ログバックアップテーブル新規作成
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Info_NameKana_Update() 'サークル情報テーブル名称かな更新
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Info_SNameKana_Update() 'サークル情報テーブル略称かな更新
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Log_NameKana_Update() '更新ログファイル名称かな更新
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ' Unlike its neighbours, this step runs on the connection left open by the previous call,
        ' with no reconnect in between.
        Select Case SQL_Location_Table_FLG2_Update() 'スペース場所テーブル　配置分け使用を本・冊子（初期値）とする
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        lblStep2State.Text = "完了！"

        '押すだけo(^^)oのためのもの
        System.Windows.Forms.Application.DoEvents()

        '---------------------------------------------------------------------
        '以下ステップ３　データの追加、加工
        '---------------------------------------------------------------------

        Select Case SQL_Circle_Relation_Table_RecordInsert() '関連付けファイルに関連してるサークルさんが他にいる場合差分の「買ったマーク」情報を持ってくる
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        maxCircleKey = Nothing
        maxItemKey = Nothing

        ' Fills maxCircleKey and maxItemKey by reference. They are not used until the final
        ' version update, so they must survive to the end of the run.
        Select Case SQL_Circle_Relation_Table_MAXKey_Get(maxCircleKey, maxItemKey) '関連付けファイルでキー最大値を求める
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Log_Backup_RecordInsert() '更新ログバックアップに実体があるサークルさんの更新データを持ってくる
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        lblStep3State.Text = "完了！"

        '押すだけo(^^)oのためのもの
        System.Windows.Forms.Application.DoEvents()
        '---------------------------------------------------------------------
        '以下ステップ４　後処理
        '---------------------------------------------------------------------

        Select Case SQL_Circle_Log_drop()
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_NewCircle_Log_Create()
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Info_Backup_RecordInsert() 'サークル情報からサークル情報バックアップへコピー
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Info_OLD_Drop()
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()


        Select Case SQL_NewCircle_Info_Create()
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Info_RecordInsert()
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()


        Select Case SQL_NewCircle_Log_RecordInsert()
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()


        Select Case SQL_Circle_Info_Backup_Drop() '一時的なバックアップテーブル　サークル情報バックアップ　破棄
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        Select Case SQL_Circle_Log_Backup_drop() '一時的なバックアップテーブル　更新ログバックアップ　破棄
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()


        ' Written last, so a run that stopped at any earlier step leaves the version unchanged.
        ' The key maxima found in step 3 are passed in here.
        Select Case SQL_Config_Table_MDBVER_Update(MDBVersion, maxCircleKey, maxItemKey) '最後にコンフィグテーブルのMDBをVer1.05に更新
            Case ErrorNumber.nonError
                '処理をする
            Case Else
                Return ErrorNumber.SystemError
        End Select

        ppMDBConnect.MDBDisConnect()
        ppMDBConnect.MDBConnect()

        lblStep4State.Text = "完了！"

        '押すだけo(^^)oのためのもの
        System.Windows.Forms.Application.DoEvents()

        ' The label shows the same MDBVersion value that was just written to the config table.
        lblNewVer.Text = MDBVersion

        ' After success the quit button reads 終了 (finish) and the run button is disabled, so the
        ' conversion cannot be started again on the converted file.
        btnQuit.Text = "終了"

        btnRun.Enabled = False

        Return ErrorNumber.nonError

    End Function

    ''' <summary>
    ''' Closes the shared connection however the form goes away, including the Dispose calls in Load
    ''' and in the quit button.
    ''' </summary>
    Private Sub frmDBConversion_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ppMDBConnect.MDBDisConnect()
    End Sub

    Private Sub frmDBConversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormInitialize()

        Dim Config_Table() As Config_Table = Nothing
        Dim rtn As ErrorNumber

        ' On any error the form disposes itself without showing a message.
        rtn = SQL_Config_Table_AllGet(Config_Table)
        Select Case rtn
            Case ErrorNumber.nonError
            Case Else
                Dispose()
                Exit Sub
        End Select

        ' Only the first row's MDB_VER is checked, so at least one row must come back. A value of
        ' 1.04 goes ahead, a file already at MDBVersion is reported as converted, and any other
        ' value is refused.
        Select Case Config_Table(0).MDB_VER
            Case "1.04"
                'OK
            Case MDBVersion
                MsgBox("既に変換済みです。" & vbCrLf & "プログラムを終了します。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "データ変換プログラム")
                Dispose()
                Exit Sub
            Case Else
                MsgBox("選択されたデータファイルのバージョンは" & Config_Table(0).MDB_VER & "です。" & vbCrLf & "このプログラムでは変換ができません！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "データ変換プログラム")
                Dispose()
                Exit Sub
        End Select

        ' Reached only for a 1.04 file, so this always shows 1.04.
        lblOldVer.Text = Config_Table(0).MDB_VER

    End Sub

End Class
