Imports System.Windows.Forms
Imports AlnoNex.Asi
Imports Xunit

''' <summary>The ISO15693 screens, opened from MainForm's menu, against the stand-in (program.txt).</summary>
<Collection("Program")>
Public Class Iso15693ScreenTests

    Inherits ProgramTest

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    ''' <summary>
    ''' Returns the texts of the hex rows in display order, read on the UI thread, so they can be
    ''' compared before and after a round trip.
    ''' </summary>
    Private Function Rows(demo As ALDAFEN.demoISO15693) As String()
        Return P.UI(Function() demo.flp15693DataHex.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray())
    End Function

    <Fact>
    Public Sub Iso15693DetectsAutoReadsWritesAndReads()
        P.Connect()
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch3)
        Dim demo = P.OpenDemo(Of ALDAFEN.demoISO15693)("mnuDemoISO15693")

        ' continuous detection with auto-read
        P.UI(Sub() demo.btn15693Inventory.PerformClick())
        ' Detection keeps running after the click, so WaitFor polls until the tag's entry appears
        ' and auto-read fills the first row.
        Assert.True(P.WaitFor(Function() demo.lb15693List.Items.Contains("15693 :E004010000000033")))
        Assert.True(P.WaitFor(Function() demo.flp15693DataHex.Controls(0).Text = "333435363738393A3B3C3D3E3F404142"))
        ' A second click stops detection, and the button returns to its idle caption.
        P.UI(Sub() demo.btn15693Inventory.PerformClick())
        Assert.Equal("検出開始", P.UI(Function() demo.btn15693Inventory.Text))

        ' write 112 bytes (a random buffer), then read them back
        P.UI(Sub() demo.btnWriteBytesRandom.PerformClick())
        ' The random rows are kept so that the read-back can be compared with exactly what was
        ' written.
        Dim written As String() = Rows(demo)
        P.ClickLater(Sub() demo.btn15693Write.PerformClick())
        Assert.Equal("タグへのデータ書き込みが終了しました", P.TakeMessage())
        ' Clearing the work area and checking that it changed shows that the later match comes
        ' from the tag.
        P.UI(Sub() demo.btn15693WorkClear.PerformClick())
        Assert.NotEqual(written, Rows(demo))
        P.ClickLater(Sub() demo.btn15693Read.PerformClick())
        Assert.Equal("タグからのデータ読み出しが終了しました", P.TakeMessage())
        Assert.Equal(written, Rows(demo))

        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub InventoryReadCountsTheReports()
        P.Connect()
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch3)
        Dim demo = P.OpenDemo(Of ALDAFEN.demoInventoryRead)("mnuDemoInventoryRead")
        ' a start refused for its AFI leaves the reader's frames to MainForm's log
        P.UI(Sub()
                 ' An empty AFI makes Start refuse with a validation message. The log is cleared
                 ' first, so the next check sees only new frames.
                 demo.txtCmdSDMCmd_AFI.Text = ""
                 P.Form.lstLog.Items.Clear()
             End Sub)
        P.ClickLater(Sub() demo.btnStart.PerformClick())
        Assert.Equal("ISO15693 AFIに16進数値文字列を入力してください", P.TakeMessage())
        Dim version As String = "", versionDate As String = ""
        ' A direct library call made after the refusal must still put frames into MainForm's log.
        Assert.Equal(0, ALDAFEN.MainForm.AsiRw.GetVersion(version, versionDate))
        Assert.True(P.WaitFor(Function() P.Form.lstLog.Items.Count > 0))
        P.UI(Sub() demo.txtCmdSDMCmd_AFI.Text = "00")
        P.UI(Sub() demo.btnStart.PerformClick())
        ' The counter label is read with Val, and a count of three or more shows that the reading
        ' loop is running.
        Assert.True(P.WaitFor(Function() Val(demo.lblCounter.Text) >= 3))
        P.UI(Sub() demo.btnStop.PerformClick())
        Dim stopped As String = P.UI(Function() demo.lblCounter.Text)
        ' After Stop the counter must stay unchanged over 300 ms, showing that no further reports
        ' are counted.
        Threading.Thread.Sleep(300)
        Assert.Equal(stopped, P.UI(Function() demo.lblCounter.Text))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub ReadWriteTestReportsOkRowsForTheBlocks()
        P.Connect()
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch2)
        Dim demo = P.OpenDemo(Of ALDAFEN.demo15693ReadWriteTest)("mnuDemo15693ReadWriteTest")
        ' Four blocks give four result rows.
        P.UI(Sub() demo.numBlockCount.Value = 4)
        P.UI(Sub() demo.btnStartStop.PerformClick())
        ' one round of writes and reads takes a moment; the worker goes on until Stop
        Threading.Thread.Sleep(1500)
        P.UI(Sub() demo.btnStartStop.PerformClick())
        ' A longer wait is allowed here, since the worker may still be in a round when Stop is
        ' clicked.
        Assert.True(P.WaitFor(Function() demo.btnStartStop.Text = "開始", 60))
        ' A successful step appears as "00:" followed by the library's message for status 0.
        Dim ok As String = "00:" & ASI4API.GetStatusMessage(0)
        Dim rows = P.UI(Function() demo.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text).ToArray()).ToArray())
        Assert.Equal(4, rows.Length)
        For Each row As String() In rows
            Assert.Equal({ok, ok}, {row(1), row(3)})
            ' Columns 2 and 4 each hold four hex bytes, each byte followed by a space, as in "01
            ' 02 03 04 ".
            Assert.Matches("^([0-9A-F]{2} ){4}$", row(2))
            Assert.Matches("^([0-9A-F]{2} ){4}$", row(4))
        Next
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

End Class
