<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBoxA1_src = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxA1_tgt = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxA2_IP = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxA2_tgt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabelA1_1 = New System.Windows.Forms.Label()
        Me.LabelA1_2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelA2_2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelA2_1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBoxLog = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(28, 423)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 42)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "パッチ処理スタート"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBoxA1_src
        '
        Me.TextBoxA1_src.Location = New System.Drawing.Point(132, 142)
        Me.TextBoxA1_src.Name = "TextBoxA1_src"
        Me.TextBoxA1_src.Size = New System.Drawing.Size(495, 19)
        Me.TextBoxA1_src.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(130, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(457, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "_base.html , _play.html , filelist.php 3つのファイルを↑のフォルダにコピーしてください"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "適用前wwwフォルダ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "適用後wwwフォルダ"
        '
        'TextBoxA1_tgt
        '
        Me.TextBoxA1_tgt.Location = New System.Drawing.Point(132, 189)
        Me.TextBoxA1_tgt.Name = "TextBoxA1_tgt"
        Me.TextBoxA1_tgt.Size = New System.Drawing.Size(495, 19)
        Me.TextBoxA1_tgt.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(633, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "参照"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(633, 187)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 23)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "参照"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 298)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "2台目ArecX6のIP"
        '
        'TextBoxA2_IP
        '
        Me.TextBoxA2_IP.Location = New System.Drawing.Point(132, 295)
        Me.TextBoxA2_IP.Name = "TextBoxA2_IP"
        Me.TextBoxA2_IP.Size = New System.Drawing.Size(125, 19)
        Me.TextBoxA2_IP.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(263, 298)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(424, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "1台で運用中の場合は記入不要です。　　※1台目の_a_config.txtの内容が修正されます"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "ArecX6 1台目"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 271)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "ArecX6 2台目"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(633, 318)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(51, 23)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "参照"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 323)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "適用後wwwフォルダ"
        '
        'TextBoxA2_tgt
        '
        Me.TextBoxA2_tgt.Location = New System.Drawing.Point(132, 320)
        Me.TextBoxA2_tgt.Name = "TextBoxA2_tgt"
        Me.TextBoxA2_tgt.Size = New System.Drawing.Size(495, 19)
        Me.TextBoxA2_tgt.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(25, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(928, 15)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "1台目のArecX6の /opt/vista/tuner/www から _base.html , _play.html , filelist.php 計３つのフ" &
    "ァイルを1台目の適用前wwwフォルダへダウンロードしてください"
        '
        'LabelA1_1
        '
        Me.LabelA1_1.AutoSize = True
        Me.LabelA1_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelA1_1.ForeColor = System.Drawing.Color.Red
        Me.LabelA1_1.Location = New System.Drawing.Point(69, 223)
        Me.LabelA1_1.Name = "LabelA1_1"
        Me.LabelA1_1.Size = New System.Drawing.Size(733, 12)
        Me.LabelA1_1.TabIndex = 21
        Me.LabelA1_1.Text = "※適用後、WinSCPを使って適用後wwwフォルダから右記ファイルを1台目のArecX6（/opt/vista/tun" &
    "er/www）にアップロードしてください →"
        Me.LabelA1_1.Visible = False
        '
        'LabelA1_2
        '
        Me.LabelA1_2.AutoSize = True
        Me.LabelA1_2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelA1_2.Location = New System.Drawing.Point(808, 144)
        Me.LabelA1_2.Name = "LabelA1_2"
        Me.LabelA1_2.Size = New System.Drawing.Size(147, 135)
        Me.LabelA1_2.TabIndex = 23
        Me.LabelA1_2.Text = "mb-emulator（フォルダ）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_base_calender.html" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_channel_order.php" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_channel_order.txt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_config.txt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_filelist.php" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_genre_colorset.json" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_a_line03.gif" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "download_vpp.php"
        Me.LabelA1_2.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(340, 12)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "準備　ArecX6から必要ファイルをWinSCPを使用してダウンロード"
        '
        'LabelA2_2
        '
        Me.LabelA2_2.AutoSize = True
        Me.LabelA2_2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelA2_2.Location = New System.Drawing.Point(808, 323)
        Me.LabelA2_2.Name = "LabelA2_2"
        Me.LabelA2_2.Size = New System.Drawing.Size(147, 75)
        Me.LabelA2_2.TabIndex = 26
        Me.LabelA2_2.Text = "mb-emulator（フォルダ）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_b_filelist.php" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_b_query.php" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "_b_recstat.html" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "download_vpp.php"
        Me.LabelA2_2.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(41, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(308, 12)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "※ArecX6のファームウェアのバージョンが3.03であることが必要です"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Location = New System.Drawing.Point(30, 482)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(42, 12)
        Me.LabelVersion.TabIndex = 28
        Me.LabelVersion.Text = "version"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(25, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(769, 15)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "適当な場所にフォルダを作成しておいてください。1台目（適用前wwwフォルダ、適用後www" &
    "フォルダ）　2台目（適用後wwwフォルダ）"
        '
        'LabelA2_1
        '
        Me.LabelA2_1.AutoSize = True
        Me.LabelA2_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelA2_1.ForeColor = System.Drawing.Color.Red
        Me.LabelA2_1.Location = New System.Drawing.Point(69, 354)
        Me.LabelA2_1.Name = "LabelA2_1"
        Me.LabelA2_1.Size = New System.Drawing.Size(733, 12)
        Me.LabelA2_1.TabIndex = 30
        Me.LabelA2_1.Text = "※適用後、WinSCPを使って適用後wwwフォルダから右記ファイルを2台目のArecX6（/opt/vista/tun" &
    "er/www）にアップロードしてください →"
        Me.LabelA2_1.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 399)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 12)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "パッチ適用"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(690, 318)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(51, 23)
        Me.Button5.TabIndex = 34
        Me.Button5.Text = "開く"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(690, 187)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(51, 23)
        Me.Button6.TabIndex = 33
        Me.Button6.Text = "開く"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(690, 140)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(51, 23)
        Me.Button7.TabIndex = 32
        Me.Button7.Text = "開く"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'TextBoxLog
        '
        Me.TextBoxLog.Location = New System.Drawing.Point(180, 423)
        Me.TextBoxLog.Multiline = True
        Me.TextBoxLog.Name = "TextBoxLog"
        Me.TextBoxLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxLog.Size = New System.Drawing.Size(794, 148)
        Me.TextBoxLog.TabIndex = 35
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 575)
        Me.Controls.Add(Me.TextBoxLog)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LabelA2_1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LabelA2_2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LabelA1_2)
        Me.Controls.Add(Me.LabelA1_1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxA2_tgt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxA2_IP)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxA1_tgt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxA1_src)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "Patch4Nico2AreX"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents TextBoxA1_src As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxA1_tgt As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxA2_IP As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBoxA2_tgt As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents LabelA1_1 As Label
    Friend WithEvents LabelA1_2 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents LabelA2_2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents LabelVersion As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents LabelA2_1 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents TextBoxLog As TextBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
End Class
