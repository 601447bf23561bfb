Imports System.Windows.Forms
Imports AlnoNex.Asi
Imports Xunit

''' <summary>demoTypeB, demoKeyIF and demoScanWay, opened from MainForm's menu, against the stand-in.</summary>
<Collection("Program")>
Public Class SingleScreenTests

    Inherits ProgramTest

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    <Fact>
    Public Sub TypeBDetectsTheLicenceAndReadsAfterPin1()
        P.Connect()
        ' Selects antenna channel 4 on the shared AsiRw before the screen opens.
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch4)
        Dim demo = P.OpenDemo(Of ALDAFEN.demoTypeB)("mnuDemoTypeB")
        P.UI(Sub() demo.btnTypeBPolling.PerformClick())
        ' Polling fills the PUPI box, which begins with a space, and the spec version, and enables
        ' the PIN1 group.
        Assert.Equal(" 0102030405060708090A0B0C", P.UI(Function() demo.txtPUPI.Text))
        Assert.Equal("008", P.UI(Function() demo.txtSpecVer.Text))
        Assert.True(P.UI(Function() demo.grpPIN1.Enabled))

        P.UI(Sub()
                 demo.txtPIN1.Text = "9999"
                 demo.btnVerifyPin1.PerformClick()
             End Sub)
        ' A wrong PIN reports the attempts left ("あと2回", two more).
        Assert.Contains("あと2回", P.UI(Function() demo.txtVerifyP1Result.Text))
        P.UI(Sub()
                 demo.txtPIN1.Text = "1234"
                 demo.btnVerifyPin1.PerformClick()
             End Sub)
        ' With the right PIN, verification succeeds ("照合に成功しました") and the data grid fills.
        Assert.StartsWith("照合に成功しました", P.UI(Function() demo.txtVerifyP1Result.Text))
        Assert.Equal(34, P.UI(Function() demo.gridData.Rows.Count))
        ' Row 0 must show 11 in cell 0, 4 in cell 1, and the bytes as spaced hex with a trailing
        ' space in cell 4.
        Assert.Equal({"11", "4", "A1 B2 C3 D4 "}, P.UI(Function() New String() {CStr(demo.gridData.Rows(0).Cells(0).Value), CStr(demo.gridData.Rows(0).Cells(1).Value), CStr(demo.gridData.Rows(0).Cells(4).Value)}))
        Assert.True(P.UI(Function() demo.grpPIN2.Enabled))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub KeyIFTypesTheUidAndKeepsItsSettings()
        P.Connect()
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch3)
        Dim demo = P.OpenDemo(Of ALDAFEN.demoKeyIF)("mnuDemoKeyIF")
        P.UI(Sub()
                 demo.chkMin.Checked = False
                 demo.opt15693.Checked = True
                 demo.optID.Checked = True
                 demo.chkAutoEnter.Checked = False
                 demo.chkAutoTab.Checked = False
                 ' numWait is set to 1234 here and checked after Save and a reopen of the screen.
                 demo.numWait.Value = 1234
                 demo.btnStart.PerformClick()
             End Sub)
        ' the user puts the cursor in the box the tags are typed into: twm gives the focus to the window
        ' the pointer enters, so it comes in from the main window until the screen is the active one
        P.WaitFor(Function()
                      If Form.ActiveForm IsNot demo Then
                          Cursor.Position = P.Form.PointToScreen(New Drawing.Point(2, 2))
                          Cursor.Position = demo.txtTest.PointToScreen(New Drawing.Point(5, 5))
                      End If
                      ' Runs on the window's thread at each poll until the screen is active.
                      ' WaitFor's result is ignored; if focus never comes, the typed check below
                      ' fails instead.
                      demo.Activate()
                      demo.txtTest.Focus()
                      Return Form.ActiveForm Is demo
                  End Function)
        ' The UID arrives as keystrokes typed into txtTest.
        Dim typed As Boolean = P.WaitFor(Function() demo.txtTest.Text.Contains("E004010000000033"))
        P.UI(Sub() demo.btnStop.PerformClick())
        Assert.True(typed, P.UI(Function() demo.txtTest.Text))
        ' Waits up to 15 s for Start to be enabled and for MainForm's cmbLogType to be at index 1.
        Assert.True(P.WaitFor(Function() demo.btnStart.Enabled AndAlso P.Form.cmbLogType.SelectedIndex = 1, 15))

        P.UI(Sub() demo.btnSave.PerformClick())
        P.CloseDemo(demo)
        demo = P.OpenDemo(Of ALDAFEN.demoKeyIF)("mnuDemoKeyIF")
        ' NumericUpDown.Value is Decimal, hence 1234D.
        Assert.Equal(1234D, P.UI(Function() demo.numWait.Value))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub ScanWayShowsTheWayATagWalks()
        ' A separate StandIn serving scanway.txt is disposed by Using when the test ends.
        Using walk As StandIn = StandIn.WithTags("scanway.txt")
            P.Connect(walk.Port)
            Dim demo = P.OpenDemo(Of ALDAFEN.demoScanWay)("mnuDemoScanWay")
            P.UI(Sub()
                     demo.cmbLEFT.SelectedIndex = 0
                     demo.cmbRIGHT.SelectedIndex = 1
                     demo.btnStart.PerformClick()
                 End Sub)
            ' Waits up to 15 s until the right-hand UID label shows the tag and the right-hand log
            ' has at least one entry.
            Dim seen As Boolean = P.WaitFor(Function() demo.lblUID_R.Text = "E0040100000000C1" AndAlso demo.lvLog_R.Items.Count > 0, 15)
            P.UI(Sub() demo.btnStop.PerformClick())
            Assert.True(seen)
            P.CloseDemo(demo)
            P.Disconnect()
        End Using
    End Sub

End Class
