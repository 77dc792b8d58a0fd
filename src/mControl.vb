''' <summary>
''' Starts the program. main shows frmDBConnect modally and reads its ErrorState. Only on nonError
''' does it dispose that form and run frmDBConversion as the main form; UserExit or any other code
''' ends without a window.
''' </summary>
Module mControl
    <STAThread()> _
    Sub main()
        Dim frmDBCon As New frmDBConnect                    'フォームクラスorg変数に格納
        Dim frmDBChg As frmDBConversion
        Dim errorState As Integer

        frmDBCon.ShowDialog()

        errorState = frmDBCon.ErrorState
        Select Case errorState
            Case mConst.ErrorNumber.UserExit
                frmDBCon.Dispose()
                Return
            Case mConst.ErrorNumber.nonError
                frmDBCon.Dispose()
                frmDBChg = New frmDBConversion
                Application.Run(frmDBChg)
            Case Else
                frmDBCon.Dispose()
                Return
        End Select

    End Sub
End Module
