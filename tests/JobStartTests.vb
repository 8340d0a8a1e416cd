''' <summary>
''' Job 1: the program starts, and ends by itself at the licence check.
''' </summary>
<TestFixture>
Public Class JobStartTests
    <Test>
    Public Sub ProgramStartsAndEndsAtTheLicenceCheck()
        Dim exe As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "App.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using app As Process = Process.Start(info)
            Assert.That(app.WaitForExit(60000), [Is].True, "the program did not end by itself")
            Assert.That(app.ExitCode, [Is].EqualTo(0))
        End Using
    End Sub
End Class
