' Drives the program's own Form1 and RegisterForm default instances, as My.Application joins them.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Path.GetTempFileName creates an empty file, and xUnit builds a new instance for each test,
    ''' so every test gets its own content file, which Dispose deletes.
    ''' </summary>
    Private ReadOnly content As String = Path.GetTempFileName()

    ' Settings are saved under a new folder for each run, so that the run starts as a new install.
    Shared Sub New()
        ' Directory.CreateDirectory returns the new folder's DirectoryInfo, so its FullName goes
        ' straight into the variable before any test reads or saves settings.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
    End Sub

    ' Shows Form1 with the given content path saved, so that Form1_Load runs.
    Private Shared Function Start(path As String) As Form1
        Settings.pathc = path
        ' Show creates the default instance if it is Nothing, and Dispose clears it, so each test
        ' gets a fresh Form1.
        Forms.Form1.Show()
        Return Forms.Form1
    End Function

    ' Runs one of Form1's private event handlers, as its control or timer would.
    Private Shared Sub Raise(form As Form1, handler As String, Optional e As EventArgs = Nothing)
        ' The handler is found by its exact name among non-public instance methods and called with
        ' the form as sender; handlers that take MouseEventArgs need e passed in.
        GetType(Form1).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form, If(e, EventArgs.Empty)})
    End Sub

    Private Shared Function Entries(form As Form1) As String()
        Return form.ListBox1.Items.Cast(Of String)().ToArray()
    End Function

    ' Runs an action that opens a modal dialog, which a timer inside its loop closes unanswered.
    Private Shared Sub CloseDialogDuring(action As Action)
        Dim answer As New Timer With {.Interval = 200}
        ' A WinForms timer ticks inside the dialog's own message loop, so this runs while action
        ' is still blocked; Last picks the most recently opened modal form.
        AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Modal).Close()
        answer.Start()
        action()
        answer.Stop()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a My.Forms default instance to Nothing disposes that form, so no handler or
        ' timer carries over into the next test.
        Forms.Form1 = Nothing
        Forms.RegisterForm = Nothing
        File.Delete(content)
    End Sub

    <Fact>
    Public Sub StartBringsBackSavedSettingsAndContent()
        File.WriteAllLines(content, {"one", "two"})
        Settings.pathc = content
        Settings.datimerinterval = 60000
        Settings.datimetoshowball = 10000
        Settings.openwebsites = False
        Settings.Save()
        ' Reload reads the values back from disk, as a restart would, so the overridden Save has
        ' to have written each of them.
        Settings.Reload()
        Dim form = Forms.Form1
        form.Show()
        ' registered is never set here, so "no" shows that its default was saved whole rather than
        ' as an empty value.
        Assert.Equal("no", Settings.registered)
        Assert.Equal(60000, form.Timer1.Interval)
        Assert.Equal("10000", form.ComboBox2.Text)
        Assert.False(form.CheckBox1.Checked)
        Assert.Equal(content, form.TextBox1.Text)
        Assert.Equal({"one", "two"}, Entries(form))
    End Sub

    <Fact>
    Public Sub TypedPathLoadsEveryLineKeepingBlankOnes()
        Dim form = Start("")
        ' This mixes CRLF and bare LF endings, and the expected four entries show that a loaded
        ' file splits on both and keeps the blank line.
        File.WriteAllText(content, "one" & vbCrLf & vbCrLf & "two" & vbLf & "three")
        form.TextBox1.Text = content
        Assert.Equal({"one", "", "two", "three"}, Entries(form))
        Assert.Equal(content, Settings.pathc)
    End Sub

    <Fact>
    Public Sub WebAddressIsDownloadedAndSplitOnCrLf()
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when the
        ' address is built.
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Threading.Tasks.Task.Run(
            Sub()
                Using client = server.AcceptTcpClient(), stream = client.GetStream()
                    Dim request As New StreamReader(stream)
                    ' Reads request lines up to the blank line that ends the headers; the reply is
                    ' only sent after that.
                    Do While request.ReadLine() <> ""
                    Loop
                    Dim body = "one" & vbCrLf & vbCrLf & "two" & vbLf & "still two" & vbCrLf
                    ' The body is ASCII, so its character count equals the byte count that
                    ' Content-Length needs.
                    Dim reply = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf & body)
                    stream.Write(reply, 0, reply.Length)
                End Using
            End Sub)
        Dim form = Start("")
        form.TextBox1.Text = "http://127.0.0.1:" & CType(server.LocalEndpoint, Net.IPEndPoint).Port & "/chunks.txt"
        server.Stop()
        ' The body splits on CRLF only, so "one", "", "two" & vbLf & "still two" and "" come out,
        ' and the expected list shows that empty pieces are dropped.
        Assert.Equal({"one", "two" & vbLf & "still two"}, Entries(form))
    End Sub

    <Fact>
    Public Sub CancelledBrowseKeepsLoadedContentAndPath()
        File.WriteAllLines(content, {"one"})
        Dim form = Start(content)
        ' Closing the file dialog unanswered counts as a cancel.
        CloseDialogDuring(AddressOf form.Button1.PerformClick)
        Assert.Equal(content, Settings.pathc)
        Assert.Equal({"one"}, Entries(form))
    End Sub

    <Fact>
    Public Sub TimerShowsNextEntryAndWrapsAfterLast()
        File.WriteAllLines(content, {"one", "two"})
        Dim form = Start(content)
        Dim shown As New List(Of String)
        For tick = 1 To 3
            Raise(form, "Timer1_Tick")
            shown.Add(form.NotifyIcon1.BalloonTipText)
        Next
        ' With two entries, the third tick wraps back to index 0.
        Assert.Equal({"one", "two", "one"}, shown)
    End Sub

    <Fact>
    Public Sub TimerReloadsRewrittenContentFile()
        File.WriteAllLines(content, {"old"})
        Dim form = Start(content)
        Raise(form, "Timer1_Tick")
        File.WriteAllLines(content, {"new", "newer"})
        ' The write time is moved a minute ahead so that it surely differs from the time seen at
        ' the first tick.
        File.SetLastWriteTime(content, Date.Now.AddMinutes(1))
        Raise(form, "Timer1_Tick")
        Assert.Equal({"new", "newer"}, Entries(form))
    End Sub

    <Fact>
    Public Sub PreviousNextAndDoubleClickStepFromShownEntryAndWrap()
        File.WriteAllLines(content, {"one", "two", "three"})
        Dim form = Start(content)
        Dim shown As New List(Of String)
        For Each stepping In New Action() {Sub() Raise(form, "Timer1_Tick"), AddressOf form.Button4.PerformClick, AddressOf form.Button2.PerformClick,
                                            AddressOf form.Button2.PerformClick, AddressOf form.Button2.PerformClick,
                                            AddressOf form.Button4.PerformClick, AddressOf form.Button4.PerformClick,
                                            Sub() Raise(form, "NotifyIcon1_MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))}
            stepping()
            shown.Add(form.NotifyIcon1.BalloonTipText)
        Next
        ' Tick gives one, next gives two, previous gives one, then three (wrapped), then two, then
        ' next gives three and one (wrapped), and the double-click steps forward to two.
        Assert.Equal({"one", "two", "one", "three", "two", "three", "one", "two"}, shown)
    End Sub

    <Fact>
    Public Sub PreviousOnEmptyListLeavesTimerOnFirstEntry()
        Dim form = Start("")
        form.Button2.PerformClick()
        File.WriteAllLines(content, {"one", "two"})
        form.TextBox1.Text = content
        Raise(form, "Timer1_Tick")
        ' A previous click on an empty list must not leave an index that skips the first entry
        ' once content arrives.
        Assert.Equal("one", form.NotifyIcon1.BalloonTipText)
    End Sub

    <Fact>
    Public Sub PicksSetTimerIntervalAndShowTime()
        Dim form = Start("")
        form.ComboBox1.SelectedItem = "5000"
        form.ComboBox2.SelectedItem = "10000"
        Assert.Equal(5000, form.Timer1.Interval)
        Assert.Equal(5000, Settings.datimerinterval)
        Assert.Equal(10000, Settings.datimetoshowball)
    End Sub

    <Fact>
    Public Sub FirstStartRecordsMonthAndShowsRegisterFormThatCloses()
        Settings.installmonth = 0
        Dim form = Start("")
        Dim register = Forms.RegisterForm
        Assert.Equal(Date.Now.Month, Settings.installmonth)
        Assert.True(register.Visible)
        Assert.True(form.Button5.Visible)
        register.Close()
        Assert.False(register.Visible)
    End Sub

    <Fact>
    Public Sub OutsideInstallMonthWrongNumberAndCloseLeaveCopyUnregistered()
        ' Gives the month after the current one, wrapping at the end of the year: 12 Mod 12 + 1 =
        ' 1, and 6 Mod 12 + 1 = 7.
        Settings.installmonth = Date.Now.Month Mod 12 + 1
        Start("")
        Dim register = Forms.RegisterForm
        register.TextBox1.Text = "000-000-000-AAA"
        CloseDialogDuring(AddressOf register.Button1.PerformClick)
        register.Close()
        Assert.Equal("no", Settings.registered)
        ' Close leaves the register form showing while the copy is unregistered.
        Assert.True(register.Visible)
    End Sub
End Class
