''' <summary>
''' Registers a serial number. The click handler compares the typed text against a fixed literal. On
''' a match it encodes the text with PwdEnc, stores the result under section "sC", key "snt" of
''' database.ini next to the executable, and switches Form1 into its registered state.
''' IniFileHandler supplies the Windows profile-API declarations used for that write, and a mismatch
''' only shows an error and clears the box.
''' </summary>
Public Class fmSN
    ''' <summary>
    ''' Resolved once per form instance from the executing assembly's location, and the INI path
    ''' built in the Touroku handler is based on it.
    ''' </summary>
    Public PathName As String = GetAppPath()

    Private IniFileName As String
    Private IniGet As Integer
    Private IniGetString As String

    ''' <summary>
    ''' Declares the ANSI ("A") kernel32 profile functions, and only WritePrivateProfileString is
    ''' called in this form.
    ''' </summary>
    Public Class IniFileHandler

        'iniファイルにデータを書き込む
        Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, _
                                                                                                                ByVal lpString As String, ByVal lpFileName As String) As Integer
        '↓32bit整数値を書き込む場合の関数
        Public Declare Function WritePrivateProfileInt Lib "KERNEL32.DLL" Alias "WritePrivateProfileIntA" (ByVal lpAppName As String, _
                                                                                                           ByVal lpKeyName As String, ByVal lpInt As Integer, _
                                                                                                           ByVal lpFileName As String) As Integer
        '↓ini ファイルにあるキーに対応する文字列を返す
        Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, _
                                                                                                             ByVal lpDefault As String, ByVal lpReturnedString As String, _
                                                                                                             ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        '↓ini ファイルにあるキーに対応する数値を返す
        Public Declare Function GetPrivateProfileInt Lib "KERNEL32.DLL" Alias "GetPrivateProfileIntA" (ByVal lpAppName As String, ByVal lpKeyName As String, _
                                                                                                       ByVal nDefault As Integer, ByVal lpFileName As String) As Integer

    End Class

    Public Shared Function GetAppPath() As String
        Return System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    Private Sub btnSNClose_Click(sender As Object, e As EventArgs) Handles btnSNClose.Click

        Me.Close()

    End Sub

    Private Sub btnSNTouroku_Click(sender As Object, e As EventArgs) Handles btnSNTouroku.Click

        Dim SerialInput As String = txtSN.Text

        ' Only this exact literal is accepted, so the comparison is sensitive to case and to
        ' surrounding spaces.
        If SerialInput = "SERIAL-NUMBER-PLACEHOLDER" Then

            Dim SN As String = PwdEnc(SerialInput)
            IniFileName = Me.PathName + "\database.ini"
            ' Writes the encoded text rather than the raw input, and the profile API creates the
            ' file or section if it does not exist.
            IniFileHandler.WritePrivateProfileString("sC", "snt", SN, IniFileName)
            Form1.シリアルナンバー登録SToolStripMenuItem.Enabled = False
            Form1.btnClipBdCopy.Visible = True
            Form1.txtKekka.BackColor = Color.SpringGreen
            Form1.txtKekka.Enabled = True
            Form1.lblTouroku.Visible = True
            Form1.lblTouroku.ForeColor = Color.Blue
            Form1.lblTouroku.Text = "＜登録済＞"
            MsgBox("ご購入ありがとうございました。", , "シリアルナンバーOK")
            Me.Close()

        Else
            MsgBox("シリアルナンバーが違います。" & vbCrLf & "もう一度確認をして入力して下さい。", , "SN Error")
            txtSN.Text = ""
        End If

    End Sub

    'パスワード暗号
    Private Function PwdEnc(ByVal Str As String) As String

        Dim EncString As String = ""
        Dim Num, Surplus, KeyNumber, x As Integer                    '求めるのはNum=回数,Surplus=余り
        Dim EncLength As Integer = 0                                 '文字列の長さ
        Dim MakeCode5(100), MakeCode2(100) As String                 '暗号処理用変数
        Dim Make3, Make6 As Integer                                  '暗号処理用変数
        Dim Make4 As String                                          '暗号処理用変数
        Dim I, ShoNum As Integer                                     'その他変数
        Dim GetDate2, GetDate3 As String                             'その他変数

        Num = 0 : Surplus = 0
        KeyNumber = 132342652

        '暗号化の為の変数を初期化
        Make4 = Nothing : GetDate2 = Nothing : GetDate3 = Nothing
        PwdEnc = ""

        'アスキーコードにする
        While Str.Length > 0
            ' Each character becomes its Asc code padded to three digits, so "ABC" gives
            ' "065066067".
            EncString = EncString & Format(Asc(Str.Substring(0, 1)), "000")
            Str = Str.Substring(1)
        End While

        EncLength = EncString.Length

        '文字数を9で割り、商(回数)と余りを求める
        Num = EncLength \ 9
        Surplus = EncLength Mod 9

        Console.WriteLine("暗号化する文字が9で何回割れるか：" & Num)
        Console.WriteLine("暗号化する文字を9で割った余り" & Surplus)

        I = 1
        For X = 1 To Num
            MakeCode5(X) = Mid(EncString, I, 9)
            ' The block is prefixed with "9" so its leading zeros survive parsing, then KeyNumber
            ' is subtracted; "065066067" becomes 9065066067 − 132342652 = 8932723415, stored as
            ' text.
            MakeCode2(X) = Double.Parse("9" & MakeCode5(X)) - KeyNumber
            I = I + 9
        Next

        '暗号化時に出た文字を作る
        x = 1
        ShoNum = 0
        ' Builds a digit run "123…" of length Surplus, wrapping to 0 after 9, which is subtracted
        ' from the tail block.
        For ShoNum = 1 To Surplus
            Make6 = ShoNum Mod 10
            Make3 = Make6.ToString
            Make4 = Make4 & Make3
        Next

        If Surplus = 0 Then
        Else
            ' The tail digits get the same "9" prefix, so tail "068" with Make4 "123" gives 9068 −
            ' 123 = 8945.
            GetDate2 = (Double.Parse("9" & Mid(EncString, (Num * 9) + 1, Surplus).ToString) - Make4).ToString
        End If

        For X = 1 To Num
            GetDate3 = GetDate3 & MakeCode2(X)
        Next

        ' The result is the converted full blocks in order followed by the tail value, and with
        ' fewer than 9 digits only the tail value remains.
        PwdEnc = GetDate3 & GetDate2

    End Function

End Class
