' Runs a repeated write-then-read-back test against a single tag through the ASI4API reader object
' held by MainForm. The Start/Stop button captures the mode and block settings, builds one list
' row per block and starts the background worker. The worker waits until an inventory call
' succeeds, then loops: it writes random data to every block and reads every block back. It sends
' each result to the UI thread through ReportProgress, where the matching row is filled in.
' Cancelling, from the button or on form close, stops the loop at its next check.
Imports AlnoNex.Asi

Public Class demo15693ReadWriteTest
    ''' <summary>
    ''' These three fields are set in btnStartStop_Click before the worker starts and are then only
    ''' read by the worker thread.
    ''' </summary>
    Dim rw As ASI4API
    Dim isMultiBlockReadWrite As Boolean
    Dim readWriteBlocks As Byte

    Private Function GetRandomBytes(ByVal size As Integer) As Byte()
        Dim b As Byte() = New Byte(size - 1) {}

        For i = 0 To size - 1
            ' Rnd() is in [0,1), so Rnd()*255 is below 255, but CByte rounds, so values from 0 to
            ' 255 can occur.
            b(i) = CByte(Rnd() * 255)
        Next

        Return b
    End Function

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' The number of list rows, passed to RunWorkerAsync; blocks 0 through blocks-1 are tested.
        Dim blocks As Integer = e.Argument


        Dim tagId As Long
        ' Repeats the inventory call until it returns 0; tagId is then the target of every later
        ' read and write, and cancelling exits before any tag is used.
        While rw.Inventory(tagId, 0, 0) <> 0
            If BackgroundWorker1.CancellationPending Then
                Exit Sub
            End If
        End While

        While BackgroundWorker1.CancellationPending <> True

            For i As Integer = 0 To blocks - 1

                Dim buff As Byte() = Nothing
                Dim rc As Integer

                If isMultiBlockReadWrite = True Then
                    ' Four bytes per block times the blocks per call, capped at 255; for example,
                    ' 3 blocks give 12 bytes starting at block i.
                    Dim buffLen As Byte = Math.Min(4 * readWriteBlocks, 255)
                    buff = GetRandomBytes(buffLen)

                    rc = rw.WriteBytes(CByte(i), buff, buffLen, tagId, CType(0, ASI4API.OptionFlag), 0)

                Else
                    buff = GetRandomBytes(4)

                    rc = rw.WriteSingleBlock(CByte(i), buff, 4, tagId, CType(0, ASI4API.OptionFlag), 0)
                End If


                If BackgroundWorker1.CancellationPending Then Exit Sub
                ' UserState layout is {block number, 0 for write or 1 for read, status code,
                ' data}; the percentage is unused. Checking cancellation first stops updates after
                ' Stop is pressed.
                BackgroundWorker1.ReportProgress(0, New Object() {i, 0, rc, buff})

            Next i


            For i As Integer = 0 To blocks - 1

                Dim buff As Byte() = Nothing
                Dim rc As Integer

                If isMultiBlockReadWrite = True Then
                    ' buff starts as Nothing and receives the data read; if it stays Nothing, the
                    ' row shows "(No data)".
                    rc = rw.ReadMultiBlock(CByte(i), readWriteBlocks, buff, tagId, CType(0, ASI4API.OptionFlag), 0)

                Else
                    rc = rw.ReadSingleBlock(CByte(i), buff, tagId, CType(0, ASI4API.OptionFlag), 0)
                End If

                If BackgroundWorker1.CancellationPending Then Exit Sub
                BackgroundWorker1.ReportProgress(0, New Object() {i, 1, rc, buff})

            Next i

        End While

    End Sub

    Private Function ByteArrayToString(ByRef ba As Byte()) As String
        If ba Is Nothing Then
            Return "(No data)"
        Else
            Dim s As String = ""
            For Each b As Byte In ba
                ' Each byte becomes two hex digits and a space; for example, 10 becomes "0A ".
                s &= Hex(b).PadLeft(2, "0"c) & " "
            Next
            Return s
        End If
    End Function

    Private Function ifColor(ByVal test As [Boolean]) As System.Drawing.Color
        If test Then
            Return System.Drawing.Color.Blue
        Else
            Return System.Drawing.Color.Red
        End If
    End Function

    ''' <summary>
    ''' Runs on the UI thread. The row is chosen by block number, so row i shows block i; columns 1
    ''' and 2 hold write results and columns 3 and 4 hold read results.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        Try

            Dim row As Object() = CType(e.UserState, Object())

            Dim blockNum As Byte = CType(row(0), Byte)
            Dim index As Integer = CType(row(1), Integer)
            Dim rc As Integer = CType(row(2), Integer)
            Dim data As Byte() = CType(row(3), Byte())

            Dim list As System.Windows.Forms.ListViewItem = ListView1.Items(CType(CType(blockNum, [Byte]), Integer))

            If index = 0 Then
                ' The "00:" format pads the code to two digits and adds a colon; for example, 5
                ' becomes "05:", followed by the status text.
                list.SubItems(1).Text = rc.ToString("00:") & AlnoNex.Asi.ASI4API.GetStatusMessage(rc, 0)
                list.SubItems(2).Text = ByteArrayToString(data)
            Else
                list.SubItems(3).Text = rc.ToString("00:") & AlnoNex.Asi.ASI4API.GetStatusMessage(rc, 0)
                list.SubItems(4).Text = ByteArrayToString(data)
            End If

        Catch ex As Exception
            ' Any failure while unpacking the row or updating the list is written to the console,
            ' so the worker keeps running.
            System.Console.WriteLine("{0}{1}{2}", DateTime.Now, vbTab, ex.ToString())
        End Try

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Restores the start caption whether the worker ended by cancellation or otherwise.
        btnStartStop.Text = "開始"
    End Sub

    Private Sub btnStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStop.Click


        If BackgroundWorker1.IsBusy Then
            BackgroundWorker1.CancelAsync()
        Else
            ' Settings are captured once per run, so changing the controls during a test does not
            ' affect it.
            rw = MainForm.AsiRw
            isMultiBlockReadWrite = rbMultiBlock.Checked
            readWriteBlocks = Convert.ToByte(numBlocks.Value)
            With ListView1
                ' create the write columns
                If isMultiBlockReadWrite = True Then
                    .Columns(1).Text = "WriteBytes"
                Else
                    .Columns(1).Text = "WriteSingleBlock"
                End If
                .Columns(2).Text = "Write Data"

                ' create the read columns
                If isMultiBlockReadWrite = True Then
                    .Columns(3).Text = "ReadMultiBlock"
                Else
                    .Columns(3).Text = "ReadSingleBlock"
                End If
                .Columns(4).Text = "Read Data"

                ' Each row gets four empty subitems so that ProgressChanged can write to
                ' SubItems(1) through SubItems(4).
                .Items.Clear()
                Dim i As Integer = 0
                For i = 0 To Convert.ToInt32(numBlockCount.Value - 1)
                    Dim l = .Items.Add(New BrightIdeasSoftware.OLVListItem(i, i.ToString("#00"), Nothing))
                    l.SubItems.Add(New BrightIdeasSoftware.OLVListSubItem())
                    l.SubItems.Add(New BrightIdeasSoftware.OLVListSubItem())
                    l.SubItems.Add(New BrightIdeasSoftware.OLVListSubItem())
                    l.SubItems.Add(New BrightIdeasSoftware.OLVListSubItem())
                Next
            End With
            BackgroundWorker1.RunWorkerAsync(Convert.ToInt32(numBlockCount.Value))
            btnStartStop.Text = "停止"
        End If

    End Sub

    Private Sub rbMultiBlock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMultiBlock.CheckedChanged
        ' The blocks-per-call value is used only in multi-block mode.
        numBlocks.Enabled = rbMultiBlock.Checked
    End Sub

    Private Sub demo15693ReadWriteTest_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If BackgroundWorker1.IsBusy Then
            ' Only requests cancellation; the form does not wait for the worker to finish.
            BackgroundWorker1.CancelAsync()
        End If

    End Sub
End Class
