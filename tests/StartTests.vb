Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The built program, started as its users start it.</summary>
Public Class StartTests

    ''' <summary>Job 1: it opens Form1.</summary>
    <Fact>
    Public Sub ProgramOpensItsMainWindow()
        AssertProgramOpensForm1()
    End Sub

    ''' <summary>Job 8: Form1's filling fails, as the table is missing, and the program goes on.</summary>
    <Fact>
    Public Sub ProgramGoesOnAfterAnUnhandledException()
        ShieldingJobTests.Sql("ALTER TABLE M01.Shielding RENAME TO ShieldingAway")
        Try
            AssertProgramOpensForm1()
        Finally
            ShieldingJobTests.Sql("ALTER TABLE M01.ShieldingAway RENAME TO Shielding")
        End Try
    End Sub

    Private Shared Sub AssertProgramOpensForm1()
        Assert.False(WindowOpen("Form1"))
        Dim Program As Process = Process.Start(New ProcessStartInfo("mono", "WindowsApplication1.exe") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Try
            Dim Deadline As Date = Now.AddSeconds(30)
            Do Until WindowOpen("Form1") OrElse Now > Deadline
                Threading.Thread.Sleep(500)
            Loop
            Assert.True(WindowOpen("Form1"))
        Finally
            Process.GetProcessById(Program.Id).Kill()
            Program.WaitForExit()
        End Try
    End Sub

    Private Shared Function WindowOpen(ByVal Title As String) As Boolean
        Dim Windows As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Return Windows.StandardOutput.ReadToEnd().Contains("""" & Title & """:")
    End Function

End Class
