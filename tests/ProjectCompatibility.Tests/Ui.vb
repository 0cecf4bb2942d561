Imports System.Reflection

''' <summary>
''' Test helpers: the program's data files in the output folder (Application.StartupPath), the main
''' window, and answers to the modal dialogs that the program opens while a test drives it.
''' </summary>
Friend Module Ui
    Public ReadOnly Folder As String = Application.StartupPath
    ''' <summary>The texts of the message boxes answered since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Replies in order: a String is the button to press on the next message box; an
    ''' Action(Of Form) handles the next other modal dialog. A message box with no reply left gets OK.</summary>
    Private ReadOnly Replies As New Queue(Of Object)
    Private ReadOnly Handled As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 100}
    Private unansweredTicks As Integer

    ''' <summary>Closes what the last test left open, puts the shipped data files back and clears
    ''' Module1 as a new start of the program finds it.</summary>
    Sub Reset()
        CloseAll()
        For Each f As String In Directory.GetFiles(Path.Combine(Folder, "Pristine"))
            File.Copy(f, Path.Combine(Folder, Path.GetFileName(f)), True)
        Next
        Dim m As Type = GetType(frmPCMain).Assembly.GetType("Project_Compatibility.Module1")
        For Each fi As FieldInfo In m.GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If fi.FieldType.IsArray Then
                Array.Clear(CType(fi.GetValue(Nothing), Array), 0, CType(fi.GetValue(Nothing), Array).Length)
            Else
                fi.SetValue(Nothing, Nothing)
            End If
        Next
        Messages.Clear()
        Replies.Clear()
        Ticker.Start()
    End Sub

    ''' <summary>Writes pcconfig.ini as Options' OK and the exit save leave it: the shipped
    ''' databases, and the given servers monitored.</summary>
    Sub WriteIni(ParamArray servers() As String)
        Dim lines As New List(Of String) From {
            Path.Combine(Folder, "PC Driver Database for Windows 2000.db"), "",
            Path.Combine(Folder, "PC Driver Database for Windows TSE.db"), "",
            Path.Combine(Folder, "PC Driver Database for Windows Server 2003.db"), "",
            "PRINTFARM", CStr(Now), "", "0", "0", CStr(servers.Length - 1)}
        lines.AddRange(servers)
        lines.Add("-1")
        File.WriteAllLines(Path.Combine(Folder, "pcconfig.ini"), lines)
    End Sub

    Sub Answer(ParamArray replies() As Object)
        For Each r As Object In replies
            Ui.Replies.Enqueue(r)
        Next
    End Sub

    ''' <summary>Shows the main window as Sub Main does; its Load runs the start-up.</summary>
    Function StartMain() As frmPCMain
        Dim f As New frmPCMain
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>Clears EventLog\System and writes one N.log per event: "ID|driver|days
    ''' ago" (no driver: "ID"), dated a day before the last run unless days are given.</summary>
    Sub WriteEvents(ParamArray events() As String)
        Dim logFolder As String = Path.Combine(Folder, "EventLog", "System")
        If Directory.Exists(logFolder) Then Directory.Delete(logFolder, True)
        Directory.CreateDirectory(logFolder)
        For i As Integer = 0 To events.Length - 1
            Dim parts() As String = events(i).Split("|"c)
            Dim message As String = "Auto-creation of the client printer failed."
            If parts.Length > 1 Then message &= vbLf & "Printer driver: (" & parts(1) & ")"
            Dim days As Integer = If(parts.Length > 2, CInt(parts(2)), 1)
            File.WriteAllText(Path.Combine(logFolder, (i + 1) & ".log"),
                "InstanceID: " & parts(0) & vbLf & "EntryType: 1" & vbLf & "Source: MetaFrame" & vbLf & "Category: 0" & vbLf &
                "TimeGenerated: " & Now.AddDays(-days).ToString("yyyyMMddHHmmssfff") & vbLf & "ReplacementStrings: 1" & vbLf &
                message & ChrW(0))
        Next
    End Sub

    ''' <summary>Starts the main window monitoring the servers, with these events in their log, and runs Start (its prompt gets OK).</summary>
    Function Analyse(ByVal servers() As String, ParamArray events() As String) As frmPCMain
        Reset()
        WriteIni(servers)
        WriteEvents(events)
        Dim main As frmPCMain = StartMain()
        main.cmdStart.PerformClick()
        Pump()
        Return main
    End Function

    Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Handled.Clear()
    End Sub

    ''' <summary>A reply for a Mono file dialog: types the file name and presses Save or Open.</summary>
    Function FileDialogReply(ByVal dialog As FileDialog, ByVal fileName As String) As Action(Of Form)
        Return Sub(form)
                   Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = fileName
                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Runs the action and returns what it wrote to standard output (where the browser
    ''' stand-in writes the addresses it is asked to open).</summary>
    Function Output(ByVal action As Action) As String
        Dim saved As TextWriter = Console.Out
        Dim w As New StringWriter
        Console.SetOut(w)
        Try
            action()
        Finally
            Console.SetOut(saved)
        End Try
        Return w.ToString()
    End Function

    Function Button(ByVal form As Form, ByVal text As String) As Button
        Return form.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text)
    End Function

    ''' <summary>Each reply runs after the tick has returned (BeginInvoke), so the timer can answer a
    ''' dialog that the reply itself opens. A form is answered once while it stays shown; Mono shows
    ''' a file dialog's form again on the next ShowDialog.</summary>
    Private Sub Answered(ByVal f As Form)
        Handled.Add(f)
        AddHandler f.VisibleChanged, Sub() If Not f.Visible Then Handled.Remove(f)
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Handled.Contains(f) Then Continue For
            Dim msgText As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If msgText IsNot Nothing Then
                Answered(f)
                Messages.Add(CStr(msgText.GetValue(f)))
                Dim reply As String = "OK"
                If Replies.Count > 0 AndAlso TypeOf Replies.Peek() Is String Then reply = CStr(Replies.Dequeue())
                f.BeginInvoke(New Action(AddressOf Button(f, reply).PerformClick))
            ElseIf Replies.Count > 0 AndAlso TypeOf Replies.Peek() Is Action(Of Form) Then
                Answered(f)
                f.BeginInvoke(CType(Replies.Dequeue(), Action(Of Form)), f)
            Else
                ' A dialog no reply was queued for is closed after a few seconds, so a test fails
                ' instead of hanging.
                unansweredTicks += 1
                If unansweredTicks < 30 Then Continue For
                unansweredTicks = 0
                Messages.Add("unanswered: " & f.Name)
                f.Close()
            End If
            Exit For
        Next
    End Sub
End Module
