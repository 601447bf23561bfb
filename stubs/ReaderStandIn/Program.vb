' Stand-in for the RFID reader device (a plain replacement so that the library and the program
' can run on a machine without the hardware; not the maker's firmware).
' It listens on TCP 127.0.0.1:PORT, speaks the reader's frame protocol
'   02 ADR CMD LEN DATA 03 SUM 0D   (SUM = low byte of the sum of STX..ETX)
' and takes its tags from the text file given on the command line (format: README).
' Usage: ReaderStandIn.exe PORT TAGFILE
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading

Public Module Program

    Private ReadOnly LogLock As New Object

    Public Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: ReaderStandIn.exe PORT TAGFILE")
            Return 2
        End If
        Dim file As TagFile = TagFile.Load(args(1))
        Dim reader As New Reader(file)
        Call New UnitSearch(file).Start()
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Log("listening on 127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & ", " & reader.Tags.Count & " tags")
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                client.NoDelay = True
                Log("connected " & client.Client.RemoteEndPoint.ToString())
                Try
                    Serve(reader, client.GetStream())
                Catch ex As IOException
                Catch ex As ObjectDisposedException
                End Try
                reader.Detach()
                Log("closed")
            End Using
        Loop
    End Function

    ''' <summary>Reads frames until the peer closes, answering each one.</summary>
    Private Sub Serve(reader As Reader, stream As NetworkStream)
        Dim link As New Link(stream)
        reader.Attach(link)
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit Do
            If b <> 2 Then Continue Do
            Dim head(2) As Byte
            If Not ReadFull(stream, head, 3) Then Exit Do
            Dim data(head(2) - 1) As Byte
            Dim tail(2) As Byte
            If Not ReadFull(stream, data, data.Length) OrElse Not ReadFull(stream, tail, 3) Then Exit Do
            Dim frame As Byte() = Frames.Build(head(0), head(1), data)
            frame(frame.Length - 2) = tail(1)
            Log("RX " & Hex(frame))
            If Frames.Sum(frame) <> tail(1) Then
                link.Send(head(0), &H31, {66})
            Else
                reader.Handle(head(0), head(1), data)
            End If
        Loop
    End Sub

    Private Function ReadFull(stream As Stream, buf As Byte(), count As Integer) As Boolean
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = stream.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Public Sub Log(text As String)
        SyncLock LogLock
            Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & text)
        End SyncLock
    End Sub

    Public Function Hex(bytes As Byte()) As String
        Return BitConverter.ToString(bytes).Replace("-", " ")
    End Function

End Module

''' <summary>Frame layout shared by requests, replies and reports.</summary>
Public Module Frames
    Public Function Build(adr As Byte, code As Byte, data As Byte()) As Byte()
        Dim f(data.Length + 6) As Byte
        f(0) = 2 : f(1) = adr : f(2) = code : f(3) = CByte(Math.Min(data.Length, 255))
        Array.Copy(data, 0, f, 4, data.Length)
        f(data.Length + 4) = 3
        f(data.Length + 5) = Sum(f)
        f(data.Length + 6) = &HD
        Return f
    End Function

    ''' <summary>Low byte of the sum from STX through ETX.</summary>
    Public Function Sum(f As Byte()) As Byte
        Dim s As Integer = 0
        For i As Integer = 0 To f.Length - 3
            s += f(i)
        Next
        Return CByte(s And &HFF)
    End Function
End Module

''' <summary>One connection; replies and reports are written whole, one at a time.</summary>
Public Class Link
    Private ReadOnly m_Stream As Stream
    Private ReadOnly m_Lock As New Object

    Public Sub New(stream As Stream)
        m_Stream = stream
    End Sub

    Public Sub Send(adr As Byte, code As Byte, data As Byte())
        Dim f As Byte() = Frames.Build(adr, code, data)
        SyncLock m_Lock
            m_Stream.Write(f, 0, f.Length)
            m_Stream.Flush()
        End SyncLock
        Program.Log("TX " & Program.Hex(f))
    End Sub
End Class
