Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>Starts the reader stand-in on a free port of 127.0.0.1 for one test class.</summary>
Public Class StandIn
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly m_Process As Process
    Public ReadOnly Output As New Text.StringBuilder

    Public Sub New()
        Me.New(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tags.txt"))
    End Sub

    ''' <summary>A stand-in with another tags file of the test directory.</summary>
    Public Shared Function WithTags(fileName As String) As StandIn
        Return New StandIn(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName))
    End Function

    Protected Sub New(tagFile As String)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReaderStandIn.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & Port & " """ & tagFile & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        m_Process = Process.Start(info)
        Dim ready As New Threading.ManualResetEventSlim
        AddHandler m_Process.OutputDataReceived, Sub(s, e)
                                                     SyncLock Output
                                                         Output.AppendLine(e.Data)
                                                     End SyncLock
                                                     If e.Data IsNot Nothing AndAlso e.Data.Contains("listening") Then ready.Set()
                                                 End Sub
        m_Process.BeginOutputReadLine()
        If Not ready.Wait(20000) Then Throw New TimeoutException("reader stand-in did not start")
    End Sub

    ''' <summary>A library connection to the stand-in over TCP.</summary>
    Public Function Open() As AlnoNex.Asi.ASI4API
        Dim asi As New AlnoNex.Asi.ASI4API()
        Xunit.Assert.Equal(AlnoNex.Asi.ASI4API.AsiModel.HXP100, asi.Connect("127.0.0.1", Port))
        Return asi
    End Function

    ''' <summary>Puts a socat pseudo-terminal at tty in front of the stand-in's port (as the README shows) and returns socat once the link stands.</summary>
    Public Function StartPty(tty As String) As Process
        File.Delete(tty) ' a link an earlier killed socat left would point at another pty
        Dim socat As Process = Process.Start("socat", "pty,link=" & tty & ",raw,echo=0 tcp:127.0.0.1:" & Port)
        Dim until As Date = Date.Now.AddSeconds(10)
        While Not File.Exists(tty) AndAlso Date.Now < until
            Threading.Thread.Sleep(50)
        End While
        Return socat
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            m_Process.Kill()
        Catch
        End Try
    End Sub
End Class
