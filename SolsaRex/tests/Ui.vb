Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper: runs the program's windows on one UI thread (the default form instances belong to
''' the thread that made them), answers the message boxes the program shows, gives each test its
''' own database, settings and home folder, and starts the program as a child process.
''' </summary>
Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Watch As System.Windows.Forms.Timer
    ''' <summary>Answers for the next message boxes, in order; OK when none is left.</summary>
    Public ReadOnly Answers As New Queue(Of MsgBoxResult)
    ''' <summary>The text of every message box shown since the last Fresh.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The captions of those message boxes.</summary>
    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "solsarex-tests-" & Process.GetCurrentProcess().Id)
    Public ReadOnly Output As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)

    Sub New()
        Directory.CreateDirectory(Home)
        Environment.SetEnvironmentVariable("HOME", Home)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(RepoRoot(), "stubs", "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Function RepoRoot() As String
        Dim folder As String = Output
        Do Until File.Exists(Path.Combine(folder, "SolsaRex.sln"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Return folder
    End Function

    ''' <summary>Runs the action on the UI thread and waits for it.</summary>
    Sub Run(ByVal action As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      Watch = New System.Windows.Forms.Timer With {.Interval = 50}
                                      AddHandler Watch.Tick, AddressOf CloseDialogs
                                      Watch.Start()
                                      For Each item As Action In Work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             action()
                             Application.DoEvents()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                Captions.Add(open.Text)
                open.DialogResult = If(Answers.Count > 0, CType(Answers.Dequeue(), DialogResult), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>Lets the windows handle what is waiting for them.</summary>
    Sub Pump(Optional ByVal times As Integer = 5)
        For i As Integer = 1 To times
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>A fresh copy of the shipped database, no settings, no files from earlier runs, and the main window empty on its first carrier.</summary>
    Sub Fresh()
        File.Copy(Path.Combine(Output, "pristine", "KD print.mdb"), Path.Combine(Output, "mdb", "KD print.mdb"), True)
        For Each name As String In {"LastGood.ini", "temp.ini", "temp.txt", "temp2.txt"}
            If File.Exists(Path.Combine(Output, name)) Then File.Delete(Path.Combine(Output, name))
        Next
        If Directory.Exists(Path.Combine(Output, "printed")) Then Directory.Delete(Path.Combine(Output, "printed"), True)
        Try
            DeleteSetting(SolsaRex.ModNormal.AppExeName)
        Catch ex As ArgumentException
        End Try
        Answers.Clear()
        Messages.Clear()
        Captions.Clear()
        Dim window As SolsaRex.Form7 = Main()
        If Not window.meuSTO.Checked Then window.meuSTO.PerformClick()
        window.meuClearAllInfo.PerformClick()
    End Sub

    ''' <summary>The main window, opened directly (behind the licence check, so unregistered).</summary>
    Function Main() As SolsaRex.Form7
        Dim window As SolsaRex.Form7 = SolsaRex.My.MyProject.Forms.Form7
        If Not window.Visible Then window.Show()
        Pump()
        Return window
    End Function

    ''' <summary>Calls one of the window's own handlers or methods, private ones included.</summary>
    Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Sub KeyPress(ByVal target As Object, ByVal box As String, ByVal key As Char)
        Invoke(target, box & "_KeyPress", target, New KeyPressEventArgs(key))
    End Sub

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Rows of one table of the program's database.</summary>
    Function Rows(ByVal table As String) As List(Of Object())
        Dim result As New List(Of Object())
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Output, "mdb", "KD print.mdb"))
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand("SELECT * FROM " & table, connection), reader = command.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    result.Add(row)
                End While
            End Using
        End Using
        Return result
    End Function

    ''' <summary>Test data set up straight in the program's database.</summary>
    Sub Execute(ByVal sql As String)
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Output, "mdb", "KD print.mdb"))
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The pages the stand-in printer wrote: each listing's lines.</summary>
    Function Printed() As List(Of String())
        Dim folder As String = Path.Combine(Output, "printed")
        If Not Directory.Exists(folder) Then Return New List(Of String())
        Return Directory.GetFiles(folder, "*.txt").OrderBy(Function(f) f).Select(Function(f) File.ReadAllLines(f)).ToList()
    End Function

    <Runtime.InteropServices.DllImport("libc")>
    Private Function dup(ByVal fd As Integer) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libc")>
    Private Function dup2(ByVal fd As Integer, ByVal target As Integer) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libc")>
    Private Function close(ByVal fd As Integer) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libc", CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Private Function open(ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    End Function

    ''' <summary>What the action and the programs it starts write to standard output and error.</summary>
    Function Captured(ByVal action As Action, Optional ByVal wait As Integer = 0) As String
        Dim file As String = Path.Combine(Home, "captured.txt")
        Dim fd As Integer = open(file, &H241, &H1A4)
        Dim saved1 As Integer = dup(1), saved2 As Integer = dup(2)
        dup2(fd, 1)
        dup2(fd, 2)
        Try
            action()
            Pump(wait)
        Finally
            dup2(saved1, 1)
            dup2(saved2, 2)
            close(saved1)
            close(saved2)
            close(fd)
        End Try
        Return IO.File.ReadAllText(file)
    End Function
End Module
