' The service's own start, pause, continue and stop, on the runtime.xml in its folder.
Public Class ServiceTests
    Inherits miniFTPServS.miniFTPServS

    ''' <summary>
    ''' Inheriting the service lets the test call its protected start, pause, continue and stop
    ''' handlers directly, without mono-service.
    ''' </summary>
    Public Sub New()
        Init()
    End Sub

    <Fact>
    Public Sub ServesTheConfiguredRootAndAfterPauseAndContinueTheNewOne()
        Dim port As Integer = FreePort()
        WriteRunTime(NewRoot("A"), port, 0)
        OnStart(Nothing)
        Try
            Assert.Equal("A", Fetch(port))

            OnPause()
            ' With wait False, Fetch throws on the first refused connection instead of retrying.
            Assert.Throws(Of Net.WebException)(Function() Fetch(port, False))

            Dim newPort As Integer = FreePort()
            WriteRunTime(NewRoot("B"), newPort, 0)
            OnContinue()
            Assert.Equal("B", Fetch(newPort))
        Finally
            OnStop()
        End Try
        Assert.Throws(Of Net.WebException)(Function() Fetch(port, False))
    End Sub
End Class
