''' <summary>
''' Holds application-wide shared state: a database connection object, form and display references,
''' and default control background colours.
''' </summary>
Module mVariable

    Public ppMDBConnect As clsMDBControl            'データベース接続クラス
    ''' <summary>
    ''' Declared without As, so these three display fields and MAINFORM_NAME are Object.
    ''' </summary>
    Public ppObjShowArea               'オブジェクト表示エリア
    Public ppObjShowObject                 'オブジェクト表示エリア
    Public ppObjShowObjectBackup
    Public MAINFORM_NAME            '親フォームの名前

    '---------------------------------------------------------------------------
    'ユーザーコントロールの背景色（フォーカスあり・フォーカスなし）
    'デフォルト色を設定
    '---------------------------------------------------------------------------
    'フォーカスあり
    Public COL_GOTFORCUS As Color = Color.LightCyan
    'フォーカスなし
    Public COL_LOSTFORCUS As Color = Color.White

End Module
