''' <summary>
''' Wraps MsgBox for the message enums in mConst. Each routine maps a code to fixed Japanese text,
''' or to MessageOption alone for Direct, and every box uses MessageTitle as its caption. Errors
''' show a critical icon and information an information icon; questions show OK and Cancel, and the
''' button chosen is returned.
''' </summary>
Module mMessage
    Sub ErrorMessageBox(ByVal MessageCode As ErrorMessageNumber _
              , Optional ByVal MessageOption As String = EmptyString)

        ' Only ten ErrorMessageNumber codes have a branch here; passing any other code, such as
        ' InputKanaError or ItemKeyMaxError, falls through the Select Case and shows no box.
        Select Case MessageCode

            '       メッセージ直接指定
            Case ErrorMessageNumber.Direct
                MsgBox(MessageOption, vbCritical, MessageTitle)

                '       システムエラー1
            Case ErrorMessageNumber.SystemError1
                MsgBox("システムエラー発生！" & vbCrLf & "予期しないエラーが発生しました！", vbCritical, MessageTitle)

                ' 必須入力
            Case ErrorMessageNumber.ZeroLengthError
                ' MessageOption leads the text, so with MessageOption X the box reads X, then a
                ' line break, then the prompt to enter it.
                MsgBox(MessageOption & vbCrLf & "を入力してください！", vbCritical, MessageTitle)

                '       未選択エラー
            Case ErrorMessageNumber.SelectCountZero
                MsgBox("未選択です！", vbCritical, MessageTitle)

                ' リスト未選択エラー
            Case ErrorMessageNumber.ListViewNonSelect
                MsgBox(MessageOption & "が未選択です！", vbCritical, MessageTitle)

                ' ファイルオープンエラー
            Case ErrorMessageNumber.FileOpenError
                MsgBox("ファイルのオープンに失敗しました！", vbCritical, MessageTitle)

                ' ファイルなしエラー
            Case ErrorMessageNumber.NonFileError
                MsgBox("ファイルが見つかりません！", vbCritical, MessageTitle)

            Case ErrorMessageNumber.MDBOpenError
                MsgBox("ＭＤＢファイルのオープンに失敗しました！", _
                vbCritical, MessageTitle)
            Case ErrorMessageNumber.MDBRecordGetError
                MsgBox("ＭＤＢファイルからデータの取得に失敗しました！", _
                    vbCritical, MessageTitle)
            Case ErrorMessageNumber.MDBRecordNothingError
                MsgBox("該当レコードがありません！", _
                    vbCritical, MessageTitle)
        End Select

    End Sub

    Sub InfomationMessageBox(ByVal MessageCode As InfomationMessageNumber _
              , Optional ByVal MessageOption As String = EmptyString)

        Select Case MessageCode

            '       メッセージ直接指定
            Case InfomationMessageNumber.Direct
                MsgBox(MessageOption, vbInformation, MessageTitle)

            Case InfomationMessageNumber.nonEdit
                MsgBox("修正された項目はありませんでした。", vbInformation, MessageTitle)

        End Select


    End Sub


    Function QuestionMessageBox(ByVal MessageCode As QuestionMessageNumber _
           , Optional ByVal MessageOption As String = EmptyString) As Integer
        ' iResult stays 0 for codes 4 to 7, which have no branch below. 0 matches neither vbOK (1)
        ' nor vbCancel (2).
        Dim iResult As Integer

        Select Case MessageCode
            '       メッセージ直接指定
            Case QuestionMessageNumber.Direct

                ' vbOKCancel + vbQuestion is 1 + 32 = 33, which gives OK and Cancel buttons with a
                ' question icon.
                iResult = MsgBox(MessageOption, vbOKCancel + vbQuestion, MessageTitle)

            Case QuestionMessageNumber.RecordInsert
                iResult = MsgBox("追加します" & vbCrLf & "よろしいですか？", vbOKCancel + vbQuestion, MessageTitle)

            Case QuestionMessageNumber.RecordUpdate
                iResult = MsgBox("更新します" & vbCrLf & "よろしいですか？", vbOKCancel + vbQuestion, MessageTitle)

            Case QuestionMessageNumber.RecordDelete
                iResult = MsgBox("削除します" & vbCrLf & "よろしいですか？", vbOKCancel + vbQuestion, MessageTitle)

        End Select


        ' Callers that test for vbOK treat the 0 from an unhandled code as not confirmed.
        Return iResult

    End Function

End Module
