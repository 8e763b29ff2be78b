Imports System.Net
Imports System.Reflection

Public Class WeatherTests
    <Fact>
    Public Sub ForecastOfTheAreaIsFetchedEachMinuteTakingTurns()
        ' Binding port 0 finds a free port, which is then released, because HttpListener needs a
        ' fixed prefix.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        ' the weather stand-in's files, served as python3 -m http.server serves them for the start command
        Dim requests As New Concurrent.ConcurrentQueue(Of String)
        Dim server As New HttpListener
        server.Prefixes.Add(url)
        server.Start()
        Dim serve As New Threading.Thread(Sub()
                                              While server.IsListening
                                                  Dim context = server.GetContext()
                                                  ' Each requested path is recorded so the test can
                                                  ' count the fetches and check which path was asked
                                                  ' for.
                                                  requests.Enqueue(context.Request.Url.AbsolutePath)
                                                  ' Serves the file under the weather folder in Ui.Dir
                                                  ' that has the same name as the request path.
                                                  Dim body = File.ReadAllBytes(Ui.Dir & "weather" & context.Request.Url.AbsolutePath)
                                                  context.Response.OutputStream.Write(body, 0, body.Length)
                                                  context.Response.Close()
                                              End While
                                          End Sub) With {.IsBackground = True}
        serve.Start()
        Dim ini = Ui.Dir & "shutai.ini"
        Dim shipped = File.ReadAllText(ini)
        ' Points every url= line of the ini at this server; the finally block writes back the
        ' shipped text for later tests.
        File.WriteAllText(ini, Text.RegularExpressions.Regex.Replace(shipped, "url=.*", "url=" & url))
        Try
            Ui.Run(Sub()
                       ' The area is set before Ui.Main, so the fetch made at start already uses
                       ' it.
                       db_Query("UPDATE config_table SET weather_area = '東京' WHERE ID = 1", True)
                       Dim main = Ui.Main()
                       Ui.WaitFor(Function() requests.Count = 1)
                       ' Stopping the form's timer leaves only the reflective Tick calls below to
                       ' move it on.
                       main.nowtime.Stop()
                       ' html_flg is private and is read by reflection; it is expected to be 1
                       ' after the first fetch and 0 after sixty more ticks.
                       Dim turn = Function() GetType(frm_main).GetField("html_flg", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main)
                       Assert.Equal(1, turn())
                       Assert.EndsWith("inet_ok.png", main.PictureBox1.ImageLocation)
                       For i = 1 To 60
                           GetType(frm_main).GetMethod("NowTime_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main.nowtime, EventArgs.Empty})
                       Next
                       Assert.Equal(0, turn())
                   End Sub)
        Finally
            File.WriteAllText(ini, shipped)
            server.Stop()
        End Try
        ' Exactly two fetches, both for the same area path: one at start and one within the sixty
        ' ticks.
        Assert.Equal({"/130010", "/130010"}, requests)
    End Sub
End Class
