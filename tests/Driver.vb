''' <summary>
''' Answers the windows that a test opens, as a person would. A Windows Forms timer on the test's
''' thread ticks inside their message loops; each step waits until its kind of window is the newest
''' open one and acts on it. A step that throws, or a window left open past the time limit, closes
''' every window, and Dispose then fails the test.
''' </summary>
Friend NotInheritable Class Driver
    Implements IDisposable

    Private ReadOnly steps As New Queue(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly ticker As New Timer With {.Interval = 100}
    Private ReadOnly deadline As Date = Date.Now.AddSeconds(20)
    Private failure As Exception

    Public Sub New()
        AddHandler ticker.Tick, AddressOf Tick
        ticker.Start()
    End Sub

    Public Function Answer(Of T As Form)(act As Action(Of T)) As Driver
        steps.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
        Return Me
    End Function

    ''' <summary>The next window is a message box: act reads its text, then it is closed.</summary>
    Public Function AnswerMessage(act As Action(Of String)) As Driver
        steps.Enqueue(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().Name = "MessageBoxForm",
            Sub(f)
                act(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.Close()
            End Sub))
        Return Me
    End Function

    Private Sub Tick(sender As Object, e As EventArgs)
        Dim newest As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
        If failure Is Nothing AndAlso steps.Count > 0 AndAlso newest IsNot Nothing AndAlso newest.Visible AndAlso steps.Peek().Item1(newest) Then
            Dim act As Action(Of Form) = steps.Dequeue().Item2
            newest.BeginInvoke(New MethodInvoker(
                Sub()
                    Try
                        act(newest)
                    Catch ex As Exception
                        Fail(ex)
                    End Try
                End Sub))
        ElseIf Date.Now > deadline Then
            Fail(New TimeoutException("left open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name)) & "; steps left: " & steps.Count))
        End If
    End Sub

    Private Sub Fail(ex As Exception)
        If failure Is Nothing Then failure = ex
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
            f.Dispose()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
        If failure IsNot Nothing Then Throw New Exception("a window step failed", failure)
        Assert.True(steps.Count = 0, steps.Count & " window steps not reached")
    End Sub
End Class

''' <summary>Data files for the tests, and the program's own ways to open and read them.</summary>
Friend Module Samples

    ''' <summary>
    ''' A 1.04 data file made with sqlite3 from stubs/sample104.sql, then changed by change, in a
    ''' folder of its own.
    ''' </summary>
    Function SampleFile(Optional change As String = "") As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "conversion-" & Guid.NewGuid().ToString("N"))
        Dim file As String = IO.Path.Combine(folder, "sample.mdb")
        Dim script As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample104.sql")
        IO.Directory.CreateDirectory(folder)
        Using sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & file & """ "".read '" & script & "'"" """ & change & """") With {.UseShellExecute = False})
            sqlite.WaitForExit()
            Assert.Equal(0, sqlite.ExitCode)
        End Using
        Return file
    End Function

    ''' <summary>Types file into the start dialog and presses 接続.</summary>
    Function Choose(file As String) As Action(Of frmDBConnect)
        Return Sub(f)
                   f.txtFileName.Text = file
                   f.btnConnect.PerformClick()
               End Sub
    End Function

    ''' <summary>Chooses file in the start dialog, as main shows it.</summary>
    Sub ChooseFile(file As String)
        Using dialog As New frmDBConnect, driver As New Driver
            driver.Answer(Choose(file))
            dialog.ShowDialog()
            Assert.Equal(CInt(ErrorNumber.nonError), dialog.ErrorState)
        End Using
    End Sub

    Function Query(file As String, sql As String) As DataTable
        Dim db As New clsMDBControl With {.MDBFileName = file}
        Dim table As New DataTable
        db.MDBConnect()
        db.MDBExecute(sql, table)
        db.MDBDisConnect()
        Assert.Equal(CInt(ErrorNumber.nonError), db.ErrorState)
        Return table
    End Function

End Module
