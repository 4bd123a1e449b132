Imports System.Diagnostics
Imports System.Xml.Linq

''' <summary>
''' Test helper: a copy of the built program in its own folder, with its own home (settings,
''' registry), started as a user starts it and driven through its windows with xdotool.
''' </summary>
Friend Class ProgramCopy
    Implements IDisposable
    ''' <summary>
    ''' Each instance gets a new folder under the temp directory, so copies never share files.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "solsarex-run-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Home becomes HOME for the started program, so its settings land inside the copy.
    ''' </summary>
    Public ReadOnly Home As String = Path.Combine(Folder, "home")
    Private ReadOnly Started As New List(Of Process)

    Public Sub New()
        Directory.CreateDirectory(Home)
        For Each file As String In Directory.GetFiles(Ui.Output)
            ' The whole build output is copied except the test assembly files.
            If Not Path.GetFileName(file).StartsWith("SolsaRex.Tests") Then IO.File.Copy(file, Path.Combine(Folder, Path.GetFileName(file)))
        Next
        For Each folderName As String In {"template", "img", "mdb"}
            Directory.CreateDirectory(Path.Combine(Folder, folderName))
            For Each file As String In Directory.GetFiles(Path.Combine(Ui.Output, folderName))
                IO.File.Copy(file, Path.Combine(Folder, folderName, Path.GetFileName(file)))
            Next
        Next
        ' The database is overwritten from the pristine one, so rows from earlier runs never carry
        ' over.
        IO.File.Copy(Path.Combine(Ui.Output, "pristine", "KD print.mdb"), Path.Combine(Folder, "mdb", "KD print.mdb"), True)
        ' Removing any copied log makes Log report only what this copy writes.
        IO.File.Delete(Path.Combine(Folder, "Pelnotra KD Print.LOG"))
    End Sub

    Public Function Start(ByVal arguments As String) As Process
        ' The program runs under mono from the copy's folder, so its relative paths resolve there.
        Dim info As New ProcessStartInfo("mono", """Pelnotra KD Print.exe"" " & arguments) With {.WorkingDirectory = Folder, .UseShellExecute = False}
        info.EnvironmentVariables("HOME") = Home
        ' MONO_IOMAP=all lets the program's Windows-style paths resolve despite case and
        ' backslashes.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim program As Process = Process.Start(info)
        ' Every started process is recorded, so Dispose can end those still running.
        Started.Add(program)
        Return program
    End Function

    Private Shared Function Run(ByVal arguments As String) As String
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' All output is read before WaitForExit, so a full output pipe cannot hold the tool.
            Dim text As String = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return text
        End Using
    End Function

    ''' <summary>The first window whose name (a window's title, a control's text) holds the text; the windows keep being served while it waits.</summary>
    Public Function Window(ByVal text As String) As String
        Dim deadline As Date = Now.AddSeconds(40)
        Do
            ' The empty name pattern lists every visible window. Between checks the test's own
            ' windows are pumped so they keep responding.
            For Each id As String In Run("search --onlyvisible --name """"").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If Run("getwindowname " & id).Contains(text) Then Return id
                Ui.Pump(1)
            Next
            Ui.Pump(10)
        Loop While Now < deadline
        ' After 40 seconds this returns Nothing, which callers assert against.
        Return Nothing
    End Function

    Public Sub Click(ByVal id As String, ByVal x As Integer, ByVal y As Integer)
        ' The coordinates are relative to the window.
        Run(String.Format("mousemove --window {0} {1} {2} click 1", id, x, y))
    End Sub

    Public Function WaitForExit(ByVal program As Process) As Boolean
        Dim deadline As Date = Now.AddSeconds(30)
        ' Waits up to 30 seconds, pumping meanwhile, and reports whether the process exited rather
        ' than throwing.
        Do Until program.HasExited OrElse Now > deadline
            Ui.Pump(5)
        Loop
        Return program.HasExited
    End Function

    Private ReadOnly Property SettingsFile As String
        Get
            ' The file in which Mono keeps VB SaveSetting values for the Setting section, under
            ' HOME.
            Return Path.Combine(Home, ".mono/registry/CurrentUser/software/vb and vba program settings/pelnotra kd print/setting/values.xml")
        End Get
    End Property

    ''' <summary>A setting as the program stored it; Mono writes the settings file a few seconds after a change, so an expected value is waited for.</summary>
    Public Function Setting(ByVal name As String, Optional ByVal expected As String = Nothing) As String
        Dim deadline As Date = Now.AddSeconds(10)
        Do
            Dim value As String = Nothing
            If IO.File.Exists(SettingsFile) Then value = XDocument.Load(SettingsFile).Root.Elements("value").Where(Function(v) v.Attribute("name").Value = name).Select(Function(v) v.Value).FirstOrDefault()
            ' Without an expected value the first read is returned. Otherwise it retries for up to
            ' 10 seconds and returns the last value read, which may be Nothing.
            If expected Is Nothing OrElse value = expected OrElse Now > deadline Then Return value
            Ui.Pump(10)
        Loop
    End Function

    ''' <summary>Settings as an earlier use of the program left them.</summary>
    Public Sub Seed(ParamArray pairs() As String)
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        Dim values As New XElement("values")
        ' Pairs alternate name and value, so an even number of arguments is expected. The file is
        ' replaced in the same shape that Setting reads.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            values.Add(New XElement("value", New XAttribute("name", pairs(i)), New XAttribute("type", "string"), pairs(i + 1)))
        Next
        values.Save(SettingsFile)
    End Sub

    Public Function Log() As String
        Dim file As String = Path.Combine(Folder, "Pelnotra KD Print.LOG")
        ' Returns an empty string when the program has written no log.
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each program As Process In Started
            ' Each process is ended and waited for before the folder is deleted, since a running
            ' program may still hold its files open.
            If Not program.HasExited Then program.Kill()
            program.WaitForExit()
        Next
        Directory.Delete(Folder, True)
    End Sub
End Class
