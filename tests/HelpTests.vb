Imports System.Windows.Forms

''' <summary>The main window's Help menu: About, and Check for updates against stubs/UpdateServer.</summary>
Public Class HelpTests
    Inherits WindowTests

    ''' <summary>
    ''' The About item is found by its text, not its name, and Single fails unless exactly one
    ''' item's text starts with "About ". The second Single also requires exactly one About window
    ''' to be open.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsTheProgramVersion()
        Dim f As frmSDOF = MainWindow()
        CType(Item(f, "HelpToolStripButton1"), ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text.StartsWith("About ")).PerformClick()
        Dim about As frmAbout = Application.OpenForms.OfType(Of frmAbout).Single
        Assert.Equal("Version 1.0.0", Ctl(Of Label)(about, "lblVersion").Text)
        Click(about, "btnClose")
        Assert.Empty(Application.OpenForms.OfType(Of frmAbout))
    End Sub

    ''' <summary>Help > Donate opens its window; the toolbar's Donate brings the same one back.</summary>
    <Fact>
    Public Sub DonateOpensOneWindow()
        ' Assert.Same and Single together require the toolbar's Donate to reuse the window the
        ' menu opened, not open a second one.
        Dim f As frmSDOF = MainWindow()
        Item(f, "DonateToolStripMenuItem").PerformClick()
        Dim donate As frmDonate = Application.OpenForms.OfType(Of frmDonate).Single
        Item(f, "tsDonate").PerformClick()
        Assert.Same(donate, Application.OpenForms.OfType(Of frmDonate).Single)
    End Sub

    ''' <summary>
    ''' The stand-in download server runs on a free port and the program reaches it as its HTTP
    ''' proxy, as the README starts it.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheckTellsUpToDateOrNewer()
        ' GetTempFileName creates an empty file. Its path goes to the server, and the test
        ' rewrites the file between the two checks so that the second check sees 1.0.1.
        Dim version As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(version, "1.0.0" & vbLf)
        ' Binding port 0 on loopback lets the system pick a free port. The listener is stopped
        ' right after, so the server can bind that port itself.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        ' The server's Main is found by reflection and given the port and the version file path.
        ' The thread is a background thread, so it never keeps the test process alive.
        Dim server As New Threading.Thread(Sub() Reflection.Assembly.Load("UpdateServer").GetType("UpdateServer.UpdateServer") _
            .GetMethod("Main", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static) _
            .Invoke(Nothing, New Object() {New String() {port.ToString, version}})) With {.IsBackground = True}
        server.Start()
        ' Ready once it takes a connection.
        Dim until As Date = Date.Now.AddSeconds(10)
        ' Polls every 50 ms until a connection succeeds. Once ten seconds have passed, the
        ' exception filter no longer matches, so a server that never starts fails the test instead
        ' of looping forever.
        Do
            Try
                Call New Net.Sockets.TcpClient("127.0.0.1", port).Close()
                Exit Do
            Catch ex As Net.Sockets.SocketException When Date.Now < until
                Threading.Thread.Sleep(50)
            End Try
        Loop
        ' DefaultWebProxy is process-wide, so the old value is saved here and restored in Finally;
        ' otherwise later tests would keep routing through this port.
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
        Dim f As New frmSDOF
        Try
            Using boxes As New Boxes("OK")
                Item(f, "CheckForUpdatesToolStripMenuItem").PerformClick()
                IO.File.WriteAllText(version, "1.0.1")
                Item(f, "CheckForUpdatesToolStripMenuItem").PerformClick()
                ' One box per check. The first box reports 1.0.0 as up to date; the second reports
                ' the newer 1.0.1 written in between.
                Assert.Equal(2, boxes.Texts.Count)
                Assert.Contains("(v1.0.0) is up to date with the latest version (v1.0.0)", boxes.Texts(0))
                Assert.StartsWith("A newer version", boxes.Texts(1))
                Assert.Contains("(v1.0.1)", boxes.Texts(1))
            End Using
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
            IO.File.Delete(version)
        End Try
    End Sub
End Class
