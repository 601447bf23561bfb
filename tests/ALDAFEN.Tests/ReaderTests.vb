Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API
Imports Xunit

''' <summary>The library's link and ISO15693 calls against the reader stand-in.</summary>
Public Class ReaderTests
    Implements IClassFixture(Of StandIn)

    ''' <summary>
    ''' xUnit creates the StandIn once for this class through IClassFixture; each test opens and
    ''' closes its own ASI4API link to it.
    ''' </summary>
    Private ReadOnly m_StandIn As StandIn
    ''' <summary>
    ''' Uid1 and Uid2 are the two tags the tests expect in front of antenna channel 1.
    ''' </summary>
    Private Const Uid1 As Long = &HE004010000000001
    Private Const Uid2 As Long = &HE004010000000002

    Public Sub New(standIn As StandIn)
        m_StandIn = standIn
    End Sub

    <Fact>
    Public Sub ConnectOverTcpGivesModelAndVersion()
        Dim asi As ASI4API = m_StandIn.Open()
        Dim version As String = "", versionDate As String = ""
        ' Calls return 0 on success. Version and date come back through ByRef strings.
        Assert.Equal(0, asi.GetVersion(version, versionDate))
        Assert.Equal("3.18", version)
        Assert.Equal("240101", versionDate)
        Assert.Equal(ConnectionDevice.TCP, asi.DeviceType)
        asi.Close()
        Assert.False(asi.IsOpen)
    End Sub

    <Fact>
    Public Sub ConnectOverSerialThroughSocatPseudoTerminal()
        Dim tty As String = IO.Path.Combine(IO.Path.GetTempPath(), "ttyASI" & m_StandIn.Port)
        ' StartPty returns the socat process that joins a pseudo-terminal at tty to the StandIn.
        ' Finally kills it even when an assert fails.
        Dim socat As Process = m_StandIn.StartPty(tty)
        Try
            Dim asi As New ASI4API()
            ' Over a serial path, Open returns the model it found, HXP100.
            Assert.Equal(AsiModel.HXP100, asi.Open(tty, 38400))
            Assert.Equal(ConnectionDevice.SERIAL, asi.DeviceType)
            ' DTR is dropped and raised again, and the inventory that follows must still succeed.
            asi.ControlDTR(False)
            asi.ControlDTR(True)
            Dim uid As Long
            Assert.Equal(0, asi.Inventory(uid))
            asi.Close()
            ' A path with no device behind it gives CANTOPEN.
            Assert.Equal(AsiModel.CANTOPEN, asi.Open(tty & "-missing", 38400))
        Finally
            socat.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub InventoryFindsTheTagsInFrontOfTheSelectedAntenna()
        Dim asi As ASI4API = m_StandIn.Open()
        asi.SelectAntenna(AntennaCh.Ch1)
        Dim uid As Long
        Assert.Equal(0, asi.Inventory(uid))
        Assert.Equal(Uid1, uid)

        Dim count As Byte
        ' Inventory2 returns only the count. GetUIDs starting at index 0 then fetches that many
        ' UIDs into uids, in the order Uid1, Uid2.
        Assert.Equal(0, asi.Inventory2(count))
        Dim uids() As Long = Nothing
        Assert.Equal(0, asi.GetUIDs(0, count, uids))
        Assert.Equal(New Long() {Uid1, Uid2}, uids)

        asi.SelectAntenna(AntennaCh.Ch2)
        Assert.Equal(0, asi.Inventory2(count))
        Assert.Equal(0, asi.GetUIDs(0, count, uids))
        ' Channel 2 shows a third tag only.
        Assert.Equal(New Long() {&HE004010000000003}, uids)
        asi.SelectAntenna(AntennaCh.Ch1)
        asi.Close()
    End Sub

    <Fact>
    Public Sub WrittenBlocksReadBack()
        Dim asi As ASI4API = m_StandIn.Open()
        Assert.Equal(0, asi.WriteSingleBlock(5, New Byte() {&HA1, &HA2, &HA3, &HA4}, 4, Uid2))
        Dim data() As Byte = Nothing
        Assert.Equal(0, asi.ReadSingleBlock(5, data, Uid2))
        Assert.Equal(New Byte() {&HA1, &HA2, &HA3, &HA4}, data)

        Assert.Equal(0, asi.SetCurrentUID(Uid2))
        ' SetCurrentUID makes Uid2 the target of calls that take no UID. Six bytes written from
        ' block 6 fill block 6 with 1 to 4 and the first half of block 7 with 5 and 6.
        Assert.Equal(0, asi.WriteBytes(6, New Byte() {1, 2, 3, 4, 5, 6}, 6))
        ' Three 4-byte blocks from block 5 make 12 bytes: block 5's A1 to A4, block 6, and block 7
        ' ending in the two zero bytes never written.
        Assert.Equal(0, asi.ReadMultiBlock(5, 3, data))
        Assert.Equal(New Byte() {&HA1, &HA2, &HA3, &HA4, 1, 2, 3, 4, 5, 6, 0, 0}, data)
        asi.Close()
    End Sub

    <Fact>
    Public Sub ContinuousInventoryReportsReachInventoryResponse()
        Dim asi As ASI4API = m_StandIn.Open()
        Dim seen As New Concurrent.ConcurrentBag(Of Long)
        ' The callback may run on the receive thread, so UIDs go into a ConcurrentBag.
        asi.InventoryResponse = Sub(unit As Byte, type As TagType, uid As Long)
                                    If type = TagType.TAG_ISO15693 Then seen.Add(uid)
                                End Sub
        Assert.Equal(0, asi.SetInventoryInterval(50))
        Assert.Equal(0, asi.SetMode(ModeType.INVENTORY))
        asi.StartAsyncRecieve()
        Dim until As Date = Date.Now.AddSeconds(5)
        ' Waits up to 5 s for two distinct UIDs. The same tag can be reported many times, and
        ' Distinct merges the repeats.
        While seen.Distinct().Count() < 2 AndAlso Date.Now < until
            Threading.Thread.Sleep(20)
        End While
        asi.StopAsyncRecieve()
        ' Receiving is stopped and the mode set back to COMMAND before the assert, so a failure
        ' does not leave the reader in inventory mode.
        Assert.Equal(0, asi.SetMode(ModeType.COMMAND))
        ' Sorting makes the comparison independent of the order reports arrived in.
        Assert.Equal(New Long() {Uid1, Uid2}, seen.Distinct().OrderBy(Function(u) u).ToArray())
        asi.Close()
    End Sub

    <Fact>
    Public Sub NakBecomesTheLibraryErrorCode()
        Dim asi As ASI4API = m_StandIn.Open()
        Dim data() As Byte = Nothing
        ' block 40 lies past the tag's 28 blocks
        Assert.Equal(CInt(AsiStatus.STS_RCV_NAK), asi.ReadSingleBlock(40, data, Uid1))
        asi.Close()
    End Sub

End Class
