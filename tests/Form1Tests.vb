' Each test drives a real Form1: shown, its buttons pressed with PerformClick, its controls read.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Tests set the current directory to the temp folder and still expect form_status.txt beside
    ''' the assembly. They only pass if the form finds that file through its own folder.
    ''' </summary>
    ReadOnly exeDir As String = Path.GetDirectoryName(GetType(Patch4Nico2AreX.Form1).Assembly.Location)
    ReadOnly statusFile As String = Path.Combine(exeDir, "form_status.txt")
    ''' <summary>
    ''' The GUID makes each test's folder unique. The Japanese text makes every path in the run
    ''' non-ASCII.
    ''' </summary>
    ReadOnly work As String = Path.Combine(Path.GetTempPath(), "p4n2a_テスト_" & Guid.NewGuid().ToString("N"))
    ReadOnly src As String = Path.Combine(work, "適用前")
    ReadOnly tgt1 As String = Path.Combine(work, "適用後1")
    ReadOnly tgt2 As String = Path.Combine(work, "適用後2")
    ReadOnly forms As New List(Of Patch4Nico2AreX.Form1)

    Shared ReadOnly sjis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test gets fresh source files. Their sizes are
    ''' the accepted minimums: the theory below fails with one byte less.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(src)
        Directory.CreateDirectory(tgt1)
        Directory.CreateDirectory(tgt2)
        WriteSized("_base.html", 15000)
        WriteSized("_play.html", 5000)
        WriteSized("filelist.php", 70000)
    End Sub

    ''' <summary>
    ''' The forms are disposed before the folders are deleted. Deleting the status file keeps fields
    ''' saved by one test from appearing in the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In forms
            f.Dispose()
        Next
        File.Delete(statusFile)
        Directory.Delete(work, True)
    End Sub

    Private Sub WriteSized(name As String, size As Integer)
        ' New Byte(size - 1) holds size zero bytes. For example, 15000 gives indices 0 to 14999.
        File.WriteAllBytes(Path.Combine(src, name), New Byte(size - 1) {})
    End Sub

    Private Function ShowForm() As Patch4Nico2AreX.Form1
        Dim f As New Patch4Nico2AreX.Form1
        forms.Add(f)
        f.Show()
        ' DoEvents lets the form's Shown handling run before a test reads or sets its controls.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Control
        ' Finds only direct children of the form by Name. It returns Nothing for a name that is
        ' not found.
        Return f.Controls(name)
    End Function

    Private Sub SetFields(f As Form, a1src As String, a1tgt As String, a2tgt As String, a2ip As String)
        Ctl(f, "TextBoxA1_src").Text = a1src
        Ctl(f, "TextBoxA1_tgt").Text = a1tgt
        Ctl(f, "TextBoxA2_tgt").Text = a2tgt
        Ctl(f, "TextBoxA2_IP").Text = a2ip
    End Sub

    Private Sub AssertFields(f As Form, a1src As String, a1tgt As String, a2tgt As String, a2ip As String)
        Assert.Equal(a1src, Ctl(f, "TextBoxA1_src").Text)
        Assert.Equal(a1tgt, Ctl(f, "TextBoxA1_tgt").Text)
        Assert.Equal(a2tgt, Ctl(f, "TextBoxA2_tgt").Text)
        Assert.Equal(a2ip, Ctl(f, "TextBoxA2_IP").Text)
    End Sub

    ' Presses the start button; a timer closes the modal message box that ends the run.
    Private Shared Sub PressStart(f As Form)
        ' PerformClick does not return while the closing message box runs its own modal loop. This
        ' Timer ticks on that loop every 200 ms and closes every open form except f.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick,
            Sub()
                For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If o IsNot f Then o.Close()
                Next
            End Sub
        closer.Start()
        Try
            CType(Ctl(f, "Button1"), Button).PerformClick()
        Finally
            ' Disposed in Finally so the timer cannot close forms that a later step shows.
            closer.Dispose()
        End Try
    End Sub

    ' Lets Timer1 (500 ms) copy the log into TextBoxLog.
    Private Shared Function LogLines(f As Form) As String()
        ' 1200 ms covers at least two 500 ms ticks. DoEvents lets Timer1 fire, and Sleep keeps the
        ' loop from spinning.
        Dim until = Date.Now.AddMilliseconds(1200)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return CType(Ctl(f, "TextBoxLog"), TextBox).Lines
    End Function

    Private Shared Function Names(folder As String) As String()
        ' Ordinal order makes the expected arrays independent of culture. "_" (0x5F) sorts before
        ' "d" (0x64), so "_a_…" names come before "download_vpp.php".
        Return Directory.GetFileSystemEntries(folder).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub Start_restores_fields_and_shows_version()
        ' The second key has a leading space, quotes and a space before "=". Restoring it checks
        ' that keys are trimmed of such characters.
        File.WriteAllText(statusFile, "TextBoxA1_src=" & src & vbCrLf & " ""TextBoxA1_tgt"" =" & tgt1 & vbCrLf &
                          "TextBoxA2_tgt=" & tgt2 & vbCrLf & "TextBoxA2_IP=127.0.0.1" & vbCrLf, sjis)
        Directory.SetCurrentDirectory(Path.GetTempPath())

        Dim f = ShowForm()

        AssertFields(f, src, tgt1, tgt2, "127.0.0.1")
        Assert.StartsWith("Patch4Nico2AreX", Ctl(f, "LabelVersion").Text)
    End Sub

    <Fact>
    Public Sub Close_saves_fields_for_next_start()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Dim f = ShowForm()
        SetFields(f, src, tgt1, tgt2, "127.0.0.1")
        f.Close()

        ' The saved format is key=value with no padding.
        Assert.Contains("TextBoxA1_tgt=" & tgt1, File.ReadAllText(statusFile, sjis))
        Dim g = ShowForm()
        AssertFields(g, src, tgt1, tgt2, "127.0.0.1")
    End Sub

    <Fact>
    Public Sub Patch_for_one_recorder_fills_first_target()
        Dim f = ShowForm()
        SetFields(f, src, tgt1, "", "")

        PressStart(f)

        Assert.Equal({"_a_base_calender.html", "_a_channel_order.php", "_a_channel_order.txt", "_a_config.txt", "_a_filelist.php",
                      "_a_genre_colorset.json", "_a_line03.gif", "download_vpp.php", "mb-emulator"}, Names(tgt1))
        Assert.Equal({"mb-emulator.php"}, Names(Path.Combine(tgt1, "mb-emulator")))
        ' Without a second target, the config still gets the ArecX6-2nd line, with an empty value.
        Assert.Equal(";ArecX6 2台目のIP" & vbCrLf & "ArecX6-2nd = " & vbCrLf, File.ReadAllText(Path.Combine(tgt1, "_a_config.txt"), Text.Encoding.UTF8))
        ' Walks four folders up from the test output folder to compare against the source tree's
        ' resource files byte for byte.
        Dim resources = Path.Combine(exeDir, "..", "..", "..", "..", "src", "Resources")
        Assert.Equal(File.ReadAllBytes(Path.Combine(resources, "_a_filelist.php")), File.ReadAllBytes(Path.Combine(tgt1, "_a_filelist.php")))
        Assert.Equal(File.ReadAllText(Path.Combine(resources, "_a_base_calender.html")), File.ReadAllText(Path.Combine(tgt1, "_a_base_calender.html")))
        ' An empty second-target field leaves that folder untouched.
        Assert.Empty(Names(tgt2))
        Assert.True(Ctl(f, "LabelA1_1").Visible)
        Assert.False(Ctl(f, "LabelA2_1").Visible)
        ' Index 0 is the newest log line.
        Assert.Contains("パッチ適用処理を完了しました", LogLines(f)(0))
    End Sub

    <Fact>
    Public Sub Patch_for_two_recorders_fills_second_target()
        Dim f = ShowForm()
        SetFields(f, src, tgt1, tgt2, "127.0.0.1")

        PressStart(f)

        Assert.Equal({"_b_filelist.php", "_b_query.php", "_b_recstat.html", "download_vpp.php", "mb-emulator"}, Names(tgt2))
        Assert.Equal({"mb-emulator.php"}, Names(Path.Combine(tgt2, "mb-emulator")))
        ' The second recorder's IP is written into the first target's config.
        Assert.Contains("ArecX6-2nd = 127.0.0.1" & vbCrLf, File.ReadAllText(Path.Combine(tgt1, "_a_config.txt")))
        Assert.True(Ctl(f, "LabelA2_1").Visible)
        Assert.Contains("パッチ適用処理を完了しました", LogLines(f)(0))
    End Sub

    <Fact>
    Public Sub Log_pane_shows_newest_message_first()
        Dim f = ShowForm()
        Dim version = Ctl(f, "LabelVersion").Text
        SetFields(f, "", "", "", "")

        PressStart(f)

        Dim lines = LogLines(f)
        Assert.Contains("パッチ適用処理は行われませんでした", lines(0))
        ' The version line logged at startup comes second, behind the newer result line, which
        ' confirms the newest-first order.
        Assert.EndsWith(" " & version, lines(1))
    End Sub

    <Theory>
    <InlineData("empty source field")>
    <InlineData("missing target folder")>
    <InlineData("missing _base.html")>
    <InlineData("small _base.html")>
    <InlineData("small _play.html")>
    <InlineData("missing filelist.php")>
    <InlineData("small filelist.php")>
    <InlineData("same target twice")>
    <InlineData("missing second target folder")>
    <InlineData("IP not numbers")>
    <InlineData("IP with three parts")>
    Public Sub Checks_stop_the_patch(failure As String)
        Dim f = ShowForm()
        ' All fields start valid, and each case breaks exactly one input.
        Dim a1src = src, a1tgt = tgt1, a2tgt = tgt2, ip = "127.0.0.1"
        Select Case failure
            Case "empty source field" : a1src = ""
            Case "missing target folder" : a1tgt = Path.Combine(work, "none")
            Case "missing _base.html" : File.Delete(Path.Combine(src, "_base.html"))
            ' One byte under the constructor's sizes, so 15000 passes and 14999 fails.
            Case "small _base.html" : WriteSized("_base.html", 14999)
            Case "small _play.html" : WriteSized("_play.html", 4999)
            Case "missing filelist.php" : File.Delete(Path.Combine(src, "filelist.php"))
            Case "small filelist.php" : WriteSized("filelist.php", 69999)
            Case "same target twice" : a2tgt = tgt1
            Case "missing second target folder" : a2tgt = Path.Combine(work, "none")
            Case "IP not numbers" : ip = "127.0.0.x"
            Case "IP with three parts" : ip = "127.0.0"
        End Select
        SetFields(f, a1src, a1tgt, a2tgt, ip)

        PressStart(f)

        ' All checks finish before anything is written. Neither target gets files, and the missing
        ' folder is not created.
        Assert.Empty(Names(tgt1))
        Assert.Empty(Names(tgt2))
        Assert.False(Directory.Exists(Path.Combine(work, "none")))
        Assert.Contains("パッチ適用処理は行われませんでした", LogLines(f)(0))
    End Sub

    <Fact>
    Public Sub Path_and_text_helpers()
        Dim f = ShowForm()
        ' Leading ".\" segments resolve against the executable's folder. Absolute paths and
        ' whitespace come back unchanged.
        Assert.Equal(Path.Combine(exeDir, "sub", "www"), f.path_s2z(".\.\sub\www"))
        Assert.Equal("C:\data\www", f.path_s2z("C:\data\www"))
        Assert.Equal(" ", f.path_s2z(" "))
        ' trim8 removes spaces, quotes, tabs and line breaks even between letters. For example, "
        ' "a<tab>b" " becomes "ab".
        Assert.Equal("ab", f.trim8(" ""a" & vbTab & "b"" "))
        Assert.Equal("ab", f.trim8("a" & vbCrLf & "b"))
    End Sub
End Class
