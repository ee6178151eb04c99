Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The built program, started as its users start it.</summary>
Public Class StartTests

    ''' <summary>It opens Form1.</summary>
    <Fact>
    Public Sub ProgramOpensItsMainWindow()
        AssertProgramOpensForm1()
    End Sub

    ''' <summary>Form1's filling fails, as the table is missing, and the program goes on.</summary>
    <Fact>
    Public Sub ProgramGoesOnAfterAnUnhandledException()
        ShieldingMaintenanceTests.Sql("ALTER TABLE M01.Shielding RENAME TO ShieldingAway")
        Try
            AssertProgramOpensForm1()
        Finally
            ShieldingMaintenanceTests.Sql("ALTER TABLE M01.ShieldingAway RENAME TO Shielding")
        End Try
    End Sub

    Private Shared Sub AssertProgramOpensForm1()
        Dim Before As Integer = Form1Windows()
        Dim Program As Process = Process.Start(New ProcessStartInfo("mono", "WindowsApplication1.exe") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Try
            Dim Deadline As Date = Now.AddSeconds(30)
            Do Until Form1Windows() > Before OrElse Now > Deadline
                Threading.Thread.Sleep(500)
            Loop
            Assert.True(Form1Windows() > Before)
        Finally
            Process.GetProcessById(Program.Id).Kill()
            Program.WaitForExit()
        End Try
    End Sub

    ''' <summary>How many windows named Form1 the display shows, those of the tests' own forms among them.</summary>
    Private Shared Function Form1Windows() As Integer
        Dim Windows As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Return Text.RegularExpressions.Regex.Matches(Windows.StandardOutput.ReadToEnd(), """Form1"":").Count
    End Function

End Class
