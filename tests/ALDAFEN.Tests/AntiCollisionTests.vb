Imports System.Windows.Forms
Imports Xunit

''' <summary>demoAntiCollision, opened from MainForm's menu, against the stand-in (program.txt).</summary>
<Collection("Program")>
Public Class AntiCollisionTests

    Inherits ProgramTest
    Private Shared ReadOnly Antenna1 As String() = {"E0040100000000A1", "E0040100000000A2", "E0040100000000A3"}

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    Private Function Open() As ALDAFEN.demoAntiCollision
        P.Connect()
        Return P.OpenDemo(Of ALDAFEN.demoAntiCollision)("mnuDemoAntiCollision")
    End Function

    Private Sub Close(demo As ALDAFEN.demoAntiCollision)
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    ''' <summary>Starts, waits until condition holds after a pass, and stops.</summary>
    Private Sub RunUntil(demo As ALDAFEN.demoAntiCollision, condition As Func(Of Boolean))
        P.UI(Sub() demo.btnStartAntiCollision.PerformClick())
        Dim met As Boolean = P.WaitFor(condition)
        P.UI(Sub() demo.btnStopAntiCollision.PerformClick())
        Assert.True(P.WaitFor(Function() demo.btnStartAntiCollision.Enabled))
        Assert.True(met)
    End Sub

    Private Function ListedUids(demo As ALDAFEN.demoAntiCollision) As String()
        Return P.UI(Function() demo.lvTagList.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).OrderBy(Function(u) u).ToArray())
    End Function

    Private Function Statistic(demo As ALDAFEN.demoAntiCollision, name As String) As String
        Return P.UI(Function() P.Find(Of ListView)(demo, "lvStatistics").Items.Cast(Of ListViewItem)().First(Function(r) r.Text = name).SubItems(1).Text)
    End Function

    Private Function HeldUids(demo As ALDAFEN.demoAntiCollision) As String()
        Return P.UI(Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).
                                   Where(Function(c) c.Value IsNot Nothing).Select(Function(c) c.Value.ToString()).OrderBy(Function(u) u).ToArray())
    End Function

    <Fact>
    Public Sub PassListsTheTagsAndTheHoldListSavesAndLoadsBack()
        Dim demo = Open()
        RunUntil(demo, Function() demo.lvTagList.Items.Count = 3)
        Assert.Equal(Antenna1, ListedUids(demo))
        Assert.Equal("3", Statistic(demo, "UID検出数"))
        Assert.Equal(Antenna1, HeldUids(demo))

        ' hold list: save, clear, load back; the loaded UIDs are the registered ones
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "hold" & P.StandIn.Port & ".lst")
        P.UI(Sub() demo.tcMain.SelectedTab = demo.tpHoldUIDs)
        P.ClickLater(Sub() demo.btnSaveUID.PerformClick())
        P.AnswerFileDialog(file)
        Assert.True(P.WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllText(file).Contains("E0040100000000A3")))
        P.UI(Sub() demo.btnClearUID.PerformClick())
        Assert.Empty(HeldUids(demo))
        P.ClickLater(Sub() demo.btnLoadUID.PerformClick())
        P.AnswerFileDialog(file)
        Assert.True(P.WaitFor(Function() demo.optKeepUID.Checked))
        Assert.Equal(Antenna1, HeldUids(demo))

        ' a pass with unknown-UID marking finds the three registered UIDs and no unknown one
        P.UI(Sub() demo.chkUnknown.Checked = True)
        RunUntil(demo, Function() demo.lblNrm.Text = "3")
        Assert.Equal("0", P.UI(Function() demo.lblErr.Text))
        IO.File.Delete(file)
        Close(demo)
    End Sub

    <Fact>
    Public Sub KeepModeShowsAnUnregisteredUidAsAnErrorOnEveryPass()
        Dim demo = Open()
        ' registered: A1, A2 (in the field), A9, A4 (not); in the field also A3, not registered
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "keep" & P.StandIn.Port & ".lst")
        IO.File.WriteAllText(file, "MPX" & vbTab & "0" & vbCrLf & "ROW" & vbTab & "25" & vbCrLf & "COL" & vbTab & "4" & vbCrLf &
                             String.Concat({"A1", "A2", "A9", "A4"}.Select(Function(u) "0" & vbTab & "E0040100000000" & u & vbCrLf)))
        P.UI(Sub() demo.tcMain.SelectedTab = demo.tpHoldUIDs)
        P.ClickLater(Sub() demo.btnLoadUID.PerformClick())
        P.AnswerFileDialog(file)
        Assert.True(P.WaitFor(Function() demo.optKeepUID.Checked))
        P.UI(Sub() demo.chkUnknown.Checked = True)
        RunUntil(demo, Function() Val(Statistic(demo, "検出回数")) >= 5)
        Assert.Equal({"2", "1"}, P.UI(Function() New String() {demo.lblNrm.Text, demo.lblErr.Text}))
        Dim column = P.UI(Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().Take(5).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        Assert.Equal({"E0040100000000A1", "E0040100000000A2", "E0040100000000A9", "E0040100000000A4", "E0040100000000A3"}, column)
        IO.File.Delete(file)
        Close(demo)
    End Sub

    <Fact>
    Public Sub MemoryBlockReadShowsTheTagsData()
        Dim demo = Open()
        P.UI(Sub()
                 demo.optRead.Checked = True
                 demo.numBlock.Value = 1
             End Sub)
        RunUntil(demo, Function() demo.gridMemoryBlock.Rows.Count = 3 AndAlso
                                  demo.gridMemoryBlock.Rows.Cast(Of DataGridViewRow)().All(Function(r) CStr(r.Cells(1).Value) = "NORMAL"))
        Dim rows = P.UI(Function() demo.gridMemoryBlock.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(2).Value)).OrderBy(Function(x) x).ToArray())
        Assert.Equal({"E0040100000000A1=A1 A1 A1 A1", "E0040100000000A2=A2 A2 A2 A2", "E0040100000000A3=A3 A3 A3 A3"}, rows)
        Close(demo)
    End Sub

    <Fact>
    Public Sub WriteThatFailsInTheWorkerStopsTheRunAndSaysWhy()
        Dim demo = Open()
        P.UI(Sub()
                 demo.optWrite.Checked = True
                 demo.optWriteData.Checked = True
                 demo.txtData01.Text = "100" ' more than a byte: the worker's conversion throws
                 demo.btnStartAntiCollision.PerformClick()
             End Sub)
        Dim message As String = P.TakeMessage()
        P.UI(Sub() demo.btnStopAntiCollision.PerformClick())
        Assert.NotNull(message)
        Assert.True(P.WaitFor(Function() demo.btnStartAntiCollision.Enabled AndAlso Not demo.btnStopAntiCollision.Enabled))
        Close(demo)
    End Sub

    <Fact>
    Public Sub MultiplexerPassFindsATagOnlyOnItsAntenna()
        Dim demo = Open()
        P.UI(Sub()
                 demo.chkMUX_Enable.Checked = True
                 demo.optMUX_T4.Checked = True
                 demo.chkCH1.Checked = False
                 demo.chkCH2.Checked = True
                 demo.chkCH3.Checked = False
                 demo.chkCH4.Checked = False
             End Sub)
        RunUntil(demo, Function() demo.lvTagList.Items.Count > 0)
        Assert.Equal({"E004010000000022"}, ListedUids(demo))
        Close(demo)
    End Sub

End Class
