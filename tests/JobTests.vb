''' <summary>One test for each job that the program offers its user.</summary>
Public Class JobTests
    Inherits Harness

    ''' <summary>
    ''' The exact text of the message box that a launch shows once the trial is used up; the tests
    ''' compare Messages against it whole, CrLf breaks included.
    ''' </summary>
    Const Locked As String = "10回以上起動されました。" & vbCrLf & "特定の機能が使用できません。" & vbCrLf & "続けてご使用になる場合は、シリアルナンバー登録をお願いします。"

    ''' <summary>Runs a command and returns what it printed, failing if it does not end in time.</summary>
    Private Function Run(command As String, arguments As String) As String
        ' Shell execution is off so that output can be redirected, and it is read as UTF-8 so that
        ' window titles in Japanese come back intact.
        Dim info As New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using child = Process.Start(info)
            ' Reading all output before waiting keeps the child from blocking on a full pipe while
            ' the test waits for it to exit.
            Dim output = child.StandardOutput.ReadToEnd()
            Assert.That(child.WaitForExit(60000), command & " " & arguments)
            Return output.Trim()
        End Using
    End Function

    ''' <summary>Starts rTimeDiff.exe as the README's start command does, and waits for its main window.</summary>
    Private Function StartProgram(ByRef window As String) As Process
        Dim program = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDir, "rTimeDiff.exe") & """") With {.UseShellExecute = False})
        ' The timeout command caps the wait at 60 seconds, and the escaped dot matches only a
        ' literal dot in the title pattern; if several windows match, only the first id is kept.
        window = Run("timeout", "60 xdotool search --sync --onlyvisible --name ""Ver1\.0\.1""").Split(CChar(vbLf)).First()
        Return program
    End Function

    ''' <summary>Clicks a point of the main window given in the designer's coordinates.</summary>
    Private Sub ClickAt(window As String, x As Integer, y As Integer)
        ' With --shell, xdotool prints KEY=value lines, which become a dictionary keyed by names
        ' such as WIDTH and HEIGHT.
        Dim size = Run("xdotool", "getwindowgeometry --shell " & window).Split(CChar(vbLf)).Select(Function(l) l.Split("="c)).ToDictionary(Function(p) p(0), Function(p) CInt(p(1)))
        ' The designer coordinates are scaled by the real size over 589 by 196 with integer
        ' division; for example, x 345 in a window 1178 wide gives 345*1178\589 = 690.
        Run("xdotool", String.Format("mousemove --window {0} {1} {2} click 1", window, x * size("WIDTH") \ 589, y * size("HEIGHT") \ 196))
        ' The pause lets the program react to the click before the next xdotool call.
        Threading.Thread.Sleep(500)
    End Sub

    <Test>
    Public Sub StartOpensTheMainWindowAndCreatesTheIni()
        Dim window As String = Nothing
        Using program = StartProgram(window)
            Try
                Assert.That(Run("xdotool", "getwindowname " & window), [Is].EqualTo("r時間差分計算機 Ver1.0.1"))
                Assert.That(IniValue("btnForm", "style"), [Is].EqualTo("mmddyy"))
                Assert.That(IniValue("sC", "rnt"), [Is].EqualTo("8926"))
            Finally
                ' Killing the program in Finally keeps a failed assertion from leaving its window
                ' open for the next test's window search.
                program.Kill()
            End Try
        End Using
    End Sub

    <Test>
    Public Sub TrialCounterCountsDownTenLaunchesThenLocks()
        Dim main = Launch()
        Assert.That(main.lblNokori.Text, [Is].EqualTo("起動残り回数 10 回"))
        ' Each relaunch lowers the shown count by one, from 9 down to 0, and each must rewrite rnt
        ' to a different text.
        For remaining = 9 To 0 Step -1
            Dim stored = IniValue("sC", "rnt")
            main = Relaunch()
            Assert.That(main.lblNokori.Text, [Is].EqualTo("起動残り回数 " & remaining & " 回"))
            Assert.That(IniValue("sC", "rnt"), [Is].Not.EqualTo(stored))
        Next
        Assert.That(Messages, [Is].Empty)
        ' This is the launch after the count reached 0, and it is the first to raise a message
        ' box.
        main = Relaunch()
        Assert.That(Messages, [Is].EqualTo({Locked}))
        Assert.That(main.txtKekka.Enabled, [Is].False)
        Assert.That(main.txtKekka.BackColor, [Is].EqualTo(Color.LightGray))
        Assert.That(main.btnClipBdCopy.Visible, [Is].False)
        Assert.That(main.lblTouroku.Text, [Is].EqualTo("＜未登録＞"))
    End Sub

    <Test>
    Public Sub CalculateShowsTheTimeBetweenTwoDates()
        ' In the default mmddyy style, years are read as 2010 and echoed as yyyy/M/d; 10:22:30 to
        ' 12:23:31 on the next day is 26h 1m 1s, worded as 1 day 2 hours 1 minute 1 second.
        Assert.That(Calculate(Launch(), "09/29/10 10:22:30", "09/30/10 12:23:31"),
                    [Is].EqualTo("2010/9/29 10:22:30 ～ 2010/9/30 12:23:31    1日と2時間1分1秒間"))
    End Sub

    <Test>
    Public Sub InputStyleIsStoredAtOnceAndDecidesHowDatesAreRead()
        ' The style is written to the ini as soon as the button is clicked, before any close, and
        ' the relaunch must read it back.
        Launch().RadioButton2.PerformClick()
        Assert.That(IniValue("btnForm", "style"), [Is].EqualTo("yymmdd"))
        Dim main = Relaunch()
        Assert.That(main.RadioButton2.Checked, [Is].True)
        ' In the yymmdd style, the dates are echoed as typed rather than rewritten.
        Assert.That(Calculate(main, "10/09/29 10:22:30", "10/09/30 12:23:31"),
                    [Is].EqualTo("10/09/29 10:22:30 ～ 10/09/30 12:23:31    1日と2時間1分1秒間"))
    End Sub

    <Test>
    Public Sub CopyPutsTheResultOnTheClipboard()
        Dim main = Launch()
        Calculate(main, "10:22:30", "10:23:00")
        main.btnClipBdCopy.PerformClick()
        Assert.That(Clipboard.GetText(), [Is].EqualTo("10:22:30 ～ 10:23:00    30秒間"))
        ' With the result box emptied, Copy must leave the earlier text on the clipboard.
        main.txtKekka.Text = ""
        main.btnClipBdCopy.PerformClick()
        Assert.That(Clipboard.GetText(), [Is].EqualTo("10:22:30 ～ 10:23:00    30秒間"))
    End Sub

    <Test>
    Public Sub ClearEmptiesTheFieldsAndReturnsToTheStart()
        Dim main = Launch()
        Calculate(main, "10:22:30", "10:23:00")
        ' Focus is moved away first, so the check proves that Clear moves it back to the start
        ' field.
        main.txtEndTime.Select()
        main.btnClear.PerformClick()
        Assert.That({main.txtStartTime.Text, main.txtEndTime.Text, main.txtKekka.Text}, [Is].All.Empty)
        Assert.That(main.ActiveControl, [Is].SameAs(main.txtStartTime))
    End Sub

    <Test>
    Public Sub ExitButtonAndMenuEndTheProcessAfterAMessageBox()
        ' Each array holds x,y pairs in designer coordinates, clicked in order; the second array
        ' has two points.
        For Each clicks In {({536, 175}), ({50, 13, 60, 37})}
            Dim window As String = Nothing
            Using program = StartProgram(window)
                ' With nothing typed, this click must raise a message box, and Return closes it so
                ' that the exit clicks reach the main window.
                ClickAt(window, 345, 76)
                Assert.That(Run("timeout", "20 xdotool search --sync --onlyvisible --name ""^rTimeDiff$"""), [Is].Not.Empty, "the empty fields' message box")
                Run("xdotool", "key Return")
                For i = 0 To clicks.Length - 1 Step 2
                    ClickAt(window, clicks(i), clicks(i + 1))
                Next
                Dim ended = program.WaitForExit(20000)
                ' The program is killed before the assertion so that a hung program does not
                ' outlive the test; a clean end must also return exit code 0.
                If Not ended Then program.Kill()
                Assert.That(ended, "clicks " & String.Join(",", clicks))
                Assert.That(program.ExitCode, [Is].EqualTo(0))
            End Using
        Next
    End Sub

    <Test>
    Public Sub AboutOpensTheVersionWindowAgainAfterItCloses()
        Dim main = Launch()
        ' The About window is opened twice, because Button1 disposes Form2 and the default
        ' instance must then give a new, working window.
        For Each time In {1, 2}
            main.バージョンVToolStripMenuItem.PerformClick()
            Dim about = Global.rTimeDiff.My.MyProject.Forms.Form2
            Assert.That(about.Visible, [Is].True)
            Assert.That(about.PictureBox1.Image, [Is].Not.Null)
            about.Button1.PerformClick()
            Assert.That(about.IsDisposed, [Is].True)
        Next
    End Sub

    <Test>
    Public Sub SerialRegistrationUnlocksTheMainWindowLockedOrCounted()
        ' The test starts from an empty count, so the first message is Locked.
        EmptyCount()
        Dim main = Launch()
        Assert.That(main.txtKekka.Enabled, [Is].False, "an empty count locks")
        main.シリアルナンバー登録SToolStripMenuItem.PerformClick()
        Global.rTimeDiff.My.MyProject.Forms.fmSN.btnSNClose.PerformClick()
        Assert.That(Application.OpenForms.OfType(Of Global.rTimeDiff.fmSN), [Is].Empty)
        main.シリアルナンバー登録SToolStripMenuItem.PerformClick()
        Dim serial = Global.rTimeDiff.My.MyProject.Forms.fmSN
        ' A refused serial clears the box and writes no snt key, adding its message as the second
        ' entry.
        serial.txtSN.Text = "SERIAL-NUMBER"
        serial.btnSNTouroku.PerformClick()
        Assert.That(serial.txtSN.Text, [Is].Empty)
        Assert.That(IniValue("sC", "snt"), [Is].Null)
        serial.txtSN.Text = "SERIAL-NUMBER-PLACEHOLDER"
        serial.btnSNTouroku.PerformClick()
        Assert.That(Messages, [Is].EqualTo({Locked, "シリアルナンバーが違います。" & vbCrLf & "もう一度確認をして入力して下さい。", "ご購入ありがとうございました。"}))
        Assert.That(IniValue("sC", "snt"), [Is].Not.Empty)
        Assert.That(serial.IsDisposed, [Is].True)
        Assert.That(main.btnClipBdCopy.Visible, [Is].True)
        Assert.That(main.txtKekka.Enabled, [Is].True)
        Assert.That(main.txtKekka.BackColor, [Is].EqualTo(Color.SpringGreen))
        Assert.That(main.lblTouroku.Text, [Is].EqualTo("＜登録済＞"))
        Assert.That(main.シリアルナンバー登録SToolStripMenuItem.Enabled, [Is].False)
        ' After the ini is deleted, two relaunches are made, so the checked window comes from a
        ' launch that finds the fresh ini written by the one before.
        File.Delete(IniPath)
        Relaunch()
        main = Relaunch()
        Assert.That(main.lblTouroku.Visible, [Is].False, "a counted launch hides the label")
        main.シリアルナンバー登録SToolStripMenuItem.PerformClick()
        serial = Global.rTimeDiff.My.MyProject.Forms.fmSN
        serial.txtSN.Text = "SERIAL-NUMBER-PLACEHOLDER"
        serial.btnSNTouroku.PerformClick()
        ' Registering from a counted launch shows the label again with the registered text.
        Assert.That(main.lblTouroku.Visible, [Is].True)
        Assert.That(main.lblTouroku.Text, [Is].EqualTo("＜登録済＞"))
    End Sub
End Class
