Imports System.Net

''' <summary>
''' Searches the ASI-Net units: the same UDP search as frmUnitSearch (to the search address of
''' ALDAFEN.ini), collecting the address, MAC and version of every unit that answers.
''' </summary>
Public Class clsXPort

    Private Const SEARCH_PORT As Integer = &H4154
    Private Const LOCAL_PORT As Integer = 50001

    ''' <summary>Returns the number of units found; the arrays hold one entry per unit.</summary>
    Public Function SearchXPort(ByRef ip() As String, ByRef mac() As String, ByRef version() As String) As Integer
        Dim ips As New List(Of String), macs As New List(Of String), versions As New List(Of String)
        Dim udp As New clsUdp
        If udp.Bind(LOCAL_PORT) Then
            If udp.SendData(UDP_PacketID.ID_SEARCH, 1, 1, 0, Nothing, READ_INI_FILE("UNIT_SEARCH", "ADDRESS", "255.255.255.255"), SEARCH_PORT) Then
                Dim remoteEP As IPEndPoint = Nothing
                Dim packet() As Byte = Nothing
                While udp.RecvPacket(remoteEP, packet, 250)
                    Dim length As Integer = udp.AnalizePacket(packet)
                    If length >= 12 AndAlso Not ips.Contains(remoteEP.Address.ToString) Then
                        ips.Add(remoteEP.Address.ToString)
                        macs.Add(String.Join(":", packet.Skip(7).Take(6).Select(Function(b) b.ToString("X2"))))
                        versions.Add(If(length >= 16, packet(19).ToString("00") & "." & packet(20).ToString("00") & "." & BitConverter.ToUInt16(packet, 21).ToString("000"), "---"))
                    End If
                End While
            End If
            udp.Close()
        End If
        ip = ips.ToArray()
        mac = macs.ToArray()
        version = versions.ToArray()
        Return ips.Count
    End Function

End Class
