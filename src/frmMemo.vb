' Shows a fixed release memo. When the form loads, it builds one multi-line text from constant
' lines joined with vbCrLf and puts it in txtMemo. The quit button closes and disposes the form.
' Nothing in this form reads a file or the database.
Imports System.Data.OleDb
Public Class frmMemo


#Region "エリア変数定義"

#End Region

#Region "フォームの内外接続"

#End Region

#Region "一般処理（Formid Control各種固有処理）"

    ''' <summary>
    ''' 更新メモをセットするルーチン
    ''' </summary>
    Private Sub frmMemo_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting from Nothing is harmless because VB's & operator treats Nothing as an empty
        ' string, so the first append yields just the heading line and its line break.
        Dim Memo As String = Nothing

        Memo = Memo & "＜今回の更新内容＞" & vbCrLf
        Memo = Memo & vbCrLf
        Memo = Memo & "・サークル情報にサークル名かなを追加しました。" & vbCrLf
        Memo = Memo & "　これは主に検索に使用します。" & vbCrLf
        Memo = Memo & "　サークル名でコピー出来そうなものはコピーしてあります。" & vbCrLf
        Memo = Memo & "・サークル情報にメールアドレス用エリアを追加しました。" & vbCrLf
        Memo = Memo & "・サークル情報に作者名かなエリアを追加しました。" & vbCrLf
        Memo = Memo & "・買ったもの情報に買ったもののかなを追加しました。" & vbCrLf
        Memo = Memo & "　これは主に検索に使用します。" & vbCrLf
        Memo = Memo & "　買ったもの名でコピー出来そうなものはコピーしてあります。" & vbCrLf
        Memo = Memo & "・サークル情報と買ったもの情報を関連付けするためにテーブルを追加しました。" & vbCrLf
        Memo = Memo & "　これにより旧バージョンとの管理方法が変わりました。" & vbCrLf
        Memo = Memo & "　サークル情報と買ったもの情報はそれぞれ別管理されます。" & vbCrLf
        Memo = Memo & "　買ったもの１つに対し複数のサークルが登録可能になりました。" & vbCrLf
        Memo = Memo & "　↑これは合同誌の考慮が抜けていたため今回のバージョンから対応しました。" & vbCrLf

        ' The text box is assigned once, after the whole memo is built, so its text changes only
        ' once during load.
        txtMemo.Text = Memo

    End Sub

    ''' <summary>
    ''' form閉じるボタン
    ''' </summary>
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click

        ' Close ends the dialog and gives its owner back; Dispose then frees it, so this
        ' instance cannot be shown again.
        Me.Close()
        Me.Dispose()

    End Sub

#End Region

#Region "エラー処理/チェック処理（Form id Control各種エラー処理/チェック処理）"

#End Region


End Class
