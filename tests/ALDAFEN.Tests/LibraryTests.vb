Imports System.Net
Imports System.Net.Sockets
Imports AlnoNex.Asi
Imports Xunit

Public Class LibraryTests

    ''' <summary>
    ''' Binding port 0 lets the system pick a free port. The listener is then stopped, so nothing
    ''' answers there.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub ConnectWhereNothingListensReturnsTheSocketError()
        Dim asi As New ASI4API()
        ' A refused connection returns -11 and the connection stays closed. A Disconnect after
        ' that returns 7.
        Assert.Equal(-11, CInt(asi.Connect("127.0.0.1", FreePort())))
        Assert.False(asi.IsOpen)
        Assert.Equal(7, asi.Disconnect())
    End Sub

    <Fact>
    Public Sub RepliesWithAWrongChecksumAreRefused()
        ' a peer that answers each frame with an empty reply whose SUM byte is off by one: no reader is found
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim peer As New Threading.Thread(Sub()
                                             Using c As TcpClient = l.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                                 Try
                                                     Do
                                                         Dim head(3) As Byte
                                                         For i As Integer = 0 To 3
                                                             ' When the client closes, ReadByte returns -1 and
                                                             ' CByte throws, which leaves the loop through the
                                                             ' empty Catch.
                                                             head(i) = CByte(s.ReadByte())
                                                         Next
                                                         ' head(3) is the data length, and the rest of the
                                                         ' frame is that many bytes plus 3. For the head 02
                                                         ' 00 4F 02, 2 + 3 = 5 more bytes are skipped.
                                                         For i As Integer = 1 To head(3) + 3
                                                             s.ReadByte()
                                                         Next
                                                         ' The sum adds every reply byte before it, and the
                                                         ' value sent is one more. For 00 4F the sum is 2 + 0
                                                         ' + 79 + 3 = 84, sent as 85.
                                                         Dim sum As Integer = 2 + head(1) + head(2) + 3
                                                         s.Write({2, head(1), head(2), 0, 3, CByte((sum + 1) And &HFF), &HD}, 0, 7)
                                                     Loop
                                                 Catch ex As Exception
                                                 End Try
                                             End Using
                                         End Sub)
        ' A background thread does not keep the test process alive while the loop is still blocked
        ' in a read.
        peer.IsBackground = True
        peer.Start()
        Dim asi As New ASI4API()
        ' With every reply refused, Connect reports the model UNKOWN.
        Assert.Equal(ASI4API.AsiModel.UNKOWN, asi.Connect("127.0.0.1", CType(l.LocalEndpoint, IPEndPoint).Port))
        asi.Disconnect()
        l.Stop()
    End Sub

    <Fact>
    Public Sub UidTurnsBetweenFrameBytesTextAndLong()
        Dim frame As Byte() = {2, 0, &H64, 8, &H11, &H22, &H33, &H44, &H55, &H66, 4, &HE0}
        ' Frame bytes from offset 4 hold the UID lowest byte first. For example, 11 22 33 44 55 66
        ' 04 E0 becomes &HE004665544332211, and both the text and the array put the highest byte
        ' first.
        Dim uid As Long = ASI4API.GetUid(frame, 4)
        Assert.Equal("E004665544332211", ASI4API.UidToString(uid))
        Assert.Equal(uid, ASI4API.GetUid("E004665544332211"))
        Assert.Equal(New Byte() {&HE0, 4, &H66, &H55, &H44, &H33, &H22, &H11}, ASI4API.UidToArray(uid))
    End Sub

End Class
