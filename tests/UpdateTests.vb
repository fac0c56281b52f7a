Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices
Imports UpdateMeterijal

''' <summary>
''' The updater's jobs through frmMain, in a run folder that holds the updater and the stand-in
''' robno_materijal.exe 1.0.0.10, against an HTTP listener on 127.0.0.1 that serves the update
''' folder.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "update-" & Path.GetRandomFileName())
    ''' <summary>
    ''' Read once from the build; it serves as the local exe, and plus one byte as the served one,
    ''' so byte comparisons show which copy lies in a folder.
    ''' </summary>
    Private ReadOnly standIn As Byte() = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Biznis11.exe"))
    ''' <summary>
    ''' Maps the last segment of a request's URL to the body sent back; Publish replaces verzija.txt
    ''' between requests.
    ''' </summary>
    Private ReadOnly served As New Dictionary(Of String, Byte())
    Private ReadOnly listener As New HttpListener()

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "home"))
        File.WriteAllBytes(Path.Combine(folder, "robno_materijal.exe"), standIn)
        Directory.SetCurrentDirectory(folder)
        ' The updater works in the folder it lies in: here its copy in the run folder. Mono's runtime
        ' keeps My.Application.Info in this field.
        Dim updater As String = Path.Combine(folder, "UpdateMeterijal.exe")
        File.Copy(GetType(frmMain).Assembly.Location, updater)
        Dim info As FieldInfo = GetType(ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance)
        info.SetValue(Global.UpdateMeterijal.My.MyProject.Application, New AssemblyInfo(Assembly.LoadFile(updater)))
        ' Downloads go under USERPROFILE, which is why the tests look in home/Downloads.
        Environment.SetEnvironmentVariable("USERPROFILE", Path.Combine(folder, "home"))

        ' The newer exe differs from the local one by a byte after its end, and still runs.
        served("robno_materijal.exe") = standIn.Concat({CByte(0)}).ToArray()
        served("robno_materijal.pdb") = Text.Encoding.ASCII.GetBytes("pdb")
        ' Binding to port 0 lets the system choose a free port; the probe is stopped so the
        ' listener can take the same port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/robno2023/materijal/"
        probe.Stop()
        listener.Prefixes.Add(url)
        listener.Start()
        ' A background thread, so a server still blocked in GetContext doesn't keep the test
        ' process alive.
        Dim server As New Thread(AddressOf Serve) With {.IsBackground = True}
        server.Start()
        Global.UpdateMeterijal.My.MySettings.Default("UpdateUrl") = url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
        TakeQuit()
        KillAll(Running(folder))
        Process.Start("rm", "-rf """ & folder & """").WaitForExit()
    End Sub

    ''' <summary>
    ''' Serves one request at a time; after Dispose closes the listener, GetContext throws, and the
    ''' filter swallows the exception only once the listener has stopped.
    ''' </summary>
    Private Sub Serve()
        Try
            Do
                Dim context As HttpListenerContext = listener.GetContext()
                Dim body As Byte() = Nothing
                If served.TryGetValue(context.Request.Url.Segments.Last(), body) Then
                    context.Response.OutputStream.Write(body, 0, body.Length)
                Else
                    ' An unknown name, such as a file missing from served, gets 404 with an empty
                    ' body.
                    context.Response.StatusCode = 404
                End If
                context.Response.Close()
            Loop
        Catch ex As Exception When Not listener.IsListening
        End Try
    End Sub

    Private Sub Publish(version As String)
        ' The version goes out as ASCII text ending in a line feed.
        served("verzija.txt") = Text.Encoding.ASCII.GetBytes(version & vbLf)
    End Sub

    ''' <summary>
    ''' Starts the old program under a copy of the runtime named robno_materijal, since Mono names a
    ''' process after its runtime binary.
    ''' </summary>
    Private Function StartOldProgram() As Process
        Dim runtime As String = Path.Combine(folder, "robno_materijal")
        ' Under Mono MainModule is the runtime binary, so the copy runs the old exe under a
        ' process named robno_materijal.
        File.Copy(Process.GetCurrentProcess().MainModule.FileName, runtime)
        Return Process.Start(New ProcessStartInfo(runtime, "robno_materijal.exe") With {.UseShellExecute = False, .WorkingDirectory = folder})
    End Function

    ''' <summary>Shows the updater as the program does, and runs it until it ends.</summary>
    Private Sub RunUpdater()
        Dim updater As New frmMain()
        updater.Show()
        ' The updater disposes itself when it is done; twenty seconds leaves room for the download
        ' and the copy.
        Assert.True(PumpUntil(Function() updater.IsDisposed, 20))
    End Sub

    <Fact>
    Public Sub UpToDateStartsTheProgramAndEnds()
        ' The same version as the local exe: the updater asks nothing, downloads nothing and only
        ' starts the program.
        Publish("1.0.0.10")

        RunUpdater()

        Assert.True(PumpUntil(Function() Running(folder & "\robno_materijal.exe").Any(), 10))
        Assert.False(Directory.Exists(Path.Combine(folder, "home/Downloads")))
    End Sub

    <Fact>
    Public Sub NewerVersionEndsTheRunningProgramOnYesThenDownloadsCopiesAndStarts()
        Publish("1.0.0.11")
        Dim old As Process = StartOldProgram()

        ' Answering Yes to the single question ends the old program, downloads both files into
        ' prodajaupdate, copies them over the run folder and starts the program again.
        Using boxes As New MsgBoxes(DialogResult.Yes)
            RunUpdater()
            Assert.Single(boxes.Texts)
        End Using

        ' WaitForExit returns False if the old program is still running after five seconds.
        Assert.True(old.WaitForExit(5000))
        For Each name As String In {"robno_materijal.exe", "robno_materijal.pdb"}
            Assert.Equal(served(name), File.ReadAllBytes(Path.Combine(folder, "home/Downloads/prodajaupdate", name)))
            Assert.Equal(served(name), File.ReadAllBytes(Path.Combine(folder, name)))
        Next
        Assert.True(PumpUntil(Function() Running(folder & "\robno_materijal.exe").Any(), 10))
    End Sub

    <Fact>
    Public Sub StartedFromAnotherFolderUpdatesAndStartsTheProgramInItsOwnFolder()
        Publish("1.0.0.11")
        ' From another current folder the update still lands beside the updater, since its folder
        ' comes from My.Application.Info.
        Directory.SetCurrentDirectory(Path.Combine(folder, "home"))

        RunUpdater()

        Assert.Equal(served("robno_materijal.exe"), File.ReadAllBytes(Path.Combine(folder, "robno_materijal.exe")))
        Assert.True(PumpUntil(Function() Running(folder & "\robno_materijal.exe").Any(), 10))
    End Sub

    <Fact>
    Public Sub NoLeavesTheRunningProgramAndChangesNothing()
        Publish("1.0.0.11")
        Dim old As Process = StartOldProgram()

        ' Answering No leaves the old program running, the exe unchanged byte for byte and no pdb
        ' copied.
        Using New MsgBoxes(DialogResult.No)
            RunUpdater()
        End Using

        Assert.False(old.HasExited)
        Assert.Equal(standIn, File.ReadAllBytes(Path.Combine(folder, "robno_materijal.exe")))
        Assert.False(File.Exists(Path.Combine(folder, "robno_materijal.pdb")))
    End Sub

    <Fact>
    Public Sub VersionsCompareAsNumbers()
        Using updater As New frmMain()
            For Each published In {("1.0.0.11", True), ("1.0.0.10", False), ("1.0.0.9", False)}
                Publish(published.Item1)
                Assert.Equal(published.Item2, updater.VersionWeb() > updater.VersionLocal())
            Next
        End Using
    End Sub

End Class
