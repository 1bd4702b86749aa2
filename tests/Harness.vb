''' <summary>
''' Drives the program's forms on this thread, as the program joins them: its default instances,
''' database.ini beside rTimeDiff.exe, and the message boxes answered from the UI thread.
''' </summary>
<Apartment(Threading.ApartmentState.STA)>
Public MustInherit Class Harness
    Protected ReadOnly AppDir As String = Path.GetDirectoryName(GetType(Global.rTimeDiff.Form1).Assembly.Location)
    Protected ReadOnly IniPath As String = Path.Combine(AppDir, "database.ini")
    ''' <summary>The texts of the message boxes shown since the test began, in order.</summary>
    Protected Messages As List(Of String)
    Private WithEvents Answerer As Timer

    <SetUp>
    Public Sub StartAfresh()
        File.Delete(IniPath)
        Messages = New List(Of String)
        Answerer = New Timer With {.Interval = 50}
        Answerer.Start()
    End Sub

    <TearDown>
    Public Sub CloseAll()
        Answerer.Dispose()
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
            open.Close()
        Next
        Application.DoEvents()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If box.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.Close()
            End If
        Next
    End Sub

    ''' <summary>Opens the main window as the program does at its start, which runs Form1_Load.</summary>
    Protected Function Launch() As Global.rTimeDiff.Form1
        Dim main = Global.rTimeDiff.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Closes the main window, as quitting it does, and opens it again.</summary>
    Protected Function Relaunch() As Global.rTimeDiff.Form1
        Global.rTimeDiff.My.MyProject.Forms.Form1.Close()
        Return Launch()
    End Function

    Protected Function Calculate(main As Global.rTimeDiff.Form1, start As String, finish As String) As String
        main.txtStartTime.Text = start
        main.txtEndTime.Text = finish
        main.keisanKekka.PerformClick()
        Return main.txtKekka.Text
    End Function

    ''' <summary>The value of a key in database.ini, or Nothing; names match whatever their case.</summary>
    Protected Function IniValue(section As String, key As String) As String
        Dim current = ""
        For Each line In File.ReadAllLines(IniPath).Select(Function(l) l.Trim())
            Dim equals = line.IndexOf("="c)
            If line.StartsWith("[") Then
                current = line.Trim("["c, "]"c)
            ElseIf equals > 0 AndAlso current.Equals(section, StringComparison.OrdinalIgnoreCase) AndAlso
                    line.Substring(0, equals).Trim().Equals(key, StringComparison.OrdinalIgnoreCase) Then
                Return line.Substring(equals + 1).Trim()
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Locks the trial through an empty rnt, which Form1_Load reads as used up.</summary>
    Protected Sub EmptyCount()
        File.WriteAllText(IniPath, "[btnForm]" & vbLf & "style=mmddyy" & vbLf & "[sC]" & vbLf & "rnt=" & vbLf)
    End Sub
End Class
