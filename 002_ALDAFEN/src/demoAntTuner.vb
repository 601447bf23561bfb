''' <summary>
''' Repeatedly reads the antenna signal value from the shared reader on a BackgroundWorker and shows
''' it until the user stops it. The start handler checks the reader, sets m_ProcEnabled and calls
''' AsyncRunCommand. Each completed read updates txtSig, waits 100 ms and calls AsyncRunCommand
''' again, which forms a loop that runs while m_ProcEnabled stays True. Stopping only clears that
''' flag, so the loop ends after the current read, when AsyncRunCommand re-enables the start button.
''' </summary>
Public Class demoAntTuner
    Dim m_Asirw As AlnoNex.Asi.ASI4API
    Dim m_ProcEnabled As Boolean = False
    Dim m_SigVal As Integer = 0

    Private Sub btnStartAntiCollision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartAntiCollision.Click
        Try
            barStatus.Value = 0
            m_Asirw = MainForm.AsiRw
            If Not m_Asirw.IsOpen Then
                MsgBox("Openされてません")
                Return
            End If
            ' A negative GetAntSig(0) result marks the reader as unsupported, so the polling loop
            ' is never started for it.
            If m_Asirw.GetAntSig(0) < 0 Then
                MsgBox("動作対象リーダライタではありません")
                Return
            End If
            btnStartAntiCollision.Enabled = False
            btnStopAntiCollision.Enabled = True
            txtSig.Text = ""
            m_SigVal = 0
            m_ProcEnabled = True
            AsyncRunCommand()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AsyncRunCommand()
        If m_ProcEnabled = True Then
            BackgroundWorker1.RunWorkerAsync()
        Else
            btnStartAntiCollision.Enabled = True

        End If
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim lngValue As Integer = m_Asirw.GetAntSig(0)
        ' Negative readings are dropped, so txtSig keeps showing the last non-negative value.
        If lngValue >= 0 Then
            m_SigVal = lngValue
        End If
    End Sub

    Public Delegate Sub SimpleDelegate()
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Ends the cycle without touching any control once the form is closing or has no window
        ' handle.
        If Me.IsDisposed OrElse Me.Disposing OrElse Not Me.IsHandleCreated Then
            Return
        End If
        If e.Error IsNot Nothing Then
            m_ProcEnabled = False
            btnStopAntiCollision.Enabled = False
            btnStartAntiCollision.Enabled = True
            MsgBox(e.Error.Message)
            Return
        End If
        Me.Invoke(New SimpleDelegate(AddressOf UpdateOnCompleted))
    End Sub
    Private Sub UpdateOnCompleted()
        Try
            txtSig.Text = m_SigVal.ToString("0")
            txtSig.Update()
            ' The 100 ms pause runs on the UI thread and sets the polling interval before the next
            ' read is queued.
            System.Threading.Thread.Sleep(100)
            AsyncRunCommand()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnStopAntiCollision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopAntiCollision.Click
        Try
            btnStopAntiCollision.Enabled = False
            m_ProcEnabled = False
        Catch ex As Exception
        End Try
    End Sub
End Class
