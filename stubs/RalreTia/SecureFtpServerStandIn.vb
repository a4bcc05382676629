' Stand-in for the outside secure FTP server COM component (no COM here): CreateObject finds it by
' its ProgId. It serves the root folder over plain FTP through FubarDev.FtpServer.
Imports FubarDev.FtpServer
Imports FubarDev.FtpServer.AccountManagement.Anonymous
Imports FubarDev.FtpServer.FileSystem.DotNet
Imports Microsoft.Extensions.DependencyInjection

<System.Runtime.InteropServices.ProgId("RalreTia.SecureFtpServer")>
Public Class SecureFtpServerStandIn
    Implements SecureFtpServer

    Private provider As ServiceProvider

    Public Sub About() Implements ISecureFtpServer.About
    End Sub

    ' Serves RootDirectory on LocalPort; a server already running is stopped first.
    Public Sub Start(RootDirectory As String, Optional LocalPort As Integer = 21, Optional LocalAddress As String = Nothing, Optional Backlog As Integer = 0) Implements ISecureFtpServer.Start
        [Stop]()
        Dim services As New ServiceCollection()
        services.Configure(Of DotNetFileSystemOptions)(Sub(opt) opt.RootPath = RootDirectory)
        services.Configure(Of FtpServerOptions)(Sub(opt)
                                                     opt.Port = LocalPort
                                                     If Not String.IsNullOrEmpty(LocalAddress) Then opt.ServerAddress = LocalAddress
                                                 End Sub)
        services.AddFtpServer(Function(builder) builder.UseDotNetFileSystem().EnableAnonymousAuthentication())
        ' Anonymous logins with any password, as FtpWebRequest's "anonymous@".
        services.AddSingleton(Of IAnonymousPasswordValidator, NoValidation)()
        provider = services.BuildServiceProvider()
        provider.GetRequiredService(Of IFtpServerHost)().StartAsync(Threading.CancellationToken.None).Wait()
    End Sub

    ' Stops taking connections until the next Start.
    Public Sub Pause() Implements ISecureFtpServer.Pause
        If provider IsNot Nothing Then provider.GetRequiredService(Of IFtpServer)().PauseAsync(Threading.CancellationToken.None).Wait()
    End Sub

    Public Sub [Stop]() Implements ISecureFtpServer.Stop
        If provider Is Nothing Then Return
        provider.GetRequiredService(Of IFtpServerHost)().StopAsync(Threading.CancellationToken.None).Wait()
        provider.Dispose()
        provider = Nothing
    End Sub
End Class
