Imports System.Windows.Forms
Imports AlnoNex.Asi
Imports Xunit

''' <summary>demoFeliCaSAM and DemoFeliCaLiteS, opened from MainForm's menu, against the stand-in (program.txt, antenna 4).</summary>
<Collection("Program")>
Public Class FeliCaTests

    Inherits ProgramTest
    ''' <summary>
    ''' Hex text of a 16-byte key. The tests expect the Lite-S card to authenticate with it and to
    ''' reject a different key.
    ''' </summary>
    Private Const LiteSKey As String = "0F1E2D3C4B5A69788796A5B4C3D2E1F0"

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    <Fact>
    Public Sub SamPollsAuthenticatesReadsEncryptedAndListsRegisteredKeys()
        ' Connect runs before anything else so that MainForm.AsiRw is connected when its antenna
        ' is selected.
        P.Connect()
        ' The antenna is chosen on MainForm's shared reader object directly, since the FeliCa
        ' cards lie on antenna 4.
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch4)
        Dim demo = P.OpenDemo(Of ALDAFEN.demoFeliCaSAM)("mnuDemoFeliCaSAM")
        ' Control changes go through P.UI so they run on the form's thread, where RaiseClick
        ' triggers the button's click.
        P.UI(Sub()
                 demo.num5000SSystemCode.Value = 3
                 ProgramFixture.RaiseClick(demo.btn5000SMultiPolling)
             End Sub)
        ' This screen shows the IDm and PMm as spaced hex bytes.
        Assert.Equal("01 02 03 04 05 06 07 08", P.UI(Function() demo.txt5000SIDm.Text))
        Assert.Equal("01 20 22 04 27 67 4E FF", P.UI(Function() demo.txt5000SPMm.Text))

        ' DES mutual authentication with a GSK/USK pair, then an encrypted read of blocks 0 and 1
        P.UI(Sub()
                 demo.tab5000SAuthentication.SelectedIndex = 0
                 demo.rad5000SDesGskUsk.Checked = True
                 demo.lst5000SDesAreaCode.Items.Add("0000")
                 demo.lst5000SDesServiceCode.Items.Add("0009")
                 demo.txt5000SDesGsk.Text = "0011223344556677"
                 demo.txt5000SDesUsk.Text = "8899AABBCCDDEEFF"
                 ProgramFixture.RaiseClick(demo.btn5000SFeliCaAuthentication)
             End Sub)
        ' Only the length of IDt is checked: two spaced hex bytes, as in "XX XX", make 5
        ' characters.
        Assert.Equal(5, P.UI(Function() demo.txt5000SIDt.Text.Length))
        P.UI(Sub()
                 ' Block list entries are four hex digits each. The element count is set to match
                 ' the two entries.
                 demo.lst5000SRwWithEncBlockList.Items.AddRange(New Object() {"8000", "8001"})
                 demo.num5000SRwWithEncBlockElemCnt.Value = 2
                 ProgramFixture.RaiseClick(demo.btn5000SFeliCaReadWithEnc)
             End Sub)
        ' Each block read appears as one list item of 16 spaced hex bytes.
        Assert.Equal({"46 45 4C 49 43 41 30 30 00 00 00 00 00 00 00 00", "46 45 4C 49 43 41 30 31 00 00 00 00 00 00 00 00"},
                     P.UI(Function() demo.lst5000SReadWithEncBlockData.Items.Cast(Of String)().ToArray()))

        ' a Lite-S card key registered in the SAM is listed back
        P.UI(Sub()
                 demo.rad5000SKeyRegRwsam.Checked = True
                 ' Index 5 of the key-type list is the entry used here for the Lite-S card key.
                 ' Its id, version and service code boxes are filled next.
                 demo.cmb5000SKeyRegKeyType.SelectedIndex = 5
                 demo.txt5000SKeyRegLiteSKeyKeyId.Text = "0001"
                 demo.txt5000SKeyRegLiteSKeyKeyVer.Text = "0002"
                 demo.txt5000SKeyRegLiteSKeySvcCode.Text = "000B"
                 demo.txt5000SKeyRegKey.Text = LiteSKey
                 ProgramFixture.RaiseClick(demo.btn5000SKeyRegister)
                 ' Key Get runs straight after Register in the same UI call, so the list view
                 ' reflects the key just registered.
                 ProgramFixture.RaiseClick(demo.btn5000SKeyGet)
             End Sub)
        Dim listed = P.UI(Function() demo.listv5000SRegisteredKeyInfo.Items.Cast(Of ListViewItem)().
                              Select(Function(r) String.Join(" ", r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))).ToArray())
        ' Each row is joined column by column as service code, key id and key version. This order
        ' differs from the order of the text boxes above.
        Assert.Equal({"000B 0001 0002"}, listed)

        ' the Lite-S card authenticates with that registered key (a card-key authentication)
        P.UI(Sub()
                 ' Polling with system code &H88B4 finds the Lite-S card, whose IDm differs from
                 ' the first card's.
                 demo.num5000SSystemCode.Value = &H88B4
                 ProgramFixture.RaiseClick(demo.btn5000SMultiPolling)
                 ' IDt is cleared so that the length check after authentication shows that the
                 ' Lite-S authentication filled it again.
                 demo.txt5000SIDt.Text = ""
                 demo.rad5000SLiteSRegKeyStorageSelRwsam.Checked = True
                 demo.rad5000SLiteSRegKeySelCardKey.Checked = True
                 demo.txt5000SLiteSRegKeyId.Text = "0001"
                 demo.txt5000SLiteSRegKeyVer.Text = "0002"
             End Sub)
        Assert.Equal("01 12 04 05 06 07 08 09", P.UI(Function() demo.txt5000SIDm.Text))
        ' The click is queued with ClickLater because the handler may show a message box.
        ' TakeMessage(2) returning Nothing is taken to mean no message appeared.
        P.ClickLater(Sub() ProgramFixture.RaiseClick(demo.btn5000SLiteSAuthRegKey))
        Assert.Null(P.TakeMessage(2))
        Assert.Equal(5, P.UI(Function() demo.txt5000SIDt.Text.Length))
        ' Closing the demo and disconnecting return the shared program to the state in which the
        ' test started.
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub LiteSDetectsAuthenticatesWithItsKeyAndWritesSPad()
        P.Connect()
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch4)
        Dim demo = P.OpenDemo(Of ALDAFEN.DemoFeliCaLiteS)("mnuDemoFeliCaLiteS")
        P.UI(Sub() demo.btnPolling.PerformClick())
        ' This screen shows the IDm as unspaced hex, unlike the SAM screen.
        Assert.Equal("0112040506070809", P.UI(Function() demo.txtIDm.Text))
        Assert.Equal("FeliCa Lite-Sを検出しました。", P.UI(Function() demo.lblPollMsg.Text))
        P.UI(Sub() demo.btnGetStatus.PerformClick())
        ' Reading the status fills the block grid, which the later cell click needs.
        Assert.True(P.UI(Function() demo.dgvBlock.Rows.Count) > 0)

        ' mutual authentication fails with another key and succeeds with the card's
        P.UI(Sub() demo.txtWriteCK.Text = "00112233445566778899AABBCCDDEEFF")
        ' With a wrong key the authentication reports failure through a message box, which
        ' TakeMessage reads.
        P.ClickLater(Sub() demo.btnAuthentication.PerformClick())
        Assert.Equal("相互認証できませんでした。", P.TakeMessage())
        P.UI(Sub() demo.txtWriteCK.Text = LiteSKey)
        P.ClickLater(Sub() demo.btnAuthentication.PerformClick())
        Assert.Null(P.TakeMessage(2))

        ' S_PAD1: write, then read back
        P.UI(Sub() ProgramFixture.CallPrivate(demo, "DgvBlock_CellMouseClick", demo.dgvBlock,
                                              New DataGridViewCellMouseEventArgs(0, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))))
        P.ClickLater(Sub() demo.btnReadData.PerformClick())
        Assert.Null(P.TakeMessage(2))
        Assert.Equal("53504144310000000000000000000000", P.UI(Function() demo.txtWriteData.Text))
        P.UI(Sub() demo.txtWriteData.Text = "A0A1A2A3A4A5A6A7A8A9AAABACADAEAF")
        P.ClickLater(Sub() demo.btnWriteData.PerformClick())
        Assert.Null(P.TakeMessage(2))
        ' The text box is zeroed first, so the matching value after the next read must have come
        ' from the card.
        P.UI(Sub() demo.txtWriteData.Text = "00000000000000000000000000000000")
        P.ClickLater(Sub() demo.btnReadData.PerformClick())
        Assert.Null(P.TakeMessage(2))
        Assert.Equal("A0A1A2A3A4A5A6A7A8A9AAABACADAEAF", P.UI(Function() demo.txtWriteData.Text))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub LiteSWritesTheCardKeyWithMacWhenOnlyTheKeyMayBeWritten()
        Using card As StandIn = StandIn.WithTags("litesmac.txt")
            P.Connect(card.Port)
            Dim demo = P.OpenDemo(Of ALDAFEN.DemoFeliCaLiteS)("mnuDemoFeliCaLiteS")
            P.UI(Sub()
                     demo.btnPolling.PerformClick()
                     demo.btnGetStatus.PerformClick()
                     demo.txtWriteCK.Text = LiteSKey
                     ' "0102" is typed as the card key version written along with the key.
                     demo.txtWriteCKV.Text = "0102"
                 End Sub)
            ' The test expects the key-write button to be enabled for this card.
            Assert.True(P.UI(Function() demo.btnWriteCK.Enabled))
            P.ClickLater(Sub() demo.btnWriteCK.PerformClick())
            Assert.Equal("カード鍵を更新しました。", P.TakeMessage())
            ' A successful authentication after the write shows that the card now holds the
            ' written key.
            P.ClickLater(Sub() demo.btnAuthentication.PerformClick())
            Assert.Null(P.TakeMessage(2))
            P.CloseDemo(demo)
            P.Disconnect()
        End Using
    End Sub

End Class
