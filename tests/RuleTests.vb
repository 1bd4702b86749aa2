''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    Inherits Harness

    <Test>
    Public Sub ElapsedTimeIsWordedByItsRange()
        ' Form1 is constructed but never shown, so jikan_kankaku runs without Form1_Load.
        Dim main As New Global.rTimeDiff.Form1()
        ' after(n) builds an end time n seconds past the start, in the same format.
        Dim after = Function(seconds As Integer) main.jikan_kankaku("2010/09/29 10:00:00", #9/29/2010 10:00:00 AM#.AddSeconds(seconds).ToString("yyyy/MM/dd HH:mm:ss"))
        ' Under a minute, only seconds are shown, and whole minutes drop the zero seconds (120
        ' gives 2分). Hours always show minutes, even zero (7200). 86400 stays 24時間0分, and days
        ' appear only above that (90000 gives 1日と1時間0分).
        Assert.That({after(45), after(120), after(125), after(7200), after(3661), after(86400), after(90000), after(90061)},
                    [Is].EqualTo({"45秒", "2分", "2分5秒", "2時間0分", "1時間1分1秒", "24時間0分", "1日と1時間0分", "1日と1時間1分1秒"}))
        ' An unreadable end gives an empty string and exactly one message box.
        Assert.That(main.jikan_kankaku("2010/09/29 10:00:00", "あいう"), [Is].Empty)
        Assert.That(Messages, [Is].EqualTo({"正しい入力形式で入力して下さい。 例）2010/09/29 11:38:19 など"}))
    End Sub

    ''' <summary>
    ''' Each case uses the default mmddyy style. Which check fails decides the message: an extra
    ''' date part, month 13, day 32, years 1499 or 3001, letters, or a bad end.
    ''' </summary>
    <TestCase("09/29/10/1 10:22:30", "09/30/10 12:23:31", "正しい入力形式で入力をして下さい。例：09/27/10 08:23:42 など")>
    <TestCase("13/29/10 10:22:30", "09/30/10 12:23:31", "開始日＆時刻の入力形式に誤りがあります。入力例：11/28/10 14:18:17 など")>
    <TestCase("09/32/10 10:22:30", "09/30/10 12:23:31", "開始日＆時刻入力形式に誤りがあります。例：11/28/10 14:22:08 など")>
    <TestCase("09/29/1499 10:22:30", "09/30/10 12:23:31", "開始日＆時刻入力形式に誤りがあります。例：11/28/10 14:33:29 など")>
    <TestCase("09/29/3001 10:22:30", "09/30/10 12:23:31", "開始日＆時刻入力形式に誤りがあります。例：11/28/10 14:54:58 など")>
    <TestCase("ab/29/10 10:22:30", "09/30/10 12:23:31", "正しい入力形式で入力して下さい。")>
    <TestCase("09/29/ab", "09/30/10 12:23:31", "正しい入力形式で入力して下さい。")>
    <TestCase("09/29/10 10:22:30", "13/30/10 12:23:31", "終了日＆時刻の入力形式に誤りがあります。 入力例：09/29/10 15:06:59 など")>
    <TestCase("09/29/10 10:22:30", "09/30/100 12:23:31", "終了日＆時刻の入力形式に誤りがあります。 入力例：09/29/10 15:14:09 など")>
    Public Sub WrongDatesAreRefusedAndLeaveTheResult(start As String, finish As String, message As String)
        Dim main = Launch()
        ' The prefilled result shows that a refusal leaves the box unchanged rather than clearing
        ' it.
        main.txtKekka.Text = "前の結果"
        Assert.That(Calculate(main, start, finish), [Is].EqualTo("前の結果"))
        Assert.That(Messages, [Is].EqualTo({message}))
    End Sub

    <Test>
    Public Sub OtherFormsAreShownAsTyped()
        Dim main = Launch()
        ' Four-digit years are kept as typed, time-only input stays time-only, and date-only input
        ' leaves a blank where the time would be and drops the zero seconds.
        Assert.That(Calculate(main, "2010/09/29 17:07:30", "2010/09/30 17:07:31"), [Is].EqualTo("2010/09/29 17:07:30 ～ 2010/09/30 17:07:31    1日と0時間0分1秒間"))
        Assert.That(Calculate(main, "10:22:30", "10:22:35"), [Is].EqualTo("10:22:30 ～ 10:22:35    5秒間"))
        Assert.That(Calculate(main, "09/29/10", "10/01/10"), [Is].EqualTo("2010/9/29  ～ 2010/10/1     2日と0時間0分間"))
        Assert.That(Calculate(main, "09/29/2010", "09/30/10 12:23:31"), [Is].EqualTo("2010/9/29  ～ 2010/9/30     1日と12時間23分31秒間"))
    End Sub

    <Test>
    Public Sub YearFirstStyleReadsUpTo12AsAMonthAndFrom13AsADay()
        Dim main = Launch()
        main.RadioButton2.PerformClick()
        ' A middle field of 12 can be a month, so the dates stay as typed; 13 cannot, so 09/13/10
        ' is read month-first and rewritten as 2010/9/13.
        Assert.That(Calculate(main, "10/12/29 10:22:30", "10/12/30 12:23:31"), [Is].EqualTo("10/12/29 10:22:30 ～ 10/12/30 12:23:31    1日と2時間1分1秒間"))
        Assert.That(Calculate(main, "09/13/10 10:22:30", "09/14/10 12:23:31"), [Is].EqualTo("2010/9/13 10:22:30 ～ 2010/9/14 12:23:31    1日と2時間1分1秒間"))
    End Sub
End Class
