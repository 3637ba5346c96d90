' One run of the built program as its user starts it (MONO_IOMAP=all, in its own process on the
' test run's display), beside the PCDLRN stand-in holding a part program, driven with xdotool.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Session
    Implements IDisposable

    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Parts As String = Path.Combine(Home, "parts")
    Public ReadOnly PartProgram As String = Path.Combine(Parts, "P1.prg")
    Private ReadOnly StandIn As Process
    Private App As Process

    Public Sub New(Optional ByVal WithStandIn As Boolean = True)
        Directory.CreateDirectory(Parts)
        File.WriteAllText(PartProgram, "PART PROGRAM" & vbLf)
        If WithStandIn Then StandIn = Process.Start(Path.Combine(Root, "stubs", "PCDLRN", "run"), PartProgram)
    End Sub

    Public Sub Start(Optional ByVal Args As String = "")
        Dim mInfo As New ProcessStartInfo("mono", """" & Path.Combine(Root, "src", "bin", "Debug", "net48", "SaveSession.exe") & """ " & Args)
        mInfo.UseShellExecute = False
        mInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        ' The settings and the folder dialog's start folder live in the user's home.
        mInfo.EnvironmentVariables("HOME") = Home
        mInfo.EnvironmentVariables.Remove("XDG_DATA_HOME")
        App = Process.Start(mInfo)
    End Sub

    ' Runs xdotool, waiting at most 20 seconds for a window, and returns its first line of output.
    Private Function Xdo(ByVal Args As String) As String
        Dim mInfo As New ProcessStartInfo("timeout", "20 xdotool " & Args)
        mInfo.UseShellExecute = False
        mInfo.RedirectStandardOutput = True
        Using mProc As Process = Process.Start(mInfo)
            Dim mOut As String = mProc.StandardOutput.ReadToEnd()
            mProc.WaitForExit()
            Return mOut.Split(ControlChars.Lf)(0)
        End Using
    End Function

    ' The visible window whose title matches the pattern, once it shows; "" after 20 seconds.
    Public Function WaitWindow(ByVal Pattern As String) As String
        Return Xdo("search --sync --onlyvisible --name """ & Pattern & """")
    End Function

    Public Function Visible(ByVal Pattern As String) As Boolean
        Return Xdo("search --onlyvisible --name """ & Pattern & """") <> ""
    End Function

    Public Sub Click(ByVal Pattern As String, Optional ByVal X As Integer = 10, Optional ByVal Y As Integer = 10)
        Dim mWindow As String = WaitWindow(Pattern)
        Assert.NotEqual("", mWindow)
        Xdo("mousemove --window " & mWindow & " " & X & " " & Y & " click 1")
        Threading.Thread.Sleep(500)
    End Sub

    Public Sub TypePartNumber(ByVal Number As String)
        Click("^Part$", 156, 35)
        Xdo("type " & Number)
    End Sub

    ' Presses the keys, one at a time, in the window that has the focus.
    Public Sub Keys(ByVal ParamArray Names() As String)
        For Each mName As String In Names
            Xdo("key " & mName)
            Threading.Thread.Sleep(500)
        Next
    End Sub

    Public Function Ended() As Boolean
        Return App.WaitForExit(20000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each mProc As Process In {App, StandIn}
            If mProc IsNot Nothing AndAlso Not mProc.HasExited Then mProc.Kill()
            If mProc IsNot Nothing Then mProc.WaitForExit()
        Next
        Directory.Delete(Home, True)
    End Sub
End Class
