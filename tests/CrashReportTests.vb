Imports System.IO
Imports System.Net.Sockets
Imports Xunit
Imports Valmelor

''' <summary>An exception nothing catches, reported to the stand-in bug-report service that src/app.config points at.</summary>
<Collection("Program")>
Public Class CrashReportTests
    <Fact>
    Public Sub YesSendsTheReportWithTheExceptionAndTheMachineID()
        ' A fresh file name for each run keeps reports from an earlier run out of the assertions.
        Dim store As String = Path.Combine(Path.GetTempPath, "valmelor-reports-" & Guid.NewGuid.ToString & ".txt")
        Dim svc As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "BugReportService.exe") & """ 8765 """ & store & """") With {.UseShellExecute = False})
        Try
            ' Polls the port up to 50 times, 200 ms apart, until the service accepts a connection;
            ' after that the test goes on regardless.
            For i As Integer = 1 To 50
                Try
                    Using c As New TcpClient("127.0.0.1", 8765) : End Using
                    Exit For
                Catch ex As SocketException
                    Threading.Thread.Sleep(200)
                End Try
            Next
            Dim crash As Exception = Nothing
            ' Thrown and caught so that the exception carries a stack trace, as an unhandled one
            ' would.
            Try
                Throw New InvalidDataException("Broken data file")
            Catch ex As Exception
                crash = ex
            End Try
            ' The service's address, as src/app.config sets it for the program.
            Settings.Default("Biorhythms_Plus__ValmelorServices_BugReport") = "http://127.0.0.1:8765/BugReport.asmx"
            Dim args As New Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs(False, crash)
            ' The handler waits on a modal box; every 500 ms this thread-pool timer marshals onto
            ' each open MBContainerWindow and runs b1_Click of its first control, which is the
            ' answer the test's name calls Yes.
            Dim answer As New Threading.Timer(Sub()
                                                  For Each w As MBContainerWindow In Application.OpenForms.OfType(Of MBContainerWindow).ToList
                                                      w.BeginInvoke(Sub() Run(w.Controls(0), "b1_Click", Nothing, EventArgs.Empty))
                                                  Next
                                              End Sub, Nothing, 500, 500)
            Run(Valmelor.My.MyProject.Application, "MyApplication_UnhandledException", Nothing, args)
            answer.Dispose()
            Dim report As String = File.ReadAllText(store)
            Assert.Contains("aType: System.IO.InvalidDataException" & vbLf, report)
            Assert.Contains("aMessage: Broken data file" & vbLf, report)
            ' The machine ID is sent as 20 upper-case hexadecimal characters.
            Assert.Matches("aCID: [0-9A-F]{20}\n", report)
            ' It was passed in as False, so the handler itself must set it.
            Assert.True(args.ExitApplication)
        Finally
            svc.Kill()
            File.Delete(store)
        End Try
    End Sub

    <Fact>
    Public Sub MachineIDIsTheSameOnEveryCall()
        Dim first As String = CStr(Run(Valmelor.My.MyProject.Application, "GetCID"))
        Assert.Equal(20, first.Length)
        Assert.Equal(first, CStr(Run(Valmelor.My.MyProject.Application, "GetCID")))
    End Sub
End Class
