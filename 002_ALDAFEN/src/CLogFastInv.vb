' Writes a CSV log with one line per Output call, into a file in the application's startup folder.
' StartLog must run first to open the file and start the stopwatch, and StopLog closes the file.
' Each line holds the clock time, total elapsed milliseconds, the gap since the previous line, the
' UID and the data bytes in hex.
Option Explicit On

Imports System.Diagnostics
Imports System.IO
Imports System.Text

Public Class CLogFastInv
    ''*************************************************************************
    ''< Variable declaration >
    Private m_strPath As String
    Private m_StopWatch As Stopwatch
    Private m_Prev As Long
    Private m_swFile As StreamWriter
    Private m_ecFile As System.Text.Encoding


    ''*************************************************************************
    ''< Method declaration >
    Public Sub New()
        Try
            m_ecFile = System.Text.Encoding.GetEncoding("shift_jis")

            m_StopWatch = New Stopwatch()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub StartLog()
        Dim t_Now As DateTime = Now()

        Try
            ' The name only goes down to the minute, and AppendText appends to an existing file,
            ' so two starts within one minute share a file.
            m_strPath = Application.StartupPath & "\Inv-Read" & "_" & Format(t_Now, "yyyy-MM-dd_HH-mm") & ".csv"
            m_swFile = File.AppendText(m_strPath)
            m_StopWatch.Start()
            m_Prev = 0
        Catch ex As Exception

        End Try
    End Sub

    Public Sub StopLog()
        Try
            m_swFile.Close()
            m_StopWatch.Stop()
        Catch ex As Exception

        End Try
    End Sub

    Public Function Output(ByVal a_UID As UInt64, ByVal a_szData As Byte(), ByVal a_Len As Integer) As Boolean
        Dim t_Now As DateTime = Now()
        Dim t_sbBuff As New StringBuilder

        ' Any exception, such as calling Output before StartLog, makes the function end with its
        ' default False.
        Try
            Dim t_Elapsed As Long = m_StopWatch.ElapsedMilliseconds

            t_sbBuff.Append(Format(t_Now, "HH:mm:ss.fff"))
            t_sbBuff.Append(",")
            t_sbBuff.Append(t_Elapsed.ToString())
            t_sbBuff.Append(",")
            ' On the first line m_Prev is 0, so the gap equals the elapsed time. Elapsed 1500
            ' after 1200 gives 300.
            t_sbBuff.Append((t_Elapsed - m_Prev).ToString())
            t_sbBuff.Append(",")
            t_sbBuff.Append(a_UID.ToString("X16"))

            ' Only the first a_Len bytes are written, with a comma before the first and spaces
            ' between the rest. Bytes 01 and AB with a_Len 2 give ",01 AB".
            For i As Integer = 1 To a_Len
                If i = 1 Then
                    t_sbBuff.Append(",")
                Else
                    t_sbBuff.Append(" ")
                End If

                t_sbBuff.Append(a_szData(i - 1).ToString("X2"))
            Next

            m_swFile.WriteLine(t_sbBuff.ToString())

            m_Prev = t_Elapsed
            Return True
        Catch ex As Exception

        End Try
    End Function

End Class
