Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API
Imports Xunit

''' <summary>The library's calls that no screen uses, against the stand-in (tags.txt; its tag 4 on antenna 4).</summary>
Public Class LibraryCallsTests
    Implements IClassFixture(Of StandIn)

    Private ReadOnly m_StandIn As StandIn
    ''' <summary>
    ''' UID of tag 4 on antenna 4, written highest byte first.
    ''' </summary>
    Private Const Uid4 As Long = &HE004010000000004

    Public Sub New(standIn As StandIn)
        m_StandIn = standIn
    End Sub

    <Fact>
    Public Sub Iso15693SystemInfoLocksQuietAndRawCommands()
        Dim asi As ASI4API = m_StandIn.Open()
        asi.SelectAntenna(AntennaCh.Ch4)
        Try
            Dim info As New SystemInfo
            Assert.Equal(0, asi.GetSystemInfo(info, Uid4))
            ' The tag is expected to report 8 blocks of 4 bytes, AFI 7 and DSFID 3. The values are
            ' widened to Long so they can be compared in one array.
            Assert.Equal({Uid4, 8L, 4L, 7L, 3L}, {info.Uid, CLng(info.BlockCount), CLng(info.BlockSize), CLng(info.Afi), CLng(info.Dsfid)})

            Assert.Equal(0, asi.WriteAFI(&H12, Uid4))
            Assert.Equal(0, asi.WriteDSFID(&H34, Uid4))
            ' Once AFI and DSFID are locked, new writes are refused with STS_RCV_NAK, and system
            ' info still shows &H12 and &H34.
            Assert.Equal(0, asi.LockAFI(Uid4))
            Assert.Equal(0, asi.LockDSFID(Uid4))
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.WriteAFI(&H56, Uid4))
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.WriteDSFID(&H56, Uid4))
            Assert.Equal(0, asi.GetSystemInfo(info, Uid4))
            Assert.Equal({&H12, &H34}, {CInt(info.Afi), CInt(info.Dsfid)})

            ' a locked block refuses a write with the reader's error
            Assert.Equal(0, asi.LockBlock(2, Uid4))
            Dim status As Byte() = Nothing
            ' The security status of 4 blocks from block 0 has one byte per block, and only block
            ' 2 is expected to be locked.
            Assert.Equal(0, asi.GetMBlockSecSt(0, 4, status, Uid4))
            Assert.Equal(New Byte() {0, 0, 1, 0}, status)
            Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.WriteSingleBlock(2, {1, 2, 3, 4}, 4, Uid4))
            ' Byte 4 of the last received frame is passed as the error detail that selects the
            ' message text.
            Assert.Equal("NAK受信:コマンド実行エラー", GetStatusMessage(CInt(AsiStatus.STS_RCV_NAK), asi.m_RecvBuff(4)))

            ' current UID, raw ISO15693 read of block 0, and stay quiet until the field is reset
            Assert.Equal(0, asi.SetCurrentUID(Uid4))
            Dim uid As Long
            Assert.Equal(0, asi.GetCurrentUID(uid))
            Assert.Equal(Uid4, uid)
            Dim raw As Byte() = Nothing
            ' The frame is 11 bytes: two command bytes, the 8 UID bytes in BitConverter order
            ' (lowest first on a little-endian machine), and one final 0.
            Dim cmd As Byte() = Concat({&H22, &H20}, BitConverter.GetBytes(Uid4), {0})
            Assert.Equal(0, asi.ISO15693Command(cmd, cmd.Length, 0, 0, raw))
            Assert.Equal(New Byte() {0, &HA, &HB, &HC, &HD}, raw)
            ' Inventory must fail while the tag is quiet, and must succeed with its UID once
            ' SetRFPower(False) has been called.
            Assert.Equal(0, asi.StayQuiet(True, Uid4))
            Assert.NotEqual(0, asi.Inventory(uid))
            Assert.Equal(0, asi.SetRFPower(False))
            Assert.Equal(0, asi.Inventory(uid))
            Assert.Equal(Uid4, uid)
        Finally
            asi.SelectAntenna(AntennaCh.Ch1)
            asi.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Joins byte arrays in order into one new array, and empty parts add nothing. The FeliCa call
    ''' tests use it too.
    ''' </summary>
    Friend Shared Function Concat(ParamArray parts As Byte()()) As Byte()
        Return parts.SelectMany(Function(p) p).ToArray()
    End Function

    <Fact>
    Public Sub ReaderHardwareCalls()
        Dim asi As ASI4API = m_StandIn.Open()
        Assert.Equal(0, asi.SoundBuzzer(1))
        ' LEDControl's result is compared with the AsiStatus value itself rather than with the
        ' number 0.
        Assert.Equal(AsiStatus.STS_OK, asi.LEDControl(1, 10, 8, {&HAA, &H55}, 5, 2))
        Assert.Equal(0, asi.SetBaudRate(38400))
        Assert.Equal(0, asi.AMI2000_SetDebug(2))
        Assert.Equal(0, asi.SetISO15693RFType(1))
        Dim rfType As Byte
        Assert.Equal(0, asi.GetISO15693RfType(rfType))
        Assert.Equal(1, rfType)
        Assert.Equal(0, asi.SetMode(ModeType.INVENTORY))
        ' After SetReset the mode is expected to read COMMAND, even though INVENTORY was set just
        ' before.
        Assert.Equal(0, asi.SetReset())
        Dim mode As ModeType, flag As ModeFlag
        Assert.Equal(0, asi.GetMode(mode, flag))
        Assert.Equal(ModeType.COMMAND, mode)
        asi.Close()
    End Sub

    <Fact>
    Public Sub ReaderParametersAreKept()
        Dim asi As ASI4API = m_StandIn.Open()
        Assert.Equal(0, asi.SetRWParam(&H10US, {1, 2, 3}, 3))
        Dim memory(2) As Byte
        Assert.Equal(0, asi.GetRWParam(&H10US, memory, 3))
        Assert.Equal(New Byte() {1, 2, 3}, memory)
        ' The value this overload writes with 1 and 2 is later read back by GetProtocolParam(1, 2)
        ' as 9.
        Assert.Equal(0, asi.SetRWParam(CByte(1), CByte(2), CByte(9)))
        Assert.Equal(0, asi.SetProtocolParam(1, 5, &H33))
        Dim value As Byte
        Assert.Equal(0, asi.GetProtocolParam(1, 5, value))
        Assert.Equal(&H33, value)
        Assert.Equal(0, asi.GetProtocolParam(1, 2, value))
        Assert.Equal(9, value)
        Assert.Equal(0, asi.SaveProtocolParam(0))
        Assert.Equal(0, asi.SetSaveParam(False))
        ' After SetInitParam(True), parameter (1, 5) reads 0 again, so the earlier &H33 does not
        ' survive the initialization.
        Assert.Equal(0, asi.SetInitParam(True))
        Assert.Equal(0, asi.GetProtocolParam(1, 5, value))
        Assert.Equal(0, value)
        asi.Close()
    End Sub

    <Fact>
    Public Sub CommandNamesAndHex()
        ' Each name joins the two codes in hex with the command's name.
        Assert.Equal("78(02):StayQuiet", GetCommandName(&H78, &H2))
        Assert.Equal("78(23):ReadMultiBlock", GetCommandName(&H78, &H23))
        Assert.Equal("0A", ByteToHex(10))
    End Sub

End Class
