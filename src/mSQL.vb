''' <summary>
''' Runs a set of database maintenance steps, each handing a prebuilt Script_ statement to the
''' shared ppMDBConnect object. Every function follows the same pattern: execute, read the
''' connection's ErrorState, and return it as an ErrorNumber. A failure that MDBExecute records in
''' ErrorState goes back to the caller with no message box. A thrown exception shows the
''' SystemError1 box and is mapped to a fixed code. Three functions also read rows back from a
''' DataTable filled by MDBExecute: the relation insert, the Config_Table read and the maximum-key
''' lookup.
''' </summary>
Module mSQL

    '-- 機能      : Circle_Info(サークル情報)へNameKana・Mail・SNameKanaフィールドを追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Info_Field_Add() As ErrorNumber

        ' Issues exactly one statement and reads nothing back, so the result depends only on
        ' ErrorState after that single call.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_Field_Add)

                ' ErrorState is state of the shared connection rather than a value returned by
                ' MDBExecute, so it is checked right after this function's own call.
                If .ErrorState <> ErrorNumber.nonError Then
                    ' CType turns the connection's ErrorState into the ErrorNumber enum, so the
                    ' failure code reaches the caller unchanged and without any message.
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ' Only exceptions reach this message box. SystemError1 is shown with an empty detail
            ' string.
            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            ' Every exception here becomes MDBRecordInsertError, the same code the table-creating
            ' and table-dropping functions below return.
            Return ErrorNumber.MDBRecordInsertError

        End Try

        ' Reached only when MDBExecute left ErrorState at nonError and nothing threw.
        Return ErrorNumber.nonError

    End Function

    '-- 機能      : CircleInfoテーブルのNameKanaを更新する。
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Info_NameKana_Update() As ErrorNumber

        ' Executes Script_Circle_Info_NameKana_Update as a fixed statement with no arguments, so
        ' every call sends the same text.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_NameKana_Update)

                ' A non-nonError state is handed back as is. The caller decides whether to report
                ' it.
                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ' The detail text passed to the message box is empty, so the message names no table.
            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : CircleInfoテーブルのSNameKanaを更新する。
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Info_SNameKana_Update() As ErrorNumber

        ' Same single-statement flow as the NameKana update above, using
        ' Script_Circle_Info_SNameKana_Update.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_SNameKana_Update)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ' Shows the same SystemError1 box as every other function in this module.
            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log(ｻｰｸﾙ登録消去情報ログファイル)のNameKanaを更新する。
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Log_NameKana_Update() As ErrorNumber

        ' Runs Script_Circle_Log_NameKana_Update against the connection once. Nothing is returned
        ' except the error code.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_NameKana_Update)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ' An exception thrown inside MDBExecute ends here before the ErrorState check runs.
            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log(ｻｰｸﾙ登録消去情報ログファイル)へ_NameKanaフィールドを追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Log_NameKana_Add() As ErrorNumber

        ' Executes Script_Circle_Log_NameKana_Add. Calling it a second time sends the same
        ' statement again, and whatever the database reports comes back through ErrorState.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_NameKana_Add)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log(ｻｰｸﾙ登録消去情報ログファイル)_drop
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Log_drop() As ErrorNumber

        ' The table to drop is fixed inside Script_Circle_Log_Drop. No name is passed in.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_Drop)

                ' A failed drop returns the connection's own code, not the MDBRecordInsertError
                ' used for exceptions.
                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log_Backup(ｻｰｸﾙ登録消去情報ログファイル)_drop
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Log_Backup_drop() As ErrorNumber

        ' Drops through Script_Circle_Log_Backup_Drop, with the same check-and-return flow as the
        ' Circle_Log drop above.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_Backup_Drop)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log(ｻｰｸﾙ登録消去情報ログファイル)のItem_Keyの長さを延長する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Log_ItemKey_LengthUpdate() As ErrorNumber

        ' Runs Script_Circle_Log_ItemKey_LengthUpdate as one statement. Any new length lives in
        ' that script, not in this function.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_ItemKey_LengthUpdate)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Rank_TableのRankを20桁に変更する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Rank_Table_Rank_LengthUpdate() As ErrorNumber

        ' Runs Script_Rank_Table_Rank_LengthUpdate once. This function contains no width value of
        ' its own.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Rank_Table_Rank_LengthUpdate)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : サークル_紐着けテーブルを作成する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Relation_Table_Create() As ErrorNumber

        ' Creates the table through Script_Circle_Relation_Table_Create.
        ' SQL_Circle_Relation_Table_RecordInsert and SQL_Circle_Relation_Table_MAXKey_Get both
        ' query a relation table through their own scripts.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Relation_Table_Create)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log_Backupを作成する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Log_Backup_Create() As ErrorNumber

        ' Runs Script_Circle_Log_Backup_Create. It takes no parameters and copies no rows itself;
        ' SQL_Circle_Log_Backup_RecordInsert is the separate insert step.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_Backup_Create)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log(ｻｰｸﾙ登録消去情報ログファイル新)を作成する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_NewCircle_Log_Create() As ErrorNumber

        ' Runs Script_NewCircle_Log_Create once; SQL_NewCircle_Log_RecordInsert is the separate
        ' step that adds rows.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_NewCircle_Log_Create)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Relation_Table(サークル紐着情報ファイル)へのレコード追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Relation_Table_RecordInsert() As ErrorNumber

        ' Holds every row returned by Script_Circle_Log_AllGet. Each row's position in this table,
        ' not any stored key, decides the new Item_Key it receives.
        Dim iUpdate_DataTable As New DataTable
        Dim iCounter As Integer

        ' Issues two statements per source row, so n rows mean 2n executions after the read. A
        ' failure at any one stops the loop, and rows handled before it are not undone by this
        ' function.
        Try

            '(CircleLogファイル(最新のサークルと配置場所の紐着けを持つファイル)からのデータ取得)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_AllGet, iUpdate_DataTable)

                ' A failed read returns before the loop, so no relation record is written in that
                ' case.
                If .ErrorState <> ErrorNumber.nonError Then
                    iUpdate_DataTable.Dispose()
                    Return CType(.ErrorState, ErrorNumber)
                End If

                '(データ更新と修正者情報の書き込みのループ)
                For iCounter = 0 To iUpdate_DataTable.Rows.Count - 1

                    '(SQL文の実行)
                    .MDBExecute(Script_Circle_Relation_Table_RecordInsert(iUpdate_DataTable.Rows(iCounter).Item("Circle_Key").ToString, (iCounter + 1).ToString(ITEM_KEY_FORMAT_STR)))

                    ' The new key is iCounter + 1 formatted with ITEM_KEY_FORMAT_STR: the first
                    ' row gets 1 and the third gets 3, each in that format's layout. Numbering
                    ' restarts from 1 on every call.
                    If .ErrorState <> ErrorNumber.nonError Then
                        Return CType(.ErrorState, ErrorNumber)
                    End If

                    '(CircleLogファイル(最新のサークルと紐着け情報を持つファイル)のItem_Keyをアップデート)
                    '※前の「サークルと配置場所の紐着けを持つテーブルへのレコード追加」で新規にレコードを作成しているため。
                    .MDBExecute(Script_Circle_Log_ItemKey_Update(iUpdate_DataTable.Rows(iCounter).Item("Circle_Key").ToString, iUpdate_DataTable.Rows(iCounter).Item("Item_Key").ToString, (iCounter + 1).ToString(ITEM_KEY_FORMAT_STR)))

                    ' The update targets the Circle_Log row by its Circle_Key and the old Item_Key
                    ' read above. It writes the same number just used in the relation insert, so
                    ' both tables carry the same key for a circle.
                    If .ErrorState <> ErrorNumber.nonError Then
                        Return CType(.ErrorState, ErrorNumber)
                    End If

                Next
            End With

        Catch ex As Exception

            ' Also reached when a row lacks a Circle_Key or Item_Key column, since DataRow.Item
            ' throws for an unknown column name.
            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log_Backupへのレコード追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Log_Backup_RecordInsert() As ErrorNumber

        ' Runs Script_Circle_Log_Backup_RecordInsert as one statement. Which rows it copies is
        ' decided by that script, not by this function.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Log_Backup_RecordInsert)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Log(新)へのレコード追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_NewCircle_Log_RecordInsert() As ErrorNumber

        ' Runs Script_NewCircle_Log_RecordInsert once, with no rows passed from this code.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_NewCircle_Log_RecordInsert)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Config_Table(各種設定保存テーブル)を全取得
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Config_Table_AllGet(ByRef oConfig_Table() As Config_Table) As ErrorNumber

        ' Filled by MDBExecute with the whole Config_Table result. Each return path below,
        ' including the Catch, disposes it first.
        Dim iData_DataTable As New DataTable
        Dim iCounter As Integer

        Try

            '(Config_Tableからのデータ取得)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Config_Table_AllGet, iData_DataTable)

                If .ErrorState <> ErrorNumber.nonError Then
                    iData_DataTable.Dispose()
                    Return CType(.ErrorState, ErrorNumber)
                End If

            End With

            ' An empty result is treated as an error. The message box is shown here, and
            ' oConfig_Table is left as the caller passed it, not resized.
            If iData_DataTable.Rows.Count = 0 Then

                '(エラーメッセージボックスの表示(MDBレコードが存在しません。))
                ErrorMessageBox(ErrorMessageNumber.MDBRecordNothingError, "")
                iData_DataTable.Dispose()
                Return ErrorNumber.MDBRecordNothingError

            Else

                ' Replaces the caller's array with one sized to the row count. For example, 1 row
                ' gives bounds 0 to 0, so there is exactly one entry per row.
                ReDim oConfig_Table(iData_DataTable.Rows.Count - 1)

                For iCounter = 0 To iData_DataTable.Rows.Count - 1

                    ' Each column is copied with ToString, so a database null arrives as an empty
                    ' string rather than Nothing, and flags stay strings instead of being parsed.
                    oConfig_Table(iCounter).DATA_FILEPATH = iData_DataTable.Rows(iCounter).Item("DATA_FILEPATH").ToString
                    oConfig_Table(iCounter).MDB_VER = iData_DataTable.Rows(iCounter).Item("MDB_VER").ToString
                    oConfig_Table(iCounter).STARTUP = iData_DataTable.Rows(iCounter).Item("STARTUP").ToString
                    oConfig_Table(iCounter).AUTOSAVE_FLG = iData_DataTable.Rows(iCounter).Item("AUTOSAVE_FLG").ToString
                    oConfig_Table(iCounter).UPDATE_FLG = iData_DataTable.Rows(iCounter).Item("UPDATE_FLG").ToString
                    oConfig_Table(iCounter).DBBACKUP_FLG = iData_DataTable.Rows(iCounter).Item("DBBACKUP_FLG").ToString
                    oConfig_Table(iCounter).UPDATELOG_FLG = iData_DataTable.Rows(iCounter).Item("UPDATELOG_FLG").ToString
                    oConfig_Table(iCounter).FULLSCREEN_FLG = iData_DataTable.Rows(iCounter).Item("FULLSCREEN_FLG").ToString

                Next

            End If

            iData_DataTable.Dispose()

        Catch ex As Exception

            ' A missing column among the eight read above ends here too. The result is
            ' MDBRecordGetError, unlike the insert code returned by the execute-only functions.
            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            iData_DataTable.Dispose()

            Return ErrorNumber.MDBRecordGetError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Config_Table(各種設定保存テーブル)のMDB_VERをUpdateする
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Config_Table_MDBVER_Update(ByVal iMDB_Ver As String, ByVal iMaxCircle_Key As String, ByVal iMaxItem_Key As String) As ErrorNumber

        ' Version and both maximum keys go to the script builder in one call, so a single
        ' statement carries all three values, exactly as the caller formatted them.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Config_Table_MDBVER_Update(iMDB_Ver, iMaxCircle_Key, iMaxItem_Key))

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Config_Tableにキー最大値とアプリケーションのフィールドを追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Config_Table_Field_Add() As ErrorNumber

        ' Runs Script_Config_Table_Field_Add once. SQL_Config_Table_AllGet reads a fixed list of
        ' eight columns by name.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Config_Table_Field_Add)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : サークル_紐着けテーブルの最大サークルキーと最大アイテムキーを求める。
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Relation_Table_MAXKey_Get(ByRef oMAX_CircleKey As String, ByRef oMAX_ItemKey As String) As ErrorNumber

        ' Expected to hold one row with MAX_CircleKey and MAX_ItemKey columns. Only row 0 is ever
        ' read.
        Dim iData_DataTable As New DataTable

        Try

            '(サークル_紐着けテーブルからのデータ取得)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Relation_Table_MAXKey_Get, iData_DataTable)

                ' Any ErrorState other than MDBRecordNothingError is returned unchanged after the
                ' table is disposed.
                If .ErrorState <> ErrorNumber.nonError Then

                    '(ﾃｰﾌﾞﾙが存在しないエラーだった時)
                    If .ErrorState = ErrorNumber.MDBRecordNothingError Then
                        ' When the connection reports MDBRecordNothingError, both keys become "0"
                        ' and Exit Function returns ErrorNumber's zero value rather than
                        ' ErrorState, with no message box.
                        oMAX_CircleKey = "0"
                        oMAX_ItemKey = "0"
                        Exit Function
                    Else
                        iData_DataTable.Dispose()
                        Return CType(.ErrorState, ErrorNumber)
                    End If
                End If

            End With

            ' An empty result, unlike the connection-level case above, shows a message box and
            ' returns MDBRecordNothingError, still setting both keys to "0".
            If iData_DataTable.Rows.Count = 0 Then

                '(エラーメッセージボックスの表示(MDBレコードが存在しません。))
                ErrorMessageBox(ErrorMessageNumber.MDBRecordNothingError, "")
                oMAX_CircleKey = "0"
                oMAX_ItemKey = "0"
                iData_DataTable.Dispose()
                Return ErrorNumber.MDBRecordNothingError

            Else
                oMAX_CircleKey = iData_DataTable.Rows(0).Item("MAX_CircleKey").ToString

                ' In Visual Basic, comparing a String to Nothing with = is true for an empty
                ' string. A null maximum, whose ToString is "", therefore becomes eight zeros
                ' here.
                If oMAX_CircleKey = Nothing Then oMAX_CircleKey = "00000000"

                oMAX_ItemKey = iData_DataTable.Rows(0).Item("MAX_ItemKey").ToString

                ' Likewise an empty item maximum becomes ten zeros, so these defaults differ in
                ' width from the "0" set on the no-record paths above.
                If oMAX_ItemKey = Nothing Then oMAX_ItemKey = "0000000000"
            End If

            iData_DataTable.Dispose()

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            iData_DataTable.Dispose()

            ' Any exception while reading the row, such as a missing MAX column, returns
            ' MDBRecordGetError. Output keys already assigned before the exception keep those
            ' values.
            Return ErrorNumber.MDBRecordGetError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Info_Backup(サークル情報バックアップファイル)の作成
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Info_Backup_Create() As ErrorNumber

        ' Runs Script_Circle_Info_Backup_Create; SQL_Circle_Info_Backup_RecordInsert is a separate
        ' function.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_Backup_Create)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Info_Backupへのレコード追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Info_Backup_RecordInsert() As ErrorNumber

        ' Runs Script_Circle_Info_Backup_RecordInsert once and reads nothing back.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_Backup_RecordInsert)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Info(サークル情報ファイル旧)_drop
    '-- 返り値    : エラーナンバー
    '-- 機能説明  :
    '-- 備考      : 
    Function SQL_Circle_Info_OLD_Drop() As ErrorNumber

        ' Drops through Script_Circle_Info_OLD_Drop. The target is fixed inside the script.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_OLD_Drop)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Info(サークル情報ファイル)へのレコード追加
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Info_RecordInsert() As ErrorNumber

        ' Runs Script_Circle_Info_RecordInsert as one statement, with no row data passed in from
        ' this code.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_RecordInsert)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : Circle_Info(サークル情報ファイル新)を作成する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_NewCircle_Info_Create() As ErrorNumber

        ' Runs Script_NewCircle_Info_Create once, with the same result handling as the other
        ' create functions.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_NewCircle_Info_Create)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : サークル情報バックアップファイルをdropする
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Circle_Info_Backup_Drop() As ErrorNumber

        ' Runs Script_Circle_Info_Backup_Drop once. The backup table name is not passed in.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Circle_Info_Backup_Drop)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : FriendCircleテーブルを作成する
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_FriendCircle_Table_Create() As ErrorNumber

        ' Runs Script_FriendCircle_Table_Create once. No rows are inserted by this function.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_FriendCircle_Table_Create)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        Return ErrorNumber.nonError

    End Function

    '-- 機能      : LocationTableのFLG2をUpdateする。(すべてのレコードを配置不可にする)
    '-- 返り値    : エラーナンバー
    '-- 機能説明  : 
    '-- 備考      : 
    Function SQL_Location_Table_FLG2_Update() As ErrorNumber

        ' Runs Script_Location_Table_FLG2_Update with no filter argument from this code, so every
        ' call sends the same statement.
        Try

            '(SQL文の実行)
            With ppMDBConnect

                '(SQL文の実行)
                .MDBExecute(Script_Location_Table_FLG2_Update)

                If .ErrorState <> ErrorNumber.nonError Then
                    Return CType(.ErrorState, ErrorNumber)
                End If
            End With

        Catch ex As Exception

            ErrorMessageBox(ErrorMessageNumber.SystemError1, "")

            Return ErrorNumber.MDBRecordInsertError

        End Try

        ' Success here means only that MDBExecute reported nonError; how many rows changed is not
        ' returned.
        Return ErrorNumber.nonError

    End Function

End Module
