Imports System.Diagnostics

''' <summary>
''' The program started on its own, as the README starts it, driven with xdotool on the display.
''' </summary>
Public Class ProgramRun
    Implements IDisposable

    Private ReadOnly program As Process
    Private window As String

    Public Sub New(ByVal workDir As String)
        Dim info As New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {.WorkingDirectory = workDir, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        program = Process.Start(info)
    End Sub

    Private Shared Function Xdotool(ByVal args As String) As String
        Using run As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>Waits for the window with exactly this title and presses the key in it.</summary>
    Public Sub Answer(ByVal title As String, ByVal key As String)
        Dim id As String = WaitFor("^" & title & "$")
        Xdotool("windowfocus --sync " & id & " key " & key)
    End Sub

    ''' <summary>xdotool's own search does not match these titles, so the names are compared here.</summary>
    Private Function WaitFor(ByVal title As String) As String
        For i As Integer = 1 To 120
            For Each id As String In Xdotool("search --name .").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If Text.RegularExpressions.Regex.IsMatch(Xdotool("getwindowname " & id), title) Then Return id
            Next
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException(title)
    End Function

    ''' <summary>Clicks at a point of the main window.</summary>
    Public Sub ClickMenu(ByVal x As Integer, ByVal y As Integer)
        If window Is Nothing Then window = WaitFor("^单词益友") : Threading.Thread.Sleep(3000)
        Xdotool("mousemove --window " & window & " " & x & " " & y & " click 1")
        Threading.Thread.Sleep(1000)
    End Sub

    Public Function Exited(ByVal seconds As Integer) As Boolean
        Return program.WaitForExit(seconds * 1000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not program.HasExited Then program.Kill()
        program.Dispose()
    End Sub
End Class
