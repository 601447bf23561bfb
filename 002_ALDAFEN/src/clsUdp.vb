Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' UDP link to the network units. A packet is a 7-byte header and its data:
''' [0] packet ID (UDP_PacketID), [1] [2] two parameter bytes, [3..4] sequence number, [5..6] data
''' length (both little-endian), then the data. A reply carries the request's ID and sequence number.
''' Every call returns False on failure instead of throwing.
''' </summary>
Public Class clsUdp

    Public Const HEADER_SIZE As Integer = 7

    Private m_Client As UdpClient
    Private m_Sequence As UShort = 0

    ''' <summary>Opens the local port the replies come back to.</summary>
    Public Function Bind(ByVal localPort As Integer) As Boolean
        Try
            m_Client = New UdpClient(localPort)
            m_Client.EnableBroadcast = True
            Return True
        Catch ex As Exception
            m_Client = Nothing
            Return False
        End Try
    End Function

    ''' <summary>Sends one packet to ipAddress:port.</summary>
    Public Function SendData(ByVal id As Byte, ByVal param1 As Byte, ByVal param2 As Byte, ByVal dataLength As Integer,
                             ByVal data As Byte(), ByVal ipAddress As String, ByVal port As Integer) As Boolean
        Try
            Dim packet(HEADER_SIZE + dataLength - 1) As Byte
            m_Sequence = CUShort((m_Sequence + 1) And &HFFFF)
            packet(0) = id
            packet(1) = param1
            packet(2) = param2
            BitConverter.GetBytes(m_Sequence).CopyTo(packet, 3)
            BitConverter.GetBytes(CUShort(dataLength)).CopyTo(packet, 5)
            If dataLength > 0 Then Buffer.BlockCopy(data, 0, packet, HEADER_SIZE, dataLength)
            m_Client.Send(packet, packet.Length, ipAddress, port)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Waits up to timeout ms for one packet; False on time-out or error.</summary>
    Public Function RecvPacket(ByRef remoteEP As IPEndPoint, ByRef packet As Byte(), ByVal timeout As Integer) As Boolean
        Try
            m_Client.Client.ReceiveTimeout = timeout
            Dim from As New IPEndPoint(Net.IPAddress.Any, 0)
            packet = m_Client.Receive(from)
            remoteEP = from
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Length of the data after the header, or -1 when the packet is shorter than it says.</summary>
    Public Function AnalizePacket(ByVal packet As Byte()) As Integer
        If packet Is Nothing OrElse packet.Length < HEADER_SIZE Then Return -1
        Dim length As Integer = BitConverter.ToUInt16(packet, 5)
        If packet.Length < HEADER_SIZE + length Then Return -1
        Return length
    End Function

    Public Sub Close()
        Try
            If m_Client IsNot Nothing Then m_Client.Close()
        Catch ex As Exception
        End Try
        m_Client = Nothing
    End Sub

End Class
