''' <summary>
''' The start dialog: picks the data file and connects ppMDBConnect to it. ErrorState stays UserExit
''' unless a connect succeeds, so 終了 or closing the window ends the program.
''' </summary>
Public Class frmDBConnect

    Private pErrorState As Integer = ErrorNumber.UserExit

    Public ReadOnly Property ErrorState() As Integer
        Get
            Return pErrorState
        End Get
    End Property

    Private Sub btnFileSearchDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileSearchDialog.Click
        '参照ボタン押下処理
        Using dlg As New OpenFileDialog
            dlg.Filter = "データファイル (*.mdb)|*.mdb"
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                txtFileName.Text = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        '接続ボタン押下処理

        If txtFileName.Text.Length = 0 Then
            ErrorMessageBox(ErrorMessageNumber.ZeroLengthError, lblFileName.Text)
            Exit Sub
        End If

        If Not System.IO.File.Exists(txtFileName.Text) Then
            ErrorMessageBox(ErrorMessageNumber.NonFileError)
            Exit Sub
        End If

        ppMDBConnect = New clsMDBControl
        ppMDBConnect.MDBFileName = txtFileName.Text
        ppMDBConnect.MDBConnect()

        ' A failed connect keeps the dialog open for another file.
        If ppMDBConnect.ErrorState <> ErrorNumber.nonError Then
            ErrorMessageBox(ErrorMessageNumber.MDBOpenError)
            Exit Sub
        End If

        pErrorState = ErrorNumber.nonError
        Close()
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        '終了ボタン押下処理
        Close()
    End Sub

End Class
