Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on its own thread with fresh data files and fresh default form instances, answers
''' the program's message boxes and dialogs, and records what the message boxes said. The program
''' keeps its data beside its start file (Application.StartupPath); under the test run that is the
''' folder of the test host, which each test fills and empties again.
''' </summary>
Public Module UI
    Public Messages As New List(Of String)
    Public Answers As New Queue(Of MsgBoxResult)
    ''' <summary>Actions run on a dialog (by form Name) once it is shown modally.</summary>
    Public OnDialog As New Dictionary(Of String, Action(Of Form))
    Private childRun As Boolean = False

    Friend ReadOnly Property Forms As Ixnonor.My.MyProject.MyForms
        Get
            Return Ixnonor.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Home As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Sub RunUI(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim answerTimer As New Windows.Forms.Timer With {.Interval = 40}
                                AddHandler answerTimer.Tick, AddressOf answer
                                Try
                                    answerTimer.Start()
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    answerTimer.Stop()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        f.Dispose()
                                    Next
                                    ' The program's file watchers stop before their library is removed.
                                    If fileSystemWatchers IsNot Nothing Then
                                        For k As Integer = 0 To UBound(fileSystemWatchers)
                                            fileSystemWatchers(k).Dispose()
                                            dirSystemWatchers(k).Dispose()
                                        Next
                                        fileSystemWatchers = Nothing
                                        dirSystemWatchers = Nothing
                                    End If
                                    If con IsNot Nothing Then con.Close()
                                    If cnTop IsNot Nothing Then cnTop.Close()
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        resetData()
        Try
            t.Start()
            t.Join()
        Finally
            If Not childRun Then removeData()
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message & vbCrLf & String.Join(vbCrLf, Messages), failure)
    End Sub

    Private Sub answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                If childRun Then IO.File.AppendAllText(IO.Path.Combine(Home, "messages.txt"), Messages.Last() & vbLf)
                f.DialogResult = If(Answers.Count > 0, CType(Answers.Dequeue(), DialogResult), DialogResult.OK)
                f.Close()
            ElseIf f.Modal AndAlso f.Visible AndAlso OnDialog.ContainsKey(f.Name) Then
                Dim act As Action(Of Form) = OnDialog(f.Name)
                OnDialog.Remove(f.Name)
                act(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A job that ends with End ends the process, so it runs in a child process: the test assembly
    ''' started by mono with the name of a Shared Sub ("Class.Sub"), whose data and messages.txt lie
    ''' beside the test assembly. Returns the child's messages; the child must end through End.
    ''' </summary>
    Public Function RunEnding(ByVal scenario As String) As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(folder, "Ixnonor.Tests.exe") & """ " & scenario) With {.UseShellExecute = False})
        If Not p.WaitForExit(120000) Then p.Kill()
        Assert.Equal(0, p.ExitCode)
        Return IO.File.ReadAllText(IO.Path.Combine(folder, "messages.txt"))
    End Function

    Public ReadOnly Property ChildHome As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    Public Sub Main(ByVal args() As String)
        childRun = True
        Dim names() As String = args(0).Split("."c)
        Dim scenario As MethodInfo = GetType(UI).Assembly.GetType("Ixnonor.Tests." & names(0)).GetMethod(names(1))
        IO.File.WriteAllText(IO.Path.Combine(Home, "messages.txt"), "")
        RunUI(Sub() scenario.Invoke(Nothing, Nothing))
        Environment.Exit(2)
    End Sub

    Private Sub resetData()
        Messages.Clear()
        Answers.Clear()
        OnDialog.Clear()
        removeData()
        For Each d As String In {"database/Production", "database/blankIxnonor", "database/keywords", "IxnonorFiles"}
            IO.Directory.CreateDirectory(IO.Path.Combine(Home, d))
        Next
        IO.File.WriteAllText(IO.Path.Combine(Home, "database/blankIxnonor/IxnonorLogFile.txt"), "")
        sqlite("ixnonorTop.accdb", "ixnonorTop.sql")
        sqlite("database/Production/ixnonor.accdb", "ixnonor.sql")
        sqlite("database/blankIxnonor/ixnonor.accdb", "ixnonor.sql")
    End Sub

    Private Sub removeData()
        For Each d As String In {"database", "IxnonorFiles"}
            If IO.Directory.Exists(IO.Path.Combine(Home, d)) Then IO.Directory.Delete(IO.Path.Combine(Home, d), True)
        Next
        IO.File.Delete(IO.Path.Combine(Home, "ixnonorTop.accdb"))
    End Sub

    Private Sub sqlite(ByVal file As String, ByVal script As String)
        Dim scripts As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sql")
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Home, file) & """ "".read " & IO.Path.Combine(scripts, script) & """") With {.UseShellExecute = False})
        p.WaitForExit()
    End Sub

    ''' <summary>The program's start: topForm shows loginForm, whose evaluation prompt is answered No.</summary>
    Public Sub StartProgram()
        Answers.Enqueue(MsgBoxResult.No)
        Forms.topForm.Show()
    End Sub

    Public Sub Login(ByVal loginId As String, ByVal password As String)
        Forms.loginForm.loginIDtext.Text = loginId
        Forms.loginForm.passwordText.Text = password
        Forms.loginForm.loginButton.PerformClick()
    End Sub

    ''' <summary>Writes a file of the library (IxnonorFiles), path relative to it with "/".</summary>
    Public Sub AddFile(ByVal relativeName As String, ByVal text As String)
        Dim path As String = IO.Path.Combine(Home, "IxnonorFiles", relativeName)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, text)
    End Sub

    ''' <summary>Index > Copy Files & Update Ixnonor, then Update IXNONOR.</summary>
    Public Sub UpdateIxnonor()
        Pump(300)   ' the file watchers record what the test did to the library first
        Forms.topForm.go31()
        Forms.editNamesForm.updateIxnonorButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs SQL on the library database with the sqlite3 command, rows by line, columns by "|"; the
    ''' database beside the test host, or beside the test assembly (ChildHome) for a child process.
    ''' </summary>
    Public Function Db(ByVal sql As String, Optional ByVal folder As String = Nothing) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(If(folder, Home), "database/Production/ixnonor.accdb") & """ """ & sql.Replace("""", "\""") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    ''' <summary>
    ''' Clicks opener; the steps run on its dialog T once the harness' timer tick is over, so that the
    ''' message boxes they raise are answered too. True if they closed the dialog (else it is closed).
    ''' </summary>
    Public Function UseDialog(Of T As Form)(ByVal opener As Button, ByVal steps As Action(Of T)) As Boolean
        Dim failure As Exception = Nothing, closed As Boolean = True
        OnDialog(GetType(T).Name) = Sub(d)
                                        d.BeginInvoke(New MethodInvoker(Sub()
                                                                            Try
                                                                                steps(DirectCast(d, T))
                                                                            Catch ex As Exception
                                                                                failure = ex
                                                                            End Try
                                                                            closed = Not d.Visible
                                                                            If d.Visible Then d.Close()
                                                                        End Sub))
                                    End Sub
        opener.PerformClick()
        If failure IsNot Nothing Then Throw failure
        Return closed
    End Function

    ''' <summary>
    ''' Runs act with a stand-in xdg-open (the desktop's opener off Windows) first on PATH, and
    ''' returns what it was asked to open.
    ''' </summary>
    Public Function Opened(ByVal act As Action) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "opener" & Process.GetCurrentProcess().Id)
        Dim log As String = IO.Path.Combine(dir, "log")
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & log & """" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & IO.Path.Combine(dir, "xdg-open")) With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & searchPath)
        Try
            act()
            For i As Integer = 1 To 30
                If IO.File.Exists(log) Then Exit For
                Pump(100)
            Next
            Return If(IO.File.Exists(log), IO.File.ReadAllText(log).Trim(), "")
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
            IO.Directory.Delete(dir, True)
        End Try
    End Function

    ''' <summary>
    ''' In the folder dialog the user opens Desktop, My Computer and the disk, then each folder of
    ''' dir, and clicks OK.
    ''' </summary>
    Public Sub ChooseFolder(ByVal dir As String)
        OnDialog("") = Sub(d)
            Dim node As TreeNode = d.Controls.OfType(Of TreeView).First().Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "My Computer")
            node.Expand()
            node = node.Nodes(0)
            For Each part As String In dir.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                node.Expand()
                node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
            Next
            node.TreeView.SelectedNode = node
            d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
        End Sub
    End Sub

    ''' <summary>Runs pending events for a while, so timers and late paints happen.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub
End Module
