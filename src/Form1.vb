' A Windows Forms calculator that takes a start and an end date-time typed as text, works out the
' span between them and shows it as days, hours, minutes and seconds. keisanKekka_Click checks the
' slash layout of both inputs, then either passes the text straight to jikan_kankaku or first
' rebuilds month/day/year input into year/month/day form; jikan_kankaku does the arithmetic and
' formatting. A database.ini file beside the executable holds the chosen date order and an encoded
' launch counter or serial value; Form1_Load reads them at start-up through PwdDec and updates the
' counter through PwdEnc. The fields IniFileName and IniGetString are scratch space reused by
' every ini access.
Imports System.IO

Public Class Form1
    ' iniファイルの読み書きのためのAPI宣言
    Public Class IniFileHandler
        ''' <summary>
        ''' The ANSI profile functions copy the value into the string passed as lpReturnedString, so
        ''' callers pass a buffer of spaces and then cut it at the first Chr(0); when the key is
        ''' missing, the default is copied instead.
        ''' </summary>
        Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Declare Function GetPrivateProfileInt Lib "KERNEL32.DLL" Alias "GetPrivateProfileIntA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Declare Function WritePrivateProfileInt Lib "KERNEL32.DLL" Alias "WritePrivateProfileIntA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpInt As Integer, ByVal lpFileName As String) As Integer
    End Class

    Private IniFileName As String
    Private IniGet As Integer
    Private IniGetString As String
    ''' <summary>
    ''' Set by the start-time parse in keisanKekka_Click when the start has no colon, and read after
    ''' the result is computed to decide whether the shown dates drop their time part.
    ''' </summary>
    Private blnHizukeOnly As Boolean = False

    ''' <summary>
    ''' Set when the form is constructed; every ini path below is this folder plus \database.ini.
    ''' </summary>
    Public PathName As String = GetAppPath()


#Region " アプリケーションの実行パスを返す "

    ''' <summary>
    ''' Uses the location of the executing assembly, so the ini file follows the program's folder
    ''' rather than the current working directory.
    ''' </summary>
    Public Shared Function GetAppPath() As String
        ' アプリケーションの実行パスを返す
        Return IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

#End Region


    ''' <summary>
    ''' 時間差分を計算するためのメソッド
    ''' </summary>
    ''' <param name="startTimeA">開始時刻</param>
    ''' <param name="endTimeB">終了時刻</param>
    ''' <returns>引数A,Bの時間の差分を結果として返す</returns>
    Function jikan_kankaku(ByVal startTimeA As String, ByVal endTimeB As String) As String


        Dim kekkaStr As String '結果用文字列
        Dim seconds, minutes, hours, days As Double   '秒数　分　時間　日 の入れものとなる変数

        Try
            ' DateDiff parses both strings with the current culture and throws on text it cannot
            ' read. An empty result tells callers the calculation failed. An end before the start
            ' gives the same difference as the other way round.
            seconds = Math.Abs(DateDiff("s", startTimeA, endTimeB))

        Catch ex As Exception
            MsgBox("正しい入力形式で入力して下さい。 例）2010/09/29 11:38:19 など")
            Return ""
        End Try

        ' DateDiff returns whole seconds, so these integer ranges leave no gaps.
        Select Case seconds
            ' A zero difference gives 0秒.
            Case 0 To 59
                kekkaStr = seconds & "秒"  ' 秒数が59秒までであれば秒数のみ表示
            Case 60 To 3599
                ' For example, 125 seconds gives minutes 2 and seconds 5, so 2分5秒; a whole 120
                ' gives just 2分.
                minutes = Int(seconds / 60)
                seconds -= (minutes * 60)
                If seconds = 0 Then
                    kekkaStr = minutes & "分"
                Else
                    kekkaStr = minutes & "分" & seconds & "秒"
                End If
            ' The upper bound includes exactly 86400, so a full day is shown as 24時間0分 rather than
            ' in days; 3661 seconds gives 1時間1分1秒.
            Case 3600 To 86400
                hours = Int(seconds / 3600)
                seconds -= (hours * 3600)
                minutes = Int(seconds / 60)
                seconds -= (60 * minutes)
                If seconds = 0 Then
                    kekkaStr = hours & "時間" & minutes & "分"
                Else
                    kekkaStr = hours & "時間" & minutes & "分" & seconds & "秒"
                End If
            Case Else
                ' For example, 90061 seconds gives 1日と1時間1分1秒.
                days = Int(seconds / 86400)
                seconds -= (days * 86400)
                hours = Int(seconds / 3600)
                seconds -= (hours * 3600)
                minutes = Int(seconds / 60)
                seconds -= (60 * minutes)
                If seconds = 0 Then
                    kekkaStr = days & "日と" & hours & "時間" & minutes & "分"
                Else
                    kekkaStr = days & "日と" & hours & "時間" & minutes & "分" & seconds & "秒"
                End If
        End Select

        Return kekkaStr  '結果を呼び出し元に返す

    End Function

    'フォームロード 実行フォルダにiniファイルがなければ作成する
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Becomes True only when the stored serial decodes to the expected text; it then disables
        ' the registration menu item and skips the launch counter entirely.
        Dim snDataFlg As Boolean = False
        Dim snTouroku As String
        ' Buffer for GetPrivateProfileString; its length is passed as nSize, so a longer stored
        ' value is cut short.
        Dim newSpace As String = Space(255)
        Dim startCount As Integer


        IniFileName = PathName & "\database.ini"

        ' When the file is missing, the else branch creates it with defaults; otherwise the serial
        ' is checked first and then the counter.
        If System.IO.File.Exists(IniFileName) Then

            IniFileName = PathName & "\database.ini"
            IniGet = IniFileHandler.GetPrivateProfileString("sC", "snt", "", newSpace, Len(newSpace), IniFileName)
            ' Keeps the text before the first Chr(0) written by the API; a missing key puts Chr(0)
            ' at position 1 and so yields an empty string.
            IniGetString = Strings.Left(newSpace, InStr(newSpace, Chr(0)) - 1)

            snTouroku = PwdDec(IniGetString)
            Console.WriteLine("シリアルナンバー取得" & snTouroku)
            ' Only an exact match of the decoded serial counts as registered; an empty or
            ' different value falls through to the launch counter.
            If snTouroku = "rTimeDiff20101118153227" Then
                snDataFlg = True
                lblTouroku.Visible = True
                lblTouroku.ForeColor = Color.Blue
                lblTouroku.Text = "   ＜登録済＞"
                lblNokori.Text = ""
            Else
                snDataFlg = False
            End If


            If snDataFlg Then
                シリアルナンバー登録SToolStripMenuItem.Enabled = False
            Else

                IniFileName = PathName & "\database.ini"
                IniGet = IniFileHandler.GetPrivateProfileString("sC", "rnt", "", newSpace, Len(newSpace), IniFileName)
                IniGetString = Strings.Left(newSpace, InStr(newSpace, Chr(0)) - 1)

                ' A missing counter is replaced by a fixed encoded value before decoding.
                If IniGetString = "" Then
                    IniGetString = "8925593"
                Else
                    '何もしない
                End If
                ' PwdDec's failure path returns an empty string, which Integer.Parse cannot read,
                ' so the decoded text must hold a whole number.
                startCount = Integer.Parse(PwdDec(IniGetString))
                Console.WriteLine("スタートカウント：" & startCount)
                Dim kaisuu As Integer

                ' Counts 1 to 10 are allowed: the label shows 10 minus the count and the count is
                ' stored back one higher, so a count of 3 shows 7 remaining and saves 4. A count
                ' above 10, or zero or below, locks the result box and hides the copy button.
                If startCount > 0 Then
                    If startCount < 11 Then
                        kaisuu = 10 - startCount
                        lblNokori.Text = "起動残り回数 " & kaisuu & " 回"
                        lblTouroku.Visible = False

                        startCount = startCount + 1
                        ' startCount is converted to its decimal text for PwdEnc, and the encoded
                        ' result is what the rnt key holds.
                        Dim wData As String = PwdEnc(startCount)

                        IniFileName = PathName & "\database.ini"
                        IniFileHandler.WritePrivateProfileString("sC", "rnt", wData, IniFileName)
                    Else
                        MsgBox("10回以上起動されました。" & vbCrLf & "特定の機能が使用できません。" & vbCrLf & "続けてご使用になる場合は、シリアルナンバー登録をお願いします。", MsgBoxStyle.ApplicationModal, "Message")

                        txtKekka.BackColor = Color.LightGray
                        txtKekka.Enabled = False
                        btnClipBdCopy.Visible = False

                        lblTouroku.Visible = False
                        lblTouroku.Visible = True
                        lblNokori.Text = ""
                        lblTouroku.ForeColor = Color.Red
                        lblTouroku.Text = "＜未登録＞"

                    End If
                Else
                    MsgBox("10回以上起動されました。" & vbCrLf & "特定の機能が使用できません。" & vbCrLf & "続けてご使用になる場合は、シリアルナンバー登録をお願いします。", MsgBoxStyle.ApplicationModal, "Message")

                    txtKekka.BackColor = Color.LightGray
                    txtKekka.Enabled = False
                    btnClipBdCopy.Visible = False

                    lblTouroku.Visible = False
                    lblTouroku.Visible = True
                    lblNokori.Text = ""
                    lblTouroku.ForeColor = Color.Red
                    lblTouroku.Text = "＜未登録＞"

                End If
            End If

        Else

            '実行フォルダにiniファイルを作成する処理
            'スタイルを01にしておく

            IniFileName = PathName & "\database.ini"
            ' On first run this writes the default date order and the initial encoded counter, and
            ' shows the full 10 launches without reading the counter back.
            IniFileHandler.WritePrivateProfileString("btnForm", "style", "mmddyy", IniFileName)

            IniFileName = PathName & "\database.ini"
            IniFileHandler.WritePrivateProfileString("sC", "rnt", "8926", IniFileName)
            lblNokori.Text = "起動残り回数 10 回"

        End If

        IniFileName = PathName & "\database.ini"
        ' Runs after both branches; a missing style key defaults to mmddyy, and any other stored
        ' value selects RadioButton2. Checking a button raises its CheckedChanged handler when its
        ' state changes, which writes the matching style back to the file.
        IniGet = IniFileHandler.GetPrivateProfileString("btnForm", "style", "mmddyy", newSpace, Len(newSpace), IniFileName)
        IniGetString = Strings.Left(newSpace, InStr(newSpace, Chr(0)) - 1)
        If IniGetString = "mmddyy" Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If


    End Sub

    '計算ボタンがクリックされた時の処理
    Private Sub keisanKekka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keisanKekka.Click
        Dim kakuninStr As String = ""
        Dim kakuninStr2 As String = ""
        Dim kekkaStr As String '結果用文字列

        Dim slashPoint As Integer = 0
        Dim checkPoint As Integer = 0
        Dim checkPoint2 As Integer = 0

        ' Slash check for the start text: with no slash, or a slash in the first position, the
        ' text goes straight to DateDiff through calculateJanpStart without any reordering.
        kakuninStr = Trim(txtStartTime.Text)
        slashPoint = InStr(kakuninStr, "/")
        If slashPoint > 1 Then
        Else
            GoTo calculateJanpStart
        End If
        checkPoint = InStr(slashPoint + 1, kakuninStr, "/")
        If slashPoint <> checkPoint Then
        Else
            MsgBox("入力形式が間違っています。正しい入力形式で入力して下さい。")
            Exit Sub
        End If
        ' With only one slash, checkPoint is 0, so this search starts again at character 1, finds
        ' that slash and reports an error; a slashed value therefore needs exactly two slashes,
        ' and a third also fails.
        checkPoint2 = InStr(checkPoint + 1, kakuninStr, "/")
        If checkPoint2 = 0 Then
        Else
            MsgBox("正しい入力形式で入力をして下さい。例：09/27/10 08:23:42 など")
            Exit Sub
        End If


        slashPoint = 0 : checkPoint = 0 : checkPoint2 = 0

        ' The same checks run on the end text; a slash-free end also jumps straight to
        ' calculateJanpStart, which skips the order decision below for the start text as well.
        kakuninStr2 = Trim(txtEndTime.Text)
        slashPoint = InStr(kakuninStr2, "/")
        If slashPoint > 1 Then
        Else
            GoTo calculateJanpStart
        End If
        checkPoint = InStr(slashPoint + 1, kakuninStr2, "/")
        If slashPoint <> checkPoint Then
        Else
            MsgBox("入力形式が間違っています。正しい入力形式で入力して下さい。")
            Exit Sub
        End If
        checkPoint2 = InStr(checkPoint + 1, kakuninStr2, "/")
        If checkPoint2 = 0 Then
        Else
            MsgBox("正しい入力形式で入力をして下さい。例：09/27/10 08:23:42 など")
            Exit Sub
        End If

        kakuninStr = ""
        kakuninStr2 = ""
        slashPoint = 0

        ' Measured on the untrimmed start text: a first slash at position 5 means a four-digit
        ' year comes first, and the text falls through to calculateJanpStart unchanged.
        slashPoint = InStr(txtStartTime.Text, "/")

        If slashPoint = 5 Then  '// ２０１０／０９２８ など

        Else
            Dim longchar As String = Space(255)
            Dim monthOrDay As Integer

            IniFileName = PathName & "\database.ini"
            ' With the mmddyy setting, every other layout is rebuilt from month/day/year order.
            IniGet = IniFileHandler.GetPrivateProfileString("btnForm", "style", "mmddyy", longchar, Len(longchar), IniFileName)
            IniGetString = Strings.Left(longchar, InStr(longchar, Chr(0)) - 1)
            If IniGetString = "mmddyy" Then
                GoTo mmddyy_Code
            End If

            kakuninStr = Trim(txtStartTime.Text)
            kakuninStr2 = Trim(txtEndTime.Text)

            slashPoint = 0
            checkPoint = 0
            checkPoint2 = 0

            slashPoint = InStr(kakuninStr, "/")
            checkPoint = InStr(slashPoint + 1, kakuninStr, "/")

            Try
                ' Converting the text between the slashes to Integer throws on non-digits or an
                ' empty field, and this is reported as a format error.
                monthOrDay = Mid(kakuninStr, slashPoint + 1, checkPoint - slashPoint - 1)
            Catch ex As Exception
                MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try

            ' Under the yymmdd setting the middle field decides the order: up to 12 it is taken as
            ' a month and the text goes to DateDiff as it is, 32 or more is rejected, and 13 to 31
            ' can only be a day, so the text is parsed as month/day/year.
            If monthOrDay < 13 Then
                GoTo calculateJanpStart
            ElseIf monthOrDay > 31 Then
                MsgBox("入力形式を確認して下さい。例：2010/09/29 13:28 など")
                Exit Sub
            Else
                GoTo mmddyy_Code
            End If
        End If

calculateJanpStart:

        kakuninStr = Trim(txtStartTime.Text)
        kakuninStr2 = Trim(txtEndTime.Text)

        ' An empty string back from jikan_kankaku means it has already shown an error, so the
        ' result box keeps its old text.
        kekkaStr = jikan_kankaku(kakuninStr, kakuninStr2)

        If kekkaStr = "" Then
        Else
            txtKekka.Text = kakuninStr & " ～ " & kakuninStr2 & "    " & kekkaStr & "間"
        End If
        Exit Sub

        '//変換処理



mmddyy_Code:

        Dim monthNum As Integer = 0        '月を入れる変数
        Dim dayNum As Integer = 0       '日を入れる変数
        Dim yearNum As Integer = 0   '年を入れる変数
        Dim timeStr As String = ""
        Dim timeStr2 As String = ""
        Dim colonPoint As Integer = 0
        Dim thirdChar As String
        Dim thirdChar2 As String

        Dim s1 As String = ""  '日付＆時刻を成形して代入するための変数
        Dim e1 As String = ""  '日付＆時刻を成形して代入するための変数

        kakuninStr = Trim(txtStartTime.Text)
        slashPoint = 0
        checkPoint = 0

        '// MM/dd/yyyy IN 05/03/10 09:34:39

        slashPoint = InStr(kakuninStr, "/")
        checkPoint = InStr(slashPoint + 1, kakuninStr, "/")

        Try
            ' The month is the text before the first slash; only values above 12 are rejected
            ' here.
            monthNum = Mid(kakuninStr, 1, slashPoint - 1)             '// 月
        Catch ex As Exception
            MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try
        If monthNum < 13 Then
        Else
            MsgBox("開始日＆時刻の入力形式に誤りがあります。入力例：11/28/10 14:18:17 など")
            Exit Sub
        End If

        Try
            dayNum = Mid(kakuninStr, slashPoint + 1, checkPoint - slashPoint - 1) '// 日
        Catch ex As Exception
            MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try
        If dayNum < 32 Then
        Else
            MsgBox("開始日＆時刻入力形式に誤りがあります。例：11/28/10 14:22:08 など")
            Exit Sub
        End If

        colonPoint = InStr(kakuninStr, ":")        '// 時間があるかないかチェックし　なければその場合０：００：００を補足する。
        If colonPoint = 0 Then
            kakuninStr = kakuninStr & " 00:00:00"    '// 時間　＝　０とする
            ' Without a time, the year runs from after the second slash up to the space added above.
            Try
                yearNum = Split(Mid(kakuninStr, checkPoint + 1), " ")(0)
            Catch ex As Exception
                MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try
            blnHizukeOnly = True
        Else
            blnHizukeOnly = False
            Try
                ' With a time present, the year runs from after the second slash to two characters
                ' before the first colon, which assumes a two-digit hour after one space: in
                ' 11/22/10 13:14:15 the slashes are at 3 and 6 and the colon at 12, so the three
                ' characters 10 and a space are read.
                yearNum = Mid(kakuninStr, checkPoint + 1, ((colonPoint) - checkPoint) - 3)
            Catch ex As Exception
                MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try
        End If

        ' Two-digit years and years from 1500 to 3000 pass; 100 to 1499 and anything above 3000
        ' are rejected.
        If yearNum < 100 Then
        Else
            If yearNum < 1500 Then
                MsgBox("開始日＆時刻入力形式に誤りがあります。例：11/28/10 14:33:29 など")
                Exit Sub
            Else
                If yearNum > 3000 Then
                    MsgBox("開始日＆時刻入力形式に誤りがあります。例：11/28/10 14:54:58 など")
                    Exit Sub
                Else

                End If
            End If
        End If

        If colonPoint = 0 Then
            timeStr = "00:00:00"
        Else
            ' Takes everything from the hour onward, starting two characters before the first
            ' colon.
            timeStr = Mid(kakuninStr, colonPoint - 2, Len(kakuninStr))
        End If

        ' The numbers lose leading zeros here, so a month typed as 09 becomes 9; 11/22/10 13:14:15
        ' becomes 10/11/22 13:14:15.
        s1 = yearNum & "/" & monthNum & "/" & dayNum & " " & timeStr

        '//　////　ここまで開始時刻を/スラッシュ入りの「たったの1つ」の時間に全て置き換えるスクリプトだよ   /////

        thirdChar = Mid(s1, 3, 1)
        ' A slash in the third place means a two-digit year, which is widened with 20, giving
        ' 2010/11/22 13:14:15 for DateDiff.
        If thirdChar = "/" Then
            s1 = "20" & s1
        Else
        End If

        ''// 終了時刻の計算処理

        kakuninStr2 = Trim(txtEndTime.Text)
        ' The end text is parsed the same way, but blnHizukeOnly keeps the value the start set,
        ' and no time is appended to kakuninStr2.
        slashPoint = 0
        checkPoint = 0

        '// MM/dd/yyyy IN 05/03/10 09:34:39

        slashPoint = InStr(kakuninStr2, "/")
        checkPoint = InStr(slashPoint + 1, kakuninStr2, "/")

        monthNum = 0
        Try
            monthNum = Mid(kakuninStr2, 1, slashPoint - 1)             '//月
        Catch ex As Exception
            MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try
        If monthNum < 13 Then
        Else
            MsgBox("終了日＆時刻の入力形式に誤りがあります。 入力例：09/29/10 15:06:59 など")
            Exit Sub
        End If

        dayNum = 0
        Try
            dayNum = Mid(kakuninStr2, slashPoint + 1, checkPoint - slashPoint - 1) '// 日
        Catch ex As Exception
            MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try
        If dayNum < 32 Then
        Else
            MsgBox("終了日＆時刻の入力形式に誤りがあります。 入力例：09/29/10 15:08:29 など")
            Exit Sub
        End If

        colonPoint = 0
        colonPoint = InStr(kakuninStr2, ":")       '// 時間があるかないかをチェックする作業
        If colonPoint = 0 Then
            yearNum = 0
            Try
                yearNum = Split(Mid(kakuninStr2, checkPoint + 1), " ")(0)
            Catch ex As Exception
                MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try
        Else
            Try
                yearNum = 0
                yearNum = Mid(kakuninStr2, checkPoint + 1, (colonPoint - checkPoint) - 3)
            Catch ex As Exception
                MsgBox("正しい入力形式で入力して下さい。", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try
        End If

        If yearNum < 100 Then
        Else
            If yearNum < 1500 Then
                MsgBox("終了日＆時刻の入力形式に誤りがあります。 入力例：09/29/10 15:14:09 など")
                Exit Sub
            Else
                If yearNum > 3000 Then
                    MsgBox("終了日＆時刻の入力形式に誤りがあります。 入力例：09/29/10 15:14:36 など")
                    Exit Sub
                Else

                End If
            End If

        End If

        If colonPoint = 0 Then
            timeStr2 = "00:00:00"
        Else
            timeStr2 = Mid(kakuninStr2, colonPoint - 2, Len(kakuninStr2))
        End If

        e1 = yearNum & "/" & monthNum & "/" & dayNum & " " & timeStr2

        '//　////　ここまで終了時刻を/スラッシュ入りの「たったの1つ」の時間に全て置き換えるスクリプトだよ   /////

        thirdChar2 = Mid(e1, 3, 1)

        If thirdChar2 = "/" Then
            e1 = "20" & e1
        Else
        End If

        ''//次に、以上で取り出した値を使って時間の計算をする

        kekkaStr = jikan_kankaku(s1, e1)

        If kekkaStr = "" Then
        Else
            ' When the start had no time, both shown values are cut at three characters before
            ' their first colon, which keeps the date and the following space and drops the hour
            ' and the rest.
            If blnHizukeOnly Then
                Dim rNum, rNum2 As Integer

                rNum = InStr(s1, ":")
                s1 = Mid(s1, 1, rNum - 3)
                rNum2 = InStr(e1, ":")
                e1 = Mid(e1, 1, rNum2 - 3)

                txtKekka.Text = s1 & " ～ " & e1 & "    " & kekkaStr & "間"
            Else
                txtKekka.Text = s1 & " ～ " & e1 & "    " & kekkaStr & "間"
            End If
        End If

    End Sub

    Private Sub btnClipBdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipBdCopy.Click
        'クリップボードにコピーするボタン
        If txtKekka.Text = "" Then

        Else
            ' Clipboard.SetText rejects an empty string, which is why an empty result is skipped.
            Clipboard.SetText(txtKekka.Text)
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, without the usual form closing events.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'ボタンクリックでアプリケーションを終了する処理だよ
        End
    End Sub

    ''' <summary>
    ''' Each handler writes only when its own button becomes checked, so switching the order writes
    ''' once, from the newly checked button.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            IniFileName = PathName & "\database.ini"
            IniFileHandler.WritePrivateProfileString("btnForm", "style", "mmddyy", IniFileName)
        End If
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            IniFileName = PathName & "\database.ini"
            IniFileHandler.WritePrivateProfileString("btnForm", "style", "yymmdd", IniFileName)
        End If
    End Sub

    Private Sub txtStartTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartTime.TextChanged


    End Sub
    Private Sub txtEndTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndTime.TextChanged


    End Sub
    Private Sub バージョンVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョンVToolStripMenuItem.Click

        Form2.Show()

    End Sub

    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        End
    End Sub
    ''' <summary>
    ''' Each character becomes its Asc code as three digits, and the digit string is cut into
    ''' 9-digit blocks. Each block gets a leading 9 and has Kakutyo subtracted; since the prefixed
    ''' value lies between 9000000000 and 9999999999, every encoded block is a 10-digit number, and
    ''' the leading 9 keeps the block's leading zeros. A leftover tail of r digits is prefixed and
    ''' reduced the same way, giving r+1 digits, so the output length is 10 per block plus r+1,
    ''' which PwdDec relies on.
    ''' </summary>
    Private Function PwdEnc(ByVal Str As String) As String

        Dim asciiStr As String = ""
        Dim Length As Integer = 0
        Dim toHani, amari As Integer
        toHani = 0
        amari = 0

        ' Indexes 1 to 100 are used, so an input of 303 characters or more, which makes 101
        ' blocks, raises an exception.
        Dim Str_bunkatu(100) As String
        Dim Kakutyo As Integer
        Kakutyo = 132342652

        Dim lcount As Integer
        Dim ary_num As Integer
        Dim dates As Integer
        Dim amari_str As Double

        Dim dates_str As String
        Dim Str_ary() As String
        Dim totality As String
        Dim totality_str As String
        Dim totality2_str As String

        ReDim Str_ary(100)
        dates_str = Nothing
        totality = Nothing
        totality_str = Nothing
        totality2_str = ""

        Do While Str.Length > 0
            asciiStr = asciiStr & Format(Asc(Str.Substring(0, 1)), "000")

            Str = Str.Substring(1)
        Loop

        Length = asciiStr.Length '// 引数の文字数格納用

        toHani = Length \ 9 '//　条件に沿う文字数がストリング処理の9で何回割れるか
        amari = Length Mod 9 '//　9で割った余り

        System.Console.WriteLine("暗号化する文字が9で何回割れるか：" & toHani)
        System.Console.WriteLine("暗号化する文字を9で割った余り" & amari)

        Dim startNum As Integer
        startNum = 1
        For lcount = 1 To toHani

            Str_bunkatu(lcount) = Mid(asciiStr, startNum, 9)

            ' Str_ary holds strings, so the Double result is stored as its text.
            Str_ary(lcount) = Double.Parse("9" & Str_bunkatu(lcount)) - Kakutyo
            startNum = startNum + 9 '//9ずつ増加させた整数開始
        Next

        lcount = 1
        Dim i As Integer = 0

        For i = 1 To amari '// 引数文字数を9で割った余り数だけ

            ' Every character adds three digits, so the tail is 3 or 6 digits and dates_str
            ' becomes 123 or 123456.
            dates = i Mod 10
            ary_num = dates.ToString
            dates_str = dates_str & ary_num

        Next

        If amari = 0 Then

        Else
            ' dates_str is converted implicitly for the subtraction; a 3-digit tail becomes 9
            ' followed by those digits minus 123, which is always four digits.
            amari_str = Double.Parse("9" & Mid(asciiStr, toHani * 9 + 1, amari).ToString) - dates_str

            totality = amari_str.ToString

        End If

        For lcount = 1 To toHani


            totality_str = totality_str & Str_ary(lcount)

        Next

        totality2_str = totality_str & totality

        Return totality2_str

    End Function

    ''' <summary>
    ''' Reverses PwdEnc: the text is cut into 10-digit blocks, and each has Kakutyo added back and
    ''' its leading 9 dropped to recover 9 digits. A shorter tail of n characters has the digits 1
    ''' to n-1 added back and its leading 9 dropped. The joined digits are then read three at a time
    ''' as character codes through Chr.
    ''' </summary>
    Private Function PwdDec(ByVal Str As String) As String
        '引数StrをKakutyoのKEYで元に戻す処理
        Dim amari_str As Double
        Dim Str_kotae As String
        Dim lCount, amari2 As Integer

        Dim Kakutyo As Integer
        Kakutyo = 132342652

        '// 複合化に必要な変数群
        Dim lenstr As Integer
        Dim toHani As Integer       '//複合化するストリングが10で何回割れるか入れる変数
        Dim dates As Integer
        Dim Str_bunkatu(100) As String
        Dim Str_ary(100) As String
        Dim amari As String
        Dim totalityStr As String
        Dim ary_num As String = Nothing
        Dim dates2_str As String = Nothing
        amari_str = 0
        amari = Nothing
        totalityStr = Nothing
        ' This is the value returned when a bad tail jumps to exitLocation, because that path
        ' leaves the function without reaching the Return.
        PwdDec = ""

        Str_kotae = ""

        lenstr = Str.Length
        toHani = lenstr \ 10

        amari2 = lenstr Mod 10 '//複合化するため10で割って余った数
        ''//以上で複合化された暗号文の数字を置き換えたストリングを複合化するために数字型に置き換えるコーディング開始
        System.Console.WriteLine("複合化する文字列が何回10で割れるか：" & toHani)
        System.Console.WriteLine("複合化する文字列のあまり：" & amari2)

        Dim nextNum As Integer = 1

        '// 複合化するストリングを10で割った数だけ繰り返されるループだよ
        For lCount = 1 To toHani

            Str_bunkatu(lCount) = Mid(Str, nextNum, 10)

            ' Adding Kakutyo restores the 10-digit value that begins with 9; Mid skips that digit
            ' and keeps the nine encoded digits.
            Str_ary(lCount) = Mid((Double.Parse(Str_bunkatu(lCount)) + Kakutyo), 2, 9).ToString

            nextNum = nextNum + 10 '10文字ずつずらしながら開始位置に足す
        Next

        lCount = 1

        ''// 複合化するストリングを10で割った一の位に残る数が余り数だよ

        If amari2 = 0 Then
            '余りが0の場合
            amari = ""
        Else
            ' The tail is one character longer than the digits it carries, so a 4-character tail
            ' gets 123 added back and a 7-character tail gets 123456.
            For lCount = 1 To amari2 - 1
                dates = lCount Mod 10
                ary_num = dates.ToString
                dates2_str = dates2_str & ary_num
            Next

            lCount = 1
            Try
                amari_str = Double.Parse(Mid(Str, toHani * 10 + 1, amari2)) + Double.Parse(dates2_str)
            Catch ex As Exception
                MsgBox("不正なデータを受け取りました。" & vbCrLf & "プログラムを終了します。", MsgBoxStyle.OkOnly, "ERROR")
                GoTo exitLocation
            End Try


            ' Mid works on the text form of the Double; starting at the second character drops the
            ' prefixed 9.
            amari = Mid(amari_str, 2, amari2 - 1).ToString
        End If


        For lCount = 1 To toHani

            totalityStr = totalityStr & Str_ary(lCount)

        Next

        totalityStr = totalityStr & amari

        Str = totalityStr


        Dim key1 As String

        Try


            'ここで３桁づつ１文字に戻す処理を開始する

            While Str.Length > 0

                ' A remainder that is not a multiple of three characters makes Substring throw,
                ' and the handler below then shows a message and ends the program.
                key1 = Str.Substring(0, 3)
                Str_kotae = Str_kotae & Chr(key1)
                Str = Str.Substring(3)
            End While

        Catch ex As Exception
            System.Console.WriteLine("入力された複合化文字が不正です。")
            MsgBox("プログラム開始時にエラーが発生しました。" & vbCrLf & "管理者までご連絡下さい。", MsgBoxStyle.OkOnly, "Error")
            End
        End Try


        Return Str_kotae
exitLocation:

    End Function

    Private Sub シリアルナンバー登録SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles シリアルナンバー登録SToolStripMenuItem.Click
        fmSN.Show()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtStartTime.Text = ""
        txtEndTime.Text = ""
        txtKekka.Text = ""
        txtStartTime.Select()
    End Sub
End Class
