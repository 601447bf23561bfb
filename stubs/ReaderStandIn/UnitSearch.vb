' Part of the reader stand-in: answers the network-unit search on UDP 127.0.0.1 (port from the
' tags file's reader line, udp=16724 by default, udp=0 for none).
' Packet: [0] ID (1 = search) [1] [2] parameters [3..4] sequence [5..6] data length (little-endian),
' then the data; the answer carries MAC (6 bytes), serial number (6 ASCII) and version
' (major, minor, build as UInt16 little-endian).
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class UnitSearch
    Private ReadOnly m_File As TagFile

    Public Sub New(file As TagFile)
        m_File = file
    End Sub

    Public Sub Start()
        Dim port As Integer = CInt(m_File.Setting("udp", "16724"))
        If port = 0 Then Return
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, port))
        Program.Log("unit search on udp 127.0.0.1:" & port)
        Dim t As New Thread(Sub() Serve(udp))
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Serve(udp As UdpClient)
        Do
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim packet As Byte() = udp.Receive(from)
            Program.Log("UDP RX " & Program.Hex(packet))
            If packet.Length < 7 OrElse packet(0) <> 1 Then Continue Do
            Dim version As String() = m_File.Setting("unitver", "1.2.300").Split("."c)
            Dim data As New List(Of Byte)
            data.AddRange(TagFile.HexBytes(m_File.Setting("mac", "0080C8000001")))
            data.AddRange(Text.Encoding.ASCII.GetBytes(m_File.Setting("serial", "S00001").PadRight(6).Substring(0, 6)))
            data.Add(CByte(version(0)))
            data.Add(CByte(version(1)))
            data.AddRange(BitConverter.GetBytes(CUShort(version(2))))
            Dim reply As New List(Of Byte)(packet.Take(5))
            reply.AddRange(BitConverter.GetBytes(CUShort(data.Count)))
            reply.AddRange(data)
            udp.Send(reply.ToArray(), reply.Count, from)
            Program.Log("UDP TX " & Program.Hex(reply.ToArray()))
        Loop
    End Sub
End Class
