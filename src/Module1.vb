''' <summary>
''' Provides shared helpers for the program: a timestamped log held as one string with the newest
''' entry first, and file and folder helpers. Every path goes through GetFullPath, so relative names
''' resolve against the current directory. F_set_ppath4program makes the executable's folder that
''' directory. Existence checks return 1 or 0 instead of a Boolean.
''' </summary>
Module Module1

    Public version As String = "Patch4Nico2AreX ver1.00"

    'ログ（新しい行が先頭）
    Public log1 As String = ""
    Public log1_shown As String = ""
    Public log_size As Integer = 30000

    'Form1_Shownで1になる
    Public start_ok As Integer = 0

    Public Sub log1write(s As String)
        ' Prepends, so calls A then B give "time B" on the first line and "time A" on the second.
        ' Each call copies the whole existing log.
        log1 = Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & s & vbCrLf & log1
    End Sub

    '.exeのあるフォルダをカレントフォルダにする
    Public Sub F_set_ppath4program()
        System.IO.Directory.SetCurrentDirectory(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location))
    End Sub

    'ファイルが無い場合はNothing
    Public Function file2line(file As String, enc As String) As String()
        ' Any result of 0 or less counts as missing, so callers get Nothing instead of an
        ' exception.
        If file_exist(file) <= 0 Then
            Return Nothing
        End If
        Return System.IO.File.ReadAllLines(System.IO.Path.GetFullPath(file), System.Text.Encoding.GetEncoding(enc))
    End Function

    'overwrite=1で新規作成（上書き）
    Public Sub str2file(file As String, s As String, enc As String, overwrite As Integer)
        ' The append flag is overwrite <> 1. Any value other than 1 appends, and the file is
        ' created if it is absent.
        Using sw As New System.IO.StreamWriter(System.IO.Path.GetFullPath(file), overwrite <> 1, System.Text.Encoding.GetEncoding(enc))
            sw.Write(s)
        End Using
    End Sub

    '相対パスは絶対パスにしてから調べる（存在すれば1）
    Public Function folder_exist(path As String) As Integer
        If System.IO.Directory.Exists(System.IO.Path.GetFullPath(path)) Then
            Return 1
        End If
        Return 0
    End Function

    Public Function file_exist(path As String) As Integer
        If System.IO.File.Exists(System.IO.Path.GetFullPath(path)) Then
            Return 1
        End If
        Return 0
    End Function

    Public Function F_get_fileSize(path As String) As Long
        ' FileInfo.Length throws if the file does not exist. Callers should check file_exist
        ' first.
        Return New System.IO.FileInfo(System.IO.Path.GetFullPath(path)).Length
    End Function

End Module
