''' <summary>
''' The program's jobs through its own forms, as main joins them, on sample data files of the Jet
''' stand-in.
''' </summary>
Public Class ConversionTests

    ''' <summary>
    ''' Reads one column of every row as text, in row order, so a whole column can be compared with
    ''' an expected array; a NULL value comes out as an empty string through ToString, which is
    ''' where the empty strings in later expectations come from.
    ''' </summary>
    Private Shared Function Column(table As DataTable, name As String) As String()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) r(name).ToString()).ToArray()
    End Function

    <Fact>
    Sub StartDialog_ConnectsToTheChosenDataFile_AfterRefusingMistakes()
        Dim file As String = SampleFile()
        ' This file ends in .mdb and exists, so it passes the dialog's empty-name and File.Exists
        ' checks and is refused only when MDBConnect opens it.
        Dim notData As String = IO.Path.Combine(IO.Path.GetDirectoryName(file), "text.mdb")
        Dim messages As New List(Of String)
        IO.File.WriteAllText(notData, "not a data file")

        Using dialog As New frmDBConnect, driver As New Driver
            ' The four names go through the checks of btnConnect_Click in order: no name, a
            ' missing file, a file that is not a data file, then the sample. Each refused name
            ' keeps the dialog open, so each gets a message step before the next name's step.
            For Each name As String In {"", file & ".gone", notData, file}
                driver.Answer(Choose(name))
                If name <> file Then driver.AnswerMessage(AddressOf messages.Add)
            Next
            ' ShowDialog returns only when the last step, the sample, connects and closes the
            ' dialog.
            dialog.ShowDialog()
            Assert.Equal(CInt(ErrorNumber.nonError), dialog.ErrorState)
        End Using

        ' Messages come in the order of the steps; the first includes the label text that the
        ' dialog passes to ErrorMessageBox.
        Assert.Equal({"データファイル名" & vbCrLf & "を入力してください！", "ファイルが見つかりません！", "ＭＤＢファイルのオープンに失敗しました！"}, messages)
        Assert.Equal(file, ppMDBConnect.MDBFileName)
        Dim config As New DataTable
        ' The connection that the dialog left in ppMDBConnect is still open and reads the sample's
        ' version.
        ppMDBConnect.MDBExecute("SELECT MDB_VER FROM Config_Table", config)
        Assert.Equal("1.04", config.Rows(0)(0))
        ppMDBConnect.MDBDisConnect()
    End Sub

    <Fact>
    Sub StartDialog_Quit_LeavesUserExit()
        Using dialog As New frmDBConnect, driver As New Driver
            ' Quitting never sets ErrorState, so it keeps its initial UserExit.
            driver.Answer(Of frmDBConnect)(Sub(f) f.btnQuit.PerformClick())
            dialog.ShowDialog()
            Assert.Equal(CInt(ErrorNumber.UserExit), dialog.ErrorState)
        End Using
    End Sub

    <Fact>
    Sub VersionCheck_Offers104_AndEndsTheScreenForAnyOther()
        Dim shown As String = Nothing
        ' ChooseFile sets ppMDBConnect through the start dialog before the screen is shown, as the
        ' program's own start does.
        ChooseFile(SampleFile())
        Using driver As New Driver
            driver.Answer(Of frmDBConversion)(Sub(f)
                                                  shown = f.lblOldVer.Text
                                                  f.btnQuit.PerformClick()
                                              End Sub)
            Application.Run(New frmDBConversion)
        End Using
        Assert.Equal("1.04", shown)

        ' Each pair is a version written into Config_Table and part of the message the screen is
        ' expected to show before closing itself.
        For Each versionAndMessage As String() In {New String() {"1.05", "既に変換済みです。"}, New String() {"1.03", "バージョンは1.03です。"}}
            Dim message As String = Nothing
            Dim screen As New frmDBConversion
            ChooseFile(SampleFile("UPDATE Config_Table SET MDB_VER = '" & versionAndMessage(0) & "';"))
            Using driver As New Driver
                driver.AnswerMessage(Sub(text) message = text)
                Application.Run(screen)
            End Using
            Assert.Contains(versionAndMessage(1), message)
            ' No step closes this screen, so IsDisposed shows that the screen ended itself.
            Assert.True(screen.IsDisposed)
        Next

        ' Without a Config_Table the screen ends with no message.
        Dim unread As New frmDBConversion
        ChooseFile(SampleFile("DROP TABLE Config_Table;"))
        Using New Driver
            ' No step is queued: a message box here would stay open until the driver's time limit
            ' closes every window and fails the test.
            Application.Run(unread)
        End Using
        Assert.True(unread.IsDisposed)
    End Sub

    <Fact>
    Sub Convert_Upgrades104FileTo105()
        Dim file As String = SampleFile()
        ' These bytes are later compared with the .000 backup, so that backup must be an exact
        ' copy taken before any change.
        Dim before As Byte() = IO.File.ReadAllBytes(file)
        Dim screen As New frmDBConversion
        ChooseFile(file)
        Using driver As New Driver
            driver.Answer(Of frmMemo)(Sub(f) f.btnQuit.PerformClick())
            screen.Show()
            screen.btnRun.PerformClick()
        End Using
        Assert.Equal({"完了！", "完了！", "完了！", "完了！"}, {screen.lblStep1State.Text, screen.lblStep2State.Text, screen.lblStep3State.Text, screen.lblStep4State.Text})
        Assert.Equal({"sample.000", "1.05"}, {screen.lblOldFileName.Text, screen.lblNewVer.Text})
        Assert.False(screen.btnRun.Enabled)
        screen.Dispose()

        Assert.Equal(before, IO.File.ReadAllBytes(IO.Path.ChangeExtension(file, ".000")))
        Dim config As DataRow = Query(file, "SELECT * FROM Config_Table").Rows(0)
        ' The key counters are zero-padded text, 8 digits for circles and 10 for items, the same
        ' widths as the key columns checked below.
        Assert.Equal({"1.05", "00000002", "0000000004"}, {config("MDB_VER"), config("CIRCLE_KEY_MAXCOUNT"), config("ITEM_KEY_MAXCOUNT")})

        Dim relation As DataTable = Query(file, "SELECT * FROM Circle_Relation_Table ORDER BY Item_Key")
        Assert.Equal({"00000001", "00000001", "00000002", "00000002"}, Column(relation, "Circle_Key"))
        Assert.Equal({"0000000001", "0000000002", "0000000003", "0000000004"}, Column(relation, "Item_Key"))

        Dim log As DataTable = Query(file, "SELECT * FROM Circle_Log ORDER BY Item_Key")
        ' Circle_Log is expected to lose Circle_Key; item-to-circle pairs are checked in
        ' Circle_Relation_Table above.
        Assert.False(log.Columns.Contains("Circle_Key"))
        Assert.Equal({"0000000001", "0000000002", "0000000003", "0000000004"}, Column(log, "Item_Key"))
        Assert.Equal({"ひかりの本", "", "カタログ", ""}, Column(log, "NameKana"))
        ' The apostrophes check that a single quote in the data survives the conversion's SQL.
        Assert.Equal("Author's copy", log.Rows(0)("Comment"))

        Dim info As DataTable = Query(file, "SELECT * FROM Circle_Info ORDER BY Circle_Key")
        Assert.Equal({"あおぞら工房", "", "さくら堂"}, Column(info, "NameKana"))
        Assert.Equal({"あお", "やまだ", ""}, Column(info, "SNameKana"))
        Assert.Equal("It's the first", info.Rows(0)("Comment"))
        Assert.Equal({"1", "1"}, Column(Query(file, "SELECT FLG2 FROM Location_Table"), "FLG2"))
    End Sub

    <Fact>
    Sub Convert_StepThatFails_LeavesFileAt104AndStartUsable()
        ' With Location_Table gone, the run is expected to stop after its first step.
        Dim file As String = SampleFile("DROP TABLE Location_Table;")
        Dim screen As New frmDBConversion
        ChooseFile(file)
        Using New Driver
            screen.Show()
            screen.btnRun.PerformClick()
            ' Only step 1 completes, and 開始 stays enabled for another try.
            Assert.Equal({"完了！", "未処理", "未処理", "未処理"}, {screen.lblStep1State.Text, screen.lblStep2State.Text, screen.lblStep3State.Text, screen.lblStep4State.Text})
            Assert.True(screen.btnRun.Enabled)

            ' 開始 runs again, backing up to the next free name.
            screen.btnRun.PerformClick()
            ' The second run finds .000 already there, so its backup takes .001.
            Assert.True(IO.File.Exists(IO.Path.ChangeExtension(file, ".001")))
            screen.Dispose()
        End Using
        ' Although step 1 completed, the version the file reports stays 1.04.
        Assert.Equal("1.04", Query(file, "SELECT MDB_VER FROM Config_Table").Rows(0)(0))
    End Sub

    <Fact>
    Sub EndOfRun_MemoShowsTheUpdate_AndQuitEndsTheProgram()
        Dim file As String = SampleFile()
        Dim memo As String = Nothing
        Dim screen As frmDBConversion = Nothing
        Using driver As New Driver
            ' Steps are matched in queue order as windows open: the start dialog, the conversion
            ' screen pressing 開始, the memo, then the screen again, whose quit button by then reads
            ' 終了.
            driver.Answer(Choose(file)) _
                  .Answer(Of frmDBConversion)(Sub(f)
                                                  screen = f
                                                  f.btnRun.PerformClick()
                                              End Sub) _
                  .Answer(Of frmMemo)(Sub(f)
                                          memo = f.txtMemo.Text
                                          f.btnQuit.PerformClick()
                                      End Sub) _
                  .Answer(Of frmDBConversion)(Sub(f)
                                                  Assert.Equal("終了", f.btnQuit.Text)
                                                  f.btnQuit.PerformClick()
                                              End Sub)
            mControl.main()
        End Using

        Assert.StartsWith("＜今回の更新内容＞", memo)
        Assert.Contains("・サークル情報にサークル名かなを追加しました。", memo)
        Assert.True(screen.IsDisposed)
        ' The connection is closed: no statement runs on it any more.
        ppMDBConnect.MDBExecute("SELECT 1")
        Assert.NotEqual(CInt(ErrorNumber.nonError), ppMDBConnect.ErrorState)
    End Sub

End Class
