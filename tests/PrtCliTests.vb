' Runs the built PrtCli.exe under mono on the display named by DISPLAY, as a user does, drives it
' with xdotool and reads what it leaves: windows, exit, the print-result file, the send-request
' folder. The tests share one display and one pointer, so they run one at a time in this class.
Public Class PrtCliTests
    Implements IDisposable

    ''' <summary>
    ''' The dialog's send button, named by its caption; every control is found as an X window named
    ''' by its text, so finding this name means the send dialog is up.
    ''' </summary>
    Private Const SendButton As String = "ＦＡＸ送信(&S)"
    ''' <summary>
    ''' Each test gets its own random folder under the temp path, so no test sees another's files;
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly workFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly faxFolder As String = Path.Combine(workFolder, "fax")
    Private ReadOnly sendFolder As String = Path.Combine(faxFolder, "Send")
    Private ReadOnly printFile As String = Path.Combine(workFolder, "print.prn")
    Private program As Process

    ''' <summary>
    ''' Builds what PrtCli checks through SFCS_FOLDER: the fax folder, its Send subfolder and the
    ''' running marker that makes CheckServiceStatus report 1, plus a print file that tests delete
    ''' or pass by path.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(sendFolder)
        File.WriteAllText(Path.Combine(faxFolder, "running"), "")
        File.WriteAllText(printFile, "print result")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A program still open at the end, as after the Open and View tests, is killed and awaited
        ' so its windows leave the shared display before the next test.
        If program IsNot Nothing AndAlso Not program.HasExited Then
            program.Kill()
            program.WaitForExit()
        End If
        Directory.Delete(workFolder, True)
    End Sub

    ' A file that the build of the same configuration wrote for the net48 project in projectFolder.
    Private Shared Function BuiltFile(ByVal projectFolder As String, ByVal fileName As String) As String
        ' The test output folder is tests/bin/<configuration>/<framework>/, so its parent's name
        ' is the configuration and four parents up is the root; for Release that gives
        ' root/src/bin/Release/net48/PrtCli.exe.
        Dim testOutput As New DirectoryInfo(AppContext.BaseDirectory)
        Dim root As String = testOutput.Parent.Parent.Parent.Parent.FullName
        Return Path.Combine(root, projectFolder, "bin", testOutput.Parent.Name, "net48", fileName)
    End Function

    Private Sub Start(ByVal ParamArray arguments() As String)
        Dim info As New ProcessStartInfo("mono")
        ' Each argument is passed separately, so a path with a space, as in print result.prn,
        ' stays one argument.
        info.ArgumentList.Add(BuiltFile("src", "PrtCli.exe"))
        For Each argument As String In arguments
            info.ArgumentList.Add(argument)
        Next
        info.Environment("SFCS_FOLDER") = faxFolder
        info.Environment("MONO_IOMAP") = "all"
        program = Process.Start(info)
    End Sub

    ' The id of a visible window whose name is exactly the given one, or Nothing.
    Private Shared Function FindWindow(ByVal name As String) As String
        ' The script prints one "id name" line per visible window, since the empty name matches
        ' all of them.
        Dim info As New ProcessStartInfo("sh")
        info.ArgumentList.Add("-c")
        ' xdotool search fails as a whole when a window closes while it looks (and when it finds
        ' none): then it is asked again, a few times.
        info.ArgumentList.Add("ws=$(xdotool search --onlyvisible --name '') || exit 1; for w in $ws; do echo $w ""$(xdotool getwindowname $w)""; done")
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        For attempt As Integer = 1 To 5
            Using lister As Process = Process.Start(info)
                ' Output is read to its end before waiting, so a full pipe cannot stall the
                ' lister.
                Dim lines() As String = lister.StandardOutput.ReadToEnd().Split(ControlChars.Lf)
                lister.WaitForExit()
                If lister.ExitCode = 0 Then
                    For Each line As String In lines
                        ' Splitting at the first space only keeps names that hold spaces, such as
                        ' file paths, whole.
                        Dim idAndName() As String = line.Split(New Char() {" "c}, 2)
                        If idAndName.Length = 2 AndAlso idAndName(1) = name Then Return idAndName(0)
                    Next
                    ' A search that succeeded but found no match answers at once; only failed
                    ' searches are retried, and five failures also give Nothing.
                    Return Nothing
                End If
            End Using
        Next
        Return Nothing
    End Function

    Private Shared Function WaitForWindow(ByVal name As String) As String
        ' It polls 100 times with 200 ms pauses, about 20 seconds, then fails the test.
        For attempt As Integer = 1 To 100
            Dim window As String = FindWindow(name)
            If window IsNot Nothing Then Return window
            Threading.Thread.Sleep(200)
        Next
        Throw New Xunit.Sdk.XunitException("no window named " & name)
    End Function

    Private Shared Sub Xdotool(ByVal arguments As String)
        Process.Start("xdotool", arguments).WaitForExit()
    End Sub

    Private Shared Sub Click(ByVal name As String, Optional ByVal x As Integer = 5)
        ' The pointer moves to x, 5 inside the named window before clicking; each xdotool call is
        ' awaited, so the next step sees its effect.
        Xdotool("mousemove --window " & WaitForWindow(name) & " " & x & " 5 click 1")
    End Sub

    Private Sub TypeFaxNumber(ByVal number As String)
        ' The click lands 150 pixels right of the fax number label's corner, rather than at 5, and
        ' the typing goes wherever that click put focus.
        Click("ＦＡＸ番号(&F):", 150)
        Xdotool("type " & number)
    End Sub

    Private Sub AssertEnded()
        ' Every path that ends, including failed checks, must end within 20 seconds with exit code
        ' 0.
        Assert.True(program.WaitForExit(20000), "PrtCli did not end")
        Assert.Equal(0, program.ExitCode)
    End Sub

    <Theory>
    <InlineData("print.prn")>
    <InlineData("print result.prn")>
    Public Sub Open_ShowsDialogOnFile(ByVal fileName As String)
        Dim namedFile As String = Path.Combine(workFolder, fileName)
        File.WriteAllText(namedFile, "print result")
        Start(namedFile)
        WaitForWindow(SendButton)
        Assert.Null(FindWindow("OK"))
    End Sub

    <Theory>
    <InlineData(Nothing, Nothing, True)>
    <InlineData("missing.prn", Nothing, True)>
    <InlineData("print.prn", "fax", False)>
    <InlineData("print.prn", "fax/Send", False)>
    Public Sub Open_FailedCheckShowsMessageAndEnds(ByVal fileName As String, ByVal removedFolder As String, ByVal fileKept As Boolean)
        ' Removing fax also removes Send and the running marker; in these two cases the program
        ' must delete the print file, while without a valid file argument it keeps it.
        If removedFolder IsNot Nothing Then Directory.Delete(Path.Combine(workFolder, removedFolder), True)
        If fileName Is Nothing Then Start() Else Start(Path.Combine(workFolder, fileName))
        WaitForWindow("OK")
        Assert.Null(FindWindow(SendButton))
        Click("OK")
        AssertEnded()
        Assert.Equal(fileKept, File.Exists(printFile))
    End Sub

    <Fact>
    Public Sub Open_WarnsWhenServiceStoppedAndStillShowsDialog()
        ' Without the marker the service reads as stopped: one warning, then the dialog anyway.
        File.Delete(Path.Combine(faxFolder, "running"))
        Start(printFile)
        Click("OK")
        WaitForWindow(SendButton)
    End Sub

    <Fact>
    Public Sub Send_WritesRequestAndKeepsFile()
        Start(printFile)
        TypeFaxNumber("03-1234-5678")
        Click(SendButton)
        WaitForWindow("OK")
        ' Single also asserts that exactly one request file was written.
        Dim request As String = File.ReadAllText(Directory.GetFiles(sendFolder).Single())
        Assert.Contains("03-1234-5678", request)
        Assert.Contains(printFile, request)
        Click("OK")
        AssertEnded()
        Assert.True(File.Exists(printFile))
    End Sub

    <Fact>
    Public Sub Send_WithoutNumberWarnsAndWritesNothing()
        Start(printFile)
        Click(SendButton)
        Click("OK")
        WaitForWindow(SendButton)
        ' The program must still run a second later, back on its dialog.
        Assert.False(program.WaitForExit(1000))
        Assert.Empty(Directory.GetFiles(sendFolder))
    End Sub

    <Fact>
    Public Sub Send_AfterSendFolderVanishedShowsMessageAndEnds()
        Start(printFile)
        TypeFaxNumber("03-1234-5678")
        ' The folder vanishes after the startup checks passed, so only the send itself meets its
        ' absence; the program must not recreate it.
        Directory.Delete(sendFolder)
        Click(SendButton)
        Click("OK")
        AssertEnded()
        Assert.False(Directory.Exists(sendFolder))
        Assert.True(File.Exists(printFile))
    End Sub

    <Fact>
    Public Sub View_OpensViewerOnFileAndKeepsDialog()
        ' The viewer is copied into the fax folder; its window title and the label showing the
        ' file path prove which file it was given.
        File.Copy(BuiltFile(Path.Combine("stubs", "SfCsVw"), "SfCsVw.exe"), Path.Combine(faxFolder, "SfCsVw.exe"))
        Start(printFile)
        Click("表示(&V)")
        Dim viewer As String = WaitForWindow("ビューア")
        WaitForWindow(printFile)
        Xdotool("windowkill " & viewer)
        Assert.False(program.HasExited)
        Assert.NotNull(FindWindow(SendButton))
        Assert.True(File.Exists(printFile))
    End Sub

    <Fact>
    Public Sub Cancel_DeletesFileAndEnds()
        Start(printFile)
        Click("キャンセル")
        AssertEnded()
        ' Cancel deletes the print file, unlike sending and viewing, which keep it.
        Assert.False(File.Exists(printFile))
    End Sub
End Class
