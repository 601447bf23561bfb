Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API
Imports Xunit

''' <summary>The library's FeliCa card and RW-SAM calls that no screen uses, against the FeliCa card of tags.txt (antenna 4).</summary>
Public Class FeliCaCallsTests
    Implements IClassFixture(Of StandIn)

    Private ReadOnly m_StandIn As StandIn
    ''' <summary>
    ''' This is the IDm the tests expect from the FeliCa card. After the authentication step the
    ''' card reports a new IDm, so the poll that follows compares with the returned value instead of
    ''' this one.
    ''' </summary>
    Private Shared ReadOnly IDm As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}

    Public Sub New(standIn As StandIn)
        m_StandIn = standIn
    End Sub

    ''' <summary>A connection to the stand-in with antenna 4, where the cards lie, selected.</summary>
    Private Function Open() As ASI4API
        Dim asi As ASI4API = m_StandIn.Open()
        asi.SelectAntenna(AntennaCh.Ch4)
        Return asi
    End Function

    <Fact>
    Public Sub CardCommandsOfBothGenerationsInformationAndMobileCalls()
        Dim asi As ASI4API = Open()
        Try
            ' raw polling: the older layout gives the answer, the newer its length and the answer
            Dim answer As Byte() = Nothing
            Assert.Equal(0, asi.FeliCa_Command(100, {0, &HFF, &HFF, 0, 0}, 5, answer))
            ' The older overload's answer is checked on its first 9 bytes: one byte of value 1,
            ' then the 8 IDm bytes.
            Assert.Equal(LibraryCallsTests.Concat(New Byte() {1}, IDm), answer.Take(9).ToArray())
            Dim resp(31) As Byte
            Dim respLen As Byte
            Assert.Equal(0, asi.FeliCa_Command(100, 5, {0, &HFF, &HFF, 0, 0}, respLen, resp))
            ' The newer overload fills a caller-sized 32-byte buffer and reports 17 used bytes.
            ' The next check then shows that the older overload's answer is exactly those 17
            ' bytes.
            Assert.Equal(17, CInt(respLen))
            Assert.Equal(answer, resp.Take(respLen).ToArray())

            ' block 1 written through one generation reads back through the other
            Dim block As Byte() = Text.Encoding.ASCII.GetBytes("WRITTEN-BLOCK-01")
            Assert.Equal(0, asi.FeliCa_WriteWithoutEnc(IDm, 1, 1, &H9, block, 16))
            Dim status(1) As Byte
            Dim count As Byte
            Dim data(31) As Byte
            ' Two 2-byte block elements, {&H80, 0} and {&H80, 1}, ask for blocks 0 and 1. These
            ' land at data offsets 0 and 16, and count reports 2 blocks read.
            Assert.Equal(0, asi.FeliCa_ReadWithoutEnc(0, 100, IDm, 1, {&H9US}, 2, 4, {&H80, 0, &H80, 1}, status, count, data))
            Assert.Equal({0, 0, 2}, {CInt(status(0)), CInt(status(1)), CInt(count)})
            Assert.Equal("FELICA00", Text.Encoding.ASCII.GetString(data, 0, 8))
            Assert.Equal(block, data.Skip(16).Take(16).ToArray())
            ' Block 2 is written through the newer overload and read back through the older one,
            ' the reverse of the block 1 round trip.
            Assert.Equal(0, asi.FeliCa_WriteWithoutEnc(0, 100, IDm, 1, {&H9US}, 1, 2, {&H80, 2}, block, status))
            Dim len As Byte
            Assert.Equal(0, asi.FeliCa_ReadWithoutEnc(IDm, 2, 1, &H9, data, len))
            Assert.Equal(block, data.Take(len).ToArray())
            ' a block the card does not have
            Assert.Equal(0, asi.FeliCa_WriteWithoutEnc(0, 100, IDm, 1, {&H9US}, 1, 2, {&H80, 9}, block, status))
            Assert.Equal(New Byte() {&HFF, &HA8}, status)
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.FeliCa_ReadWithoutEnc(IDm, 9, 1, &H9, data, len))

            ' service search, product information and system status from the card's fields
            Dim info(31) As Byte
            Dim infoLen, format As Byte
            ' Index 1 yields the bytes &HB, 0 and index 2 yields &HFF, &HFF. Each time, infoLen
            ' gives the used part of the 32-byte buffer.
            Assert.Equal(0, asi.FeliCa_SearchServiceCode(0, 100, IDm, 1, infoLen, info))
            Assert.Equal(New Byte() {&HB, 0}, info.Take(infoLen).ToArray())
            Assert.Equal(0, asi.FeliCa_SearchServiceCode(0, 100, IDm, 2, infoLen, info))
            Assert.Equal(New Byte() {&HFF, &HFF}, info.Take(infoLen).ToArray())
            Assert.Equal(0, asi.FeliCa_ReqProductInfo(0, 100, IDm, status, infoLen, info))
            Assert.Equal(New Byte() {&HA, &HB, &HC}, info.Take(infoLen).ToArray())
            Assert.Equal(0, asi.FeliCa_GetSystemStatus(0, 100, IDm, status, format, infoLen, info))
            ' Only the format byte and the first two information bytes are checked.
            Assert.Equal({1, 1, 2}, {CInt(format), CInt(info(0)), CInt(info(1))})
            Assert.Equal(0, asi.FeliCa_ChangeParameter(0, 100, 0, IDm, 1))

            ' mobile FeliCa: block information per node, container issuer, push (its checksum checked) and activate
            Dim blockInfo(7) As Byte
            ' Two node codes give eight bytes of block information. The test expects 4, 0, 0, 0
            ' followed by four &HFF bytes.
            Assert.Equal(0, asi.FeliCa_MobileReqBlockInfo(0, 100, IDm, 2, {&H9US, &H1234US}, status, count, blockInfo))
            Assert.Equal(New Byte() {4, 0, 0, 0, &HFF, &HFF, &HFF, &HFF}, blockInfo)
            Dim issuer(15) As Byte
            Assert.Equal(0, asi.FeliCa_MobileGetContainerIssue(0, 100, IDm, issuer))
            Assert.Equal("CONTAINER-ISSUER", Text.Encoding.ASCII.GetString(issuer))
            ' BitConverter reads the IDm in the machine's byte order. On a little-endian machine
            ' the first IDm byte becomes the lowest, giving &H0807060504030201.
            Dim idmValue As Long = BitConverter.ToInt64(IDm, 0)
            Assert.Equal(0, asi.MobileFeliCaPush(idmValue, {1, 2, 3}, 3))
            Assert.Equal(0, asi.MobileFeliCaActive2(idmValue))
            ' The answer is the command code plus one (&HA4 becomes &HA5) followed by the data
            ' sent. The data length 9 is the 8 IDm bytes plus one.
            Assert.Equal(0, asi.MobileFeliCaCommand(10, &HA4, LibraryCallsTests.Concat(IDm, {0}), 9, answer))
            Assert.Equal(LibraryCallsTests.Concat(New Byte() {&HA5}, IDm, {0}), answer)
            ' A 13-byte request (8 IDm bytes plus 5 more) with code &HB0 is expected to be refused
            ' with STS_RCV_NAK.
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.MobileFeliCaCommand(10, &HB0, LibraryCallsTests.Concat(IDm, {4, 1, 2, 0, 0}), 13, answer))

            ' after mutual authentication the card takes a new random IDm
            Dim idi(7), pmi(7), idt(1), newIdm(7) As Byte
            ' An empty key array is passed. The call fills idi, pmi and the two-byte idt that
            ' UpdateRandomId needs next.
            Assert.Equal(0, asi.FeliCa_AuthDes(0, 100, IDm, 1, 0, New Byte() {}, idi, pmi, idt))
            Assert.Equal(0, asi.FeliCa_UpdateRandomId(0, 100, idt, status, newIdm))
            Assert.Equal(0, asi.FeliCa_Command(100, {0, &HFF, &HFF, 0, 0}, 5, answer))
            ' The new IDm returned by UpdateRandomId must be what a fresh poll now reports in
            ' answer bytes 1 to 8.
            Assert.Equal(newIdm, answer.Skip(1).Take(8).ToArray())
            ' Flipping the low bit of the first idt byte gives an idt that no longer matches, and
            ' the call is refused.
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.FeliCa_UpdateRandomId(0, 100, {CByte(idt(0) Xor 1), idt(1)}, status, newIdm))
        Finally
            ' Closing in Finally ends the connection even when an assertion has thrown.
            asi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RwsamUtilityKeysRegisterOnceAndDelete()
        Dim asi As ASI4API = Open()
        Try
            Dim key(31) As Byte
            ' A 32-byte key is registered under id &HA with &H102. Repeating the same registration
            ' is refused, while a different id is accepted.
            Assert.Equal(0, asi.FeliCa_RegRwsamUtilKey(0, &HA, key, &H102))
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.FeliCa_RegRwsamUtilKey(0, &HA, key, &H102))
            Assert.Equal(0, asi.FeliCa_RegRwsamUtilKey(0, &HB, key, &H102))
            ' Deleting id &HA succeeds once. A second delete of the same id returns STS_RCV_NAK.
            Assert.Equal(0, asi.FeliCa_DelRwsamUtilKey(0, &HA, &H102))
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.FeliCa_DelRwsamUtilKey(0, &HA, &H102))
        Finally
            asi.Close()
        End Try
    End Sub
End Class
