' Checks the source and target folders and the optional IP address entered on the form, then
' writes the embedded resource files and copies data files from ArecX6_add_data\A1 (and \A2 for a
' second machine) into one or two target folders, ending with an _a_config.txt that records the
' second machine's IP. The four text boxes are restored from form_status.txt at Load and saved
' back at closing, but the save only happens once Shown has set start_ok to 1. Messages collect in
' log1, and Timer1 copies that text into TextBoxLog whenever it has changed since the last tick.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' F_set_ppath4program runs before the relative file name is read. Each Shift_JIS line is a
    ''' key=value pair; lines with no '=' and unknown keys are ignored, and a Nothing result from
    ''' file2line skips the restore completely.
    ''' </summary>
    Sub F_window_set()
        F_set_ppath4program()

        Dim s() As String = file2line("form_status.txt", "shift_jis")

        If IsNothing(s) = False Then
            For i = 0 To s.Length - 1
                ' The limit of 2 splits only at the first '=', so a value such as "a=b" stays
                ' whole. The key goes through trim8, but the value is used exactly as stored.
                Dim key_value() As String = s(i).Split({"="c}, 2)
                If key_value.Length = 2 Then
                    Dim key As String = trim8(key_value(0))
                    Select Case key
                        Case "TextBoxA1_src"
                            TextBoxA1_src.Text = key_value(1)
                        Case "TextBoxA1_tgt"
                            TextBoxA1_tgt.Text = key_value(1)
                        Case "TextBoxA2_tgt"
                            TextBoxA2_tgt.Text = key_value(1)
                        Case "TextBoxA2_IP"
                            TextBoxA2_IP.Text = key_value(1)
                    End Select
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes the same key=value lines, joined with CRLF, that F_window_set parses, so the key
    ''' names in the two methods must stay identical.
    ''' </summary>
    Private Sub save_form_status()
        Dim s As String = ""
        s += "TextBoxA1_src=" & TextBoxA1_src.Text & vbCrLf
        s += "TextBoxA1_tgt=" & TextBoxA1_tgt.Text & vbCrLf
        s += "TextBoxA2_tgt=" & TextBoxA2_tgt.Text & vbCrLf
        s += "TextBoxA2_IP=" & TextBoxA2_IP.Text & vbCrLf

        str2file("form_status.txt", s, "shift_jis", 1)

    End Sub

    ''' <summary>
    ''' Each failing check overwrites error1, so only the last failure in this order is reported.
    ''' The patch runs only when no validation check has failed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim error1 As String = ""

        '1台目の必須項目をチェック
        If TextBoxA1_src.Text.ToString.Length = 0 Then
            error1 = "【エラー】1台目の適用前wwwフォルダを記入してください"
        ElseIf folder_exist(TextBoxA1_src.Text.ToString) <= 0 Then
            error1 = "【エラー】1台目の適用前wwwフォルダが存在していません"
        End If
        If TextBoxA1_tgt.Text.ToString.Length = 0 Then
            error1 = "【エラー】1台目の適用後wwwフォルダを記入してください"
        ElseIf folder_exist(TextBoxA1_tgt.Text.ToString) <= 0 Then
            error1 = "【エラー】1台目の適用後wwwフォルダが存在していません"
        End If

        ' This is only a warning: a second target folder without an IP is skipped, and validation
        ' still passes.
        If TextBoxA2_IP.Text.Length = 0 And TextBoxA2_tgt.Text.ToString.Length > 0 Then
            log1write("【警告】2台目のIPアドレスが未記入なので2台目のファイル作成は行いません")
        End If

        '2台目項目は2台目のIPアドレスがある場合のみチェック
        If TextBoxA2_IP.Text.Length > 0 Then
            '2台目の適用前wwwフォルダは不要なのでチェックしない

            If TextBoxA2_tgt.Text.ToString.Length = 0 Then
                error1 = "【エラー】2台目の適用後wwwフォルダを記入してください"
            ElseIf folder_exist(TextBoxA2_tgt.Text.ToString) <= 0 Then
                error1 = "【エラー】2台目の適用後wwwフォルダが存在していません"
            End If
        End If

        '1台目と2台目がかぶっていないかチェック
        If TextBoxA1_tgt.Text.ToString.Length > 0 And TextBoxA1_tgt.Text.ToString = TextBoxA2_tgt.Text.ToString Then
            error1 = "【エラー】1台目と2台目の適用後wwwフォルダは別にしてください"
        End If

        '1台目wwwファイルの存在チェック
        If file_exist(TextBoxA1_src.Text.ToString & "\_base.html") <= 0 Then
            error1 = "【エラー】_base.htmlが見つかりません"
        ElseIf F_get_fileSize(TextBoxA1_src.Text.ToString & "\_base.html") < 15000 Then
            error1 = "【エラー】正しい_base.htmlを設置してください"
        End If
        If file_exist(TextBoxA1_src.Text.ToString & "\_play.html") <= 0 Then
            error1 = "【エラー】_play.htmlが見つかりません"
        ElseIf F_get_fileSize(TextBoxA1_src.Text.ToString & "\_play.html") < 5000 Then
            error1 = "【エラー】正しい_play.htmlを設置してください"
        End If
        If file_exist(TextBoxA1_src.Text.ToString & "\filelist.php") <= 0 Then
            error1 = "【エラー】filelist.phpが見つかりません"
        ElseIf F_get_fileSize(TextBoxA1_src.Text.ToString & "\filelist.php") < 70000 Then
            error1 = "【エラー】正しいfilelist.phpを設置してください"
        End If

        'IPアドレスのチェック
        Dim ipaddress_a2 As String = Trim(TextBoxA2_IP.Text.ToString())
        If ipaddress_a2.Length > 0 Then
            Dim ip_parts() As String = ipaddress_a2.Split(".")
            If ip_parts.Length = 4 AndAlso IsNumeric(ip_parts(0)) AndAlso IsNumeric(ip_parts(1)) AndAlso IsNumeric(ip_parts(2)) AndAlso IsNumeric(ip_parts(3)) Then
                '数値の場合。新たなチェックはなし
            Else
                error1 = "【エラー】有効なIPアドレスではありません"
                ipaddress_a2 = ""
            End If
        End If


        'すべて問題がなければパッチ適用処理へ
        If error1.Length = 0 Then
            'パッチ処理用ファイル読み込み
            Dim a_base_calender_html As String = My.Resources._a_base_calender
            Dim a_filelist_php() As Byte = My.Resources._a_filelist
            Dim b_recstat_html As String = My.Resources._b_recstat
            Dim b_query_php() As Byte = My.Resources._b_query
            Dim b_filelist_php() As Byte = My.Resources._b_filelist

            Dim tgt_folder_a1 As String = Trim(TextBoxA1_tgt.Text.ToString)
            Dim tgt_folder_a2 As String = Trim(TextBoxA2_tgt.Text.ToString)

            '_a_base_calender.htmlの作成
            str2file(tgt_folder_a1 & "\_a_base_calender.html", a_base_calender_html, "UTF-8", 1)

            '_a_filelist.phpの作成
            WriteAllBytes(tgt_folder_a1 & "\_a_filelist.php", a_filelist_php)

            ' Everything for the second machine runs only when both the trimmed IP and the trimmed
            ' second target folder are non-empty. The same condition guards each later
            ' second-machine step.
            If ipaddress_a2.Length > 0 And tgt_folder_a2.Length > 0 Then
                '_b_recstat.htmlの作成
                str2file(tgt_folder_a2 & "\_b_recstat.html", b_recstat_html, "UTF-8", 1)
                WriteAllBytes(tgt_folder_a2 & "\_b_query.php", b_query_php)
                WriteAllBytes(tgt_folder_a2 & "\_b_filelist.php", b_filelist_php)
            End If

            '1台目へのデータファイル大量コピー
            If folder_exist("ArecX6_add_data\A1") = 1 Then
                Dim di As System.IO.DirectoryInfo =
                    New System.IO.DirectoryInfo("ArecX6_add_data\A1")
                'フォルダ直下を検索（サブフォルダは検索しない）
                Dim fis2 As System.IO.FileInfo() =
                    di.GetFiles("*", System.IO.SearchOption.TopDirectoryOnly)

                '1つずつスキャン
                For Each fi As System.IO.FileInfo In fis2
                    System.IO.File.Copy(fi.FullName, tgt_folder_a1 & "\" & fi.Name, True)
                Next fi
            Else
                log1write("【エラー】ArecX6_add_data\A1フォルダが見つかりません")
                error1 = error1 + "【エラー】ArecX6_add_data\A1フォルダが見つかりません。" & vbCrLf
            End If

            '2台目へのデータファイル大量コピー
            If ipaddress_a2.Length > 0 And tgt_folder_a2.Length > 0 Then
                If folder_exist("ArecX6_add_data\A2") = 1 Then
                    Dim di As System.IO.DirectoryInfo =
                    New System.IO.DirectoryInfo("ArecX6_add_data\A2")
                    'フォルダ直下を検索（サブフォルダは検索しない）
                    Dim fis2 As System.IO.FileInfo() =
                    di.GetFiles("*", System.IO.SearchOption.TopDirectoryOnly)

                    '1つずつスキャン
                    For Each fi As System.IO.FileInfo In fis2
                        System.IO.File.Copy(fi.FullName, tgt_folder_a2 & "\" & fi.Name, True)
                    Next fi
                Else
                    log1write("【エラー】ArecX6_add_data\A2フォルダが見つかりません")
                    error1 = error1 + "【エラー】ArecX6_add_data\A2フォルダが見つかりません。" & vbCrLf
                End If
            End If

            '1台目_mb-emulatorフォルダ作成+データ作成
            If folder_exist(tgt_folder_a1 & "\mb-emulator") <= 0 Then
                System.IO.Directory.CreateDirectory(tgt_folder_a1 & "\mb-emulator")
            End If
            If folder_exist("ArecX6_add_data\A1\mb-emulator") = 1 Then
                Dim di As System.IO.DirectoryInfo =
                    New System.IO.DirectoryInfo("ArecX6_add_data\A1\mb-emulator")
                'フォルダ直下を検索（サブフォルダは検索しない）
                Dim fis2 As System.IO.FileInfo() =
                    di.GetFiles("*", System.IO.SearchOption.TopDirectoryOnly)

                '1つずつスキャン
                For Each fi As System.IO.FileInfo In fis2
                    System.IO.File.Copy(fi.FullName, tgt_folder_a1 & "\mb-emulator\" & fi.Name, True)
                Next fi
            End If

            '2台目_mb-emulatorフォルダ作成+データ作成
            If ipaddress_a2.Length > 0 And tgt_folder_a2.Length > 0 Then
                If folder_exist(tgt_folder_a2 & "\mb-emulator") <= 0 Then
                    System.IO.Directory.CreateDirectory(tgt_folder_a2 & "\mb-emulator")
                End If
                If folder_exist("ArecX6_add_data\A2\mb-emulator") = 1 Then
                    Dim di As System.IO.DirectoryInfo =
                    New System.IO.DirectoryInfo("ArecX6_add_data\A2\mb-emulator")
                    'フォルダ直下を検索（サブフォルダは検索しない）
                    Dim fis2 As System.IO.FileInfo() =
                    di.GetFiles("*", System.IO.SearchOption.TopDirectoryOnly)

                    '1つずつスキャン
                    For Each fi As System.IO.FileInfo In fis2
                        System.IO.File.Copy(fi.FullName, tgt_folder_a2 & "\mb-emulator\" & fi.Name, True)
                    Next fi
                End If
            End If

            '1台目_a_config.txt作成
            Dim config1 As String = ";ArecX6 2台目のIP" & vbCrLf & "ArecX6-2nd = " & vbCrLf
            If ipaddress_a2.Length > 0 Then
                config1 = ";ArecX6 2台目のIP" & vbCrLf & "ArecX6-2nd = " & TextBoxA2_IP.Text.ToString() & vbCrLf
            End If
            str2file(tgt_folder_a1 & "\_a_config.txt", config1, "UTF-8", 1)

            ' The labels are shown once processing reaches here, whether or not the copy stage
            ' recorded errors.
            LabelA1_1.Visible = True
            LabelA1_2.Visible = True
            If ipaddress_a2.Length > 0 And tgt_folder_a2.Length > 0 Then
                LabelA2_1.Visible = True
                LabelA2_2.Visible = True
            End If

            ' error1 can only be non-empty here through the missing-folder messages from the copy
            ' stage, which turns the result into the "incomplete" message.
            If error1.Length = 0 Then
                log1write("パッチ適用処理を完了しました")
                MsgBox("パッチ適用処理を完了しました")
            Else
                log1write("パッチ適用処理は不完全です")
                MsgBox("パッチ適用処理は不完全です。" & vbCrLf & error1)
            End If
        Else
            log1write("パッチ適用処理は行われませんでした")
            MsgBox(error1)
        End If
    End Sub

    ''' <summary>
    ''' The version is logged and displayed before the saved text box values are restored.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        log1write(version)
        LabelVersion.Text = version

        F_window_set()
    End Sub

    ''' <summary>
    ''' start_ok becomes 1 only once the form has been shown, so closing before that point does not
    ''' overwrite form_status.txt.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        start_ok = 1
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Comparing against log1_shown skips reassigning the text box when nothing changed. Truncation
    ''' keeps the first log_size characters of log1 itself, not only the displayed copy.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If log1 <> log1_shown Then
            If log1.Length > log_size Then
                log1 = log1.Substring(0, log_size)
            End If
            log1_shown = log1
            TextBoxLog.Text = log1
        End If

    End Sub

    ''' <summary>
    ''' Returns the chosen path, or Nothing when the dialog is cancelled, because the result is
    ''' typed Object. An empty start path falls back to C:\.
    ''' </summary>
    Private Function F_get_folder(s As String)
        Dim folder1 As Object = Nothing

        With FolderBrowserDialog1
            'ダイアログの説明を設定する
            .Description = "フォルダを指定してください。"

            'ルートフォルダを指定する
            'デフォルトでDesktop
            .RootFolder = System.Environment.SpecialFolder.Desktop

            '最初に選択するフォルダを指定する
            'RootFolder以下にあるフォルダである必要がある
            If s.Length = 0 Then
                s = "C:\"
            End If
            .SelectedPath = s
            .ShowNewFolderButton = True
            'ダイアログを表示する
            If .ShowDialog(Me) = DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたフォルダを返す
                folder1 = .SelectedPath
            End If
        End With
        Return folder1

    End Function

    ''' <summary>
    ''' A path is returned as-is when it has ':' after the first character, starts with "\\", or is
    ''' blank after trim8. Any other path is resolved against the executable's folder, and the
    ''' method logs and returns "" if the conversion throws.
    ''' </summary>
    Public Function path_s2z(path As String) As String
        Dim zpath As String

        If path.IndexOf(":") > 0 Or path.IndexOf("\\") = 0 Or trim8(path).Length = 0 Then
            '絶対パスの場合（.exeのあるフォルダ以下を含まない）
            zpath = path
            Return zpath
        End If

        '相対パスの場合
        Dim AppPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        AppPath = AppPath & "\"

        Try
            ' Leading ".\" prefixes are stripped repeatedly. A path shorter than two characters
            ' makes Substring(0, 2) throw, and the outer Try uses that to end the loop, so ".\"
            ' becomes "" and stops.
            While path.Substring(0, 2) = ".\"
                Try
                    path = path.Substring(2)
                Catch ex As Exception
                    path = ""
                End Try
            End While
        Catch ex As Exception
        End Try

        Try
            Dim rpath As String = path
            ' A '%' would be read by Uri as the start of an escape, so it is encoded as %25 before
            ' resolving and restored afterwards. For example, with the exe in C:\app, "data\www"
            ' gives C:\app\data\www and "..\x" gives C:\x.
            AppPath = AppPath.Replace("%", "%25")
            rpath = rpath.Replace("%", "%25")
            Dim NowUri = New System.Uri(AppPath)
            Dim FileUri = New System.Uri(NowUri, rpath)
            zpath = FileUri.LocalPath.Replace("%25", "%")

        Catch ex As Exception
            log1write("【エラー】相対→絶対パス変換エラー。" & ex.Message)
            zpath = ""

        End Try

        Return zpath
    End Function
    ''' <summary>
    ''' Removes tabs, CRLF pairs and double quotes anywhere in the string, and trims spaces both
    ''' before and after. For example, " "abc" " becomes abc.
    ''' </summary>
    Public Function trim8(s As String) As String
        s = Trim(s)
        s = s.Replace(vbTab, "").Replace(vbCrLf, "").Replace("""", "")
        s = Trim(s)
        Return s
    End Function

    ''' <summary>
    ''' The dialog opens at the resolved current value. On cancel folder1 is Nothing, so .Length
    ''' throws and is caught, which leaves the text box unchanged.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim folder1 As String = F_get_folder(path_s2z(TextBoxA1_src.Text.ToString))
        Try
            If folder1.Length > 0 Then
                TextBoxA1_src.Text = folder1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Same cancel handling as Button2, applied to the first target folder.
        Dim folder1 As String = F_get_folder(path_s2z(TextBoxA1_tgt.Text.ToString))
        Try
            If folder1.Length > 0 Then
                TextBoxA1_tgt.Text = folder1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        ' Same cancel handling as Button2, applied to the second target folder.
        Dim folder1 As String = F_get_folder(path_s2z(TextBoxA2_tgt.Text.ToString))
        Try
            If folder1.Length > 0 Then
                TextBoxA2_tgt.Text = folder1
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The path is passed to the shell, which opens a folder in its default viewer. Failures such
    ''' as an empty or missing path are swallowed silently.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            System.Diagnostics.Process.Start(TextBoxA1_src.Text.ToString)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            System.Diagnostics.Process.Start(TextBoxA1_tgt.Text.ToString)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            System.Diagnostics.Process.Start(TextBoxA2_tgt.Text.ToString)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the text box values only after Shown has run (start_ok = 1).
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If start_ok = 1 Then
            save_form_status()
        End If

    End Sub
End Class
