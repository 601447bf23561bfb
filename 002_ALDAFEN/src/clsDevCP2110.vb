' Drives a USB HID device that bridges to a UART. It opens two handles to one device path,
' configures the UART through HID feature reports, sends data as output reports, and collects
' received bytes in a queue that a background thread fills. Open must run before the other calls,
' because it reads the report lengths that size every report buffer, creates the queue and starts
' the receive thread. Callers and the receive thread share the queue under SyncLock and coordinate
' through the request and thread-state fields. Close stops that thread, releases both handles and
' returns the object to its closed state.
Option Strict Off
Option Explicit On

#Region "Imports"
Imports Microsoft.Win32.SafeHandles
Imports System.Threading
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Diagnostics
#End Region

Public Class clsDevCP2110

#Region "Private Constants"

    ''' <summary>
    ''' First byte of each feature report, selecting which device setting the report carries.
    ''' </summary>
    Private Enum Report_ID As Byte
        ResetDevice = &H40
        UartEnable = &H41
        UartConfig = &H50
    End Enum

    Private Enum FlowControl As Byte
        NoFlowControl = &H0
        HardwareFlowControl = &H1
    End Enum

    Private Enum DataBits As Byte
        DataBits5 = &H0
        DataBits6 = &H1
        DataBits7 = &H2
        DataBits8 = &H3
    End Enum

    Private Enum Parity As Byte
        NoParity = &H0
        EvenParity = &H1
        OddParity = &H2
        MarkParity = &H3
        SpaceParity = &H4
    End Enum

    Private Enum StopBits As Byte
        ShortStopBit = &H0
        LongStopBit = &H1
    End Enum

    ''' <summary>
    ''' Values passed between callers and the receive loop: m_intRequestState holds the state that
    ''' is asked for, and m_intThreadState holds the state the loop last acted on.
    ''' </summary>
    Private Enum ThreadState As Integer
        Suspend = 0
        Receiving = 1
        [Stop] = 2
    End Enum

#End Region

#Region "property accessor declaration"
    '-------------------------------------------------------------------------------
    '   device path name
    '-------------------------------------------------------------------------------
    Public ReadOnly Property DevicePathName() As String
        Get
            DevicePathName = m_strDevicePathName
        End Get
    End Property

    '-------------------------------------------------------------------------------
    '   baud rate
    '-------------------------------------------------------------------------------
    Public ReadOnly Property UartBaudRate() As Integer
        Get
            UartBaudRate = m_intUartBaudRate
        End Get
    End Property

    '-------------------------------------------------------------------------------
    '   The number of bytes that are currently stored in the receive buffer.
    '-------------------------------------------------------------------------------
    Public ReadOnly Property ByteToRead() As Integer
        Get
            ' Counts bytes the receive thread has already delivered. m_objQueue exists only
            ' between Open and Close, so this is meaningful only while the object is open.
            ByteToRead = m_objQueue.Count
        End Get
    End Property

#End Region

#Region "public interface declaration"
    'Find and communicate device
    Public Sub New(ByVal strDevicePathName As String, ByVal intUartBaudRate As Integer)
        ' Only stores the path and baud rate, so no device I/O happens until Open. Both state
        ' fields start at Stop, so no receive loop runs yet.
        Try
            m_strDevicePathName = strDevicePathName
            m_intUartBaudRate = intUartBaudRate

            m_objWriteStream = Nothing
            m_objReadStream = Nothing
            m_typHidCaps = Nothing
            m_objAsyncEvent = Nothing
            m_objRecvThread = Nothing
            m_intRequestState = ThreadState.[Stop]
            m_intThreadState = ThreadState.[Stop]
            m_objQueue = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub

    'open/close
    Public Function Open() As Boolean
        Dim blnRet As Boolean = False
        Dim objSafeFileHandleForWrite As SafeFileHandle = Nothing
        Dim objSafeFileHandleForRead As SafeFileHandle = Nothing

        Try

            'Open a handle to the device.
            'Write access is required to cancel I/O while a second thread is receiving data
            objSafeFileHandleForWrite = UsbCommon.CreateFile(m_strDevicePathName, &HC0000000L, &H3, IntPtr.Zero, &H3, &H0, &H0)

            'Open a handle to the device.
            objSafeFileHandleForRead = UsbCommon.CreateFile(m_strDevicePathName, &HC0000000L, &H3, IntPtr.Zero, &H3, &H0, &H0)


            ' Both handles are needed. If either failed, both are closed and Open returns False
            ' without raising.
            If objSafeFileHandleForWrite.IsInvalid OrElse objSafeFileHandleForRead.IsInvalid Then
                objSafeFileHandleForWrite.Close()
                objSafeFileHandleForRead.Close()
                Exit Function
            End If

            ' Get the Device Capabilities.
            m_typHidCaps = GetDeviceCapabilities(objSafeFileHandleForWrite)

            ' Each stream is buffered to one report length, and Close later closes both the handle
            ' and the stream. The False argument makes the streams synchronous, so reads on
            ' m_objReadStream block until an input report arrives.
            m_objWriteStream = New FileStream(objSafeFileHandleForWrite, FileAccess.ReadWrite, CShort(m_typHidCaps.OutputReportByteLength), False)
            m_objReadStream = New FileStream(objSafeFileHandleForRead, FileAccess.ReadWrite, CShort(m_typHidCaps.InputReportByteLength), False)

            ' Created signaled. Only GetRecvData sets it again.
            m_objAsyncEvent = New AutoResetEvent(True)

            m_objQueue = New Queue(Of Byte)

            ' The request must be Receiving before the thread starts, because ThreadMain copies it
            ' on its first pass and would exit at once on Stop.
            m_intRequestState = ThreadState.Receiving
            m_objRecvThread = New Thread(AddressOf ThreadMain)
            m_objRecvThread.IsBackground = True
            m_objRecvThread.Start()

            blnRet = True
        Catch ex As Exception
            ' On any exception the partly opened state is undone so IsOpen reports False, and then
            ' the exception propagates.
            If objSafeFileHandleForWrite IsNot Nothing Then objSafeFileHandleForWrite.Close()
            If objSafeFileHandleForRead IsNot Nothing Then objSafeFileHandleForRead.Close()
            m_objWriteStream = Nothing
            m_objReadStream = Nothing
            m_typHidCaps = Nothing

            Throw
        End Try

        Open = blnRet

    End Function

    Public Function Close() As Boolean
        Dim blnRet As Boolean = False

        Try
            ' Closing an object that is not open does nothing and reports success.
            If (IsOpen() = False) Then
                Close = True
                Exit Function
            End If

            'Try to stop receiving thread
            If SetThreadState(ThreadState.[Stop], 200) = False Then
                'Give up to stop receiving thread and make it error state by resetting device.
                ResetDevice()
                ' After the reset, waits up to 10 s for the path to leave the device list and up
                ' to 10 s more for it to return. Neither result is checked.
                WaitDeviceExists(False, 10000)
                WaitDeviceExists(True, 10000)
            End If

            ' Join has no timeout, so Close returns only once ThreadMain has seen Stop and left
            ' its loop.
            m_objRecvThread.Join()
            m_objWriteStream.SafeFileHandle.Close()
            m_objWriteStream.Close()
            m_objReadStream.SafeFileHandle.Close()
            m_objReadStream.Close()

            ' Fields go back to their constructed values so IsOpen is False and a later Open
            ' starts fresh.
            m_objWriteStream = Nothing
            m_objReadStream = Nothing
            m_typHidCaps = Nothing
            m_objAsyncEvent = Nothing
            m_objRecvThread = Nothing
            m_intRequestState = ThreadState.[Stop]
            m_intThreadState = ThreadState.[Stop]
            m_objQueue = Nothing

            blnRet = True
        Catch ex As Exception
            Throw
        End Try

        Close = blnRet

    End Function

    Public Function IsOpen() As Boolean
        Dim blnRet As Boolean = False

        Try
            ' The object counts as open only when both streams exist, both handles are valid and
            ' the capabilities report a nonzero feature length, which every feature-report method
            ' needs to size its buffer.
            If m_objWriteStream Is Nothing OrElse m_objReadStream Is Nothing Then
                Exit Function
            End If

            If (m_objWriteStream.SafeFileHandle.IsInvalid OrElse m_objReadStream.SafeFileHandle.IsInvalid) Then
                Exit Function
            End If

            If m_typHidCaps.FeatureReportByteLength = 0 Then
                Exit Function
            End If

            blnRet = True
        Catch ex As Exception
            Throw
        End Try

        IsOpen = blnRet

    End Function

    'set tx/rx config of device
    Public Function ResetDevice() As Boolean
        Dim blnRet As Boolean = False

        Try
            If (IsOpen() = False) Then
                Exit Function
            End If
            ' The buffer spans the full feature report length, and bytes not set below stay zero.
            Dim arySend(CInt(m_typHidCaps.FeatureReportByteLength - 1)) As Byte

            arySend(0) = Report_ID.ResetDevice
            arySend(1) = &H0

            ' Returns the HidD_SetFeature result, so False reports a failed call.
            blnRet = UsbCommon.HidD_SetFeature(m_objWriteStream.SafeFileHandle, arySend(0), arySend.Length)
        Catch ex As Exception
            Throw
        End Try

        ResetDevice = blnRet

    End Function

    Public Function SetUartEnable(ByVal enable As UartEnable) As Boolean
        Dim blnRet As Boolean = False

        Try
            If (IsOpen() = False) Then
                Exit Function
            End If
            Dim arySend(CInt(m_typHidCaps.FeatureReportByteLength - 1)) As Byte

            arySend(0) = Report_ID.UartEnable
            ' Byte 1 carries the UartEnable value: 0 for Disabled, 1 for Enabled.
            arySend(1) = enable

            blnRet = UsbCommon.HidD_SetFeature(m_objWriteStream.SafeFileHandle, arySend(0), arySend.Length)
        Catch ex As Exception
            Throw
        End Try

        SetUartEnable = blnRet

    End Function

    Public Function SetUartConfig() As Boolean
        Dim blnRet As Boolean = False

        Try
            If (IsOpen() = False) Then
                Exit Function
            End If

            Dim arySend(CInt(m_typHidCaps.FeatureReportByteLength - 1)) As Byte

            arySend(0) = Report_ID.UartConfig
            ' The baud rate goes most significant byte first, so the default 38400 (&H9600)
            ' becomes 00 00 96 00 in bytes 1 to 4.
            arySend(1) = CType((m_intUartBaudRate >> 24) And &HFF, Byte)
            arySend(2) = CType((m_intUartBaudRate >> 16) And &HFF, Byte)
            arySend(3) = CType((m_intUartBaudRate >> 8) And &HFF, Byte)
            arySend(4) = CType((m_intUartBaudRate >> 0) And &HFF, Byte)
            arySend(5) = FlowControl.NoFlowControl
            arySend(6) = Parity.NoParity
            arySend(7) = StopBits.LongStopBit Or DataBits.DataBits8
            ' The report uses indexes 0 to 8, so the device's feature report length must be at
            ' least 9.
            arySend(8) = &H0 '&H0: stop

            blnRet = UsbCommon.HidD_SetFeature(m_objWriteStream.SafeFileHandle, arySend(0), arySend.Length)
        Catch ex As Exception
            Throw
        End Try

        SetUartConfig = blnRet

    End Function

    'send/receive data
    Public Function Write(ByVal arySendBuf() As Byte, ByVal intSize As Integer) As Integer
        Dim intRet As Integer = 0

        Try
            ' Each output report holds a length byte followed by up to OutputReportByteLength - 1
            ' data bytes.
            Dim arySend(CInt(m_typHidCaps.OutputReportByteLength - 1)) As Byte

            ' Splits the data across reports. With a 64-byte report and intSize 100, the first
            ' report carries 63 bytes and the second 37, and Write returns 100. With intSize 0 it
            ' sends nothing and returns 0.
            While intSize > 0
                Buffer.BlockCopy(arySendBuf, intRet, arySend, 1, Math.Min(intSize, arySend.Length - 1))

                If intSize > (arySend.Length - 1) Then
                    arySend(0) = CType(arySend.Length - 1, Byte)
                Else
                    arySend(0) = CType(intSize, Byte)
                End If

                ' The full report length is written each time, and byte 0 tells the device how
                ' many of the following bytes count.
                m_objWriteStream.Write(arySend, 0, arySend.Length)

                intRet = intRet + arySend(0)
                intSize = intSize - arySend(0)
            End While

        Catch ex As Exception
            Throw
        End Try

        Write = intRet
    End Function

    Public Function Read(ByRef aryRecvBuf() As Byte, ByVal intOffset As Integer, ByVal intSize As Integer) As Integer
        Dim intRet As Integer = 0

        Try
            SyncLock (m_objQueue)
                ' Exactly intSize bytes are dequeued, and Queue.Dequeue throws if fewer are
                ' waiting, so callers compare with ByteToRead first. aryRecvBuf must have room for
                ' intSize bytes from intOffset onward.
                For idx As Integer = 0 To intSize - 1
                    aryRecvBuf(intOffset + idx) = m_objQueue.Dequeue()
                Next idx
            End SyncLock

            intRet = intSize
        Catch ex As Exception
            Throw
        End Try

        Read = intRet
    End Function

    Public Function Flush() As Boolean
        Dim blnRet As Boolean = False

        Try
            If (IsOpen() = False) Then
                Exit Function
            End If

            ' Locked so the clear cannot interleave with an enqueue from the receive thread. A
            ' report being read at that moment is still enqueued after the clear.
            SyncLock (m_objQueue)
                m_objQueue.Clear()
            End SyncLock

            blnRet = True
        Catch ex As Exception
            Throw
        End Try

        Flush = blnRet

    End Function
#End Region

#Region "private method declaration"

    ''' <summary>
    ''' Preparsed data is freed in Finally whether or not HidP_GetCaps succeeds. The returned
    ''' capabilities carry the report lengths used throughout the class.
    ''' </summary>
    Private Function GetDeviceCapabilities(ByVal hidHandle As SafeFileHandle) As UsbCommon.HIDP_CAPS
        Dim intPtrPreparseData As IntPtr = Nothing
        Dim typHidCaps As New UsbCommon.HIDP_CAPS

        Try
            'Get the Device Capabilities.
            'Get Preparse data
            UsbCommon.HidD_GetPreparsedData(hidHandle, intPtrPreparseData)
            UsbCommon.HidP_GetCaps(intPtrPreparseData, typHidCaps)

            'Return
            GetDeviceCapabilities = typHidCaps
        Catch ex As Exception
            Throw
        Finally
            ' Initializations
            If intPtrPreparseData <> IntPtr.Zero Then
                UsbCommon.HidD_FreePreparsedData(intPtrPreparseData)
            End If
        End Try
    End Function

    Private Function WaitDeviceExists(ByVal blnDeviceExists As Boolean, ByVal intTimeout As Integer) As Boolean
        Dim blnRet As Boolean = False

        Dim objStopWatch As New Stopwatch

        Try
            'Start StopWatch
            objStopWatch.Start()

            ' Polls without pausing until the device's presence matches blnDeviceExists or
            ' intTimeout milliseconds pass. A match on the first pass returns True at once.
            Do
                If (IsExists() = blnDeviceExists) Then
                    blnRet = True
                    Exit Do
                End If
            Loop While objStopWatch.Elapsed.TotalMilliseconds < intTimeout

            Return blnRet

        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function IsExists() As Boolean
        Dim blnRet As Boolean = False

        ' Holds up to 128 paths found with the class's vendor and product IDs, and the device
        ' exists if any of them equals m_strDevicePathName.
        Dim arySearchedList(127) As String

        clsUsbCommon.FindDevice(arySearchedList, TARGET_VENDORID, TARGET_PRODUCTID)

        For Each strSearchedDevicePathName As String In arySearchedList
            If strSearchedDevicePathName = m_strDevicePathName Then
                blnRet = True
                Exit For
            End If
        Next strSearchedDevicePathName

        Return blnRet
    End Function

    Private Sub ThreadMain()

        ' Each pass re-reads the request, so a new state takes effect only between reads. While
        ' RecvCP2110 is blocked waiting for a report, the loop cannot observe Stop or Suspend.
        Do
            m_intThreadState = m_intRequestState

            Select Case m_intThreadState
                Case ThreadState.[Stop]
                    Exit Do
                Case ThreadState.Receiving
                    RecvCP2110()
                Case ThreadState.Suspend
                    ' Suspend sleeps 1 ms per pass rather than spinning.
                    Thread.Sleep(1)
                Case Else
                    'Do nothing
            End Select
        Loop

    End Sub

    Private Function RecvCP2110() As Integer
        ' An IOException, such as a read ended by cancellation or a device reset, is absorbed with
        ' a 1 ms pause so ThreadMain can continue and see a new request. Other exceptions are
        ' rethrown out of the receive thread.
        Try
            Dim aryRecvBuf(CInt(m_typHidCaps.InputReportByteLength - 1)) As Byte
            ' Blocks until one full input report is read.
            RecvCP2110 = m_objReadStream.Read(aryRecvBuf, 0, aryRecvBuf.Length)

            If RecvCP2110 > 0 Then
                Dim intBytesToEnqueue, idx As Integer

                ' Byte 0 of an input report counts the data bytes that follow it, so a report
                ' beginning 03 enqueues bytes 1 to 3 only.
                intBytesToEnqueue = CType(aryRecvBuf(0), Integer)
                SyncLock (m_objQueue)
                    For idx = 1 To intBytesToEnqueue
                        m_objQueue.Enqueue(CType(aryRecvBuf(idx), Byte))
                    Next idx
                End SyncLock
            End If
        Catch ex As IOException
            'Reception suspending is disturbed with I/O cancel
            Thread.Sleep(1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Completion callback for an asynchronous read whose state object is the report buffer. It
    ''' ends the read, enqueues the counted bytes as RecvCP2110 does and signals m_objAsyncEvent.
    ''' Every exception is swallowed, and a failing EndRead skips both the enqueue and the signal.
    ''' </summary>
    Private Sub GetRecvData(ByVal ar As IAsyncResult)
        Try
            Dim intRecvLen As Integer

            'Get read buffer
            Dim aryRecvBuf() As Byte = CType(ar.AsyncState, Byte())

            'End async operation
            m_objReadStream.EndRead(ar)

            If ar.IsCompleted Then
                intRecvLen = CType(aryRecvBuf(0), Integer)
                SyncLock (m_objQueue)
                    For idx As Integer = 1 To intRecvLen
                        m_objQueue.Enqueue(CType(aryRecvBuf(idx), Byte))
                    Next idx
                End SyncLock

            End If

            'Notification
            m_objAsyncEvent.Set()

        Catch ex As OperationCanceledException
            'Request is canceled, nothing to do
        Catch ex As IO.IOException
            'Reception suspending is disturbed with I/O cancel, nothing to do
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Publishes the requested state and busy-waits up to intTimeout ms for ThreadMain to adopt it.
    ''' False means the loop did not reach that state in time, for example because it is blocked in
    ''' a read.
    ''' </summary>
    Private Function SetThreadState(ByVal requestState As ThreadState, ByVal intTimeout As Integer) As Boolean
        Dim blnRet As Boolean = False
        Dim objStopWatch As New Stopwatch

        Try
            ' to stop the receive thread
            m_intRequestState = requestState

            'Start StopWatch
            objStopWatch.Start()

            Do
                If (m_intThreadState = requestState) Then
                    blnRet = True
                    Exit Do
                End If
            Loop While objStopWatch.Elapsed.TotalMilliseconds < intTimeout

            Return blnRet

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "private data declaration"
    ''' <summary>
    ''' Vendor and product IDs that IsExists passes to FindDevice to list candidate devices.
    ''' </summary>
    Public Const TARGET_VENDORID As UInt16 = &H10C4US
    Public Const TARGET_PRODUCTID As UInt16 = &H88A3US

    Private m_objWriteStream As FileStream
    Private m_objReadStream As FileStream
    Private m_typHidCaps As UsbCommon.HIDP_CAPS
    Private m_objAsyncEvent As AutoResetEvent
    Private m_objRecvThread As Thread
    ''' <summary>
    ''' Callers write this field and the receive thread reads it. Together with m_intThreadState it
    ''' is the only handshake between them, and no lock guards either field.
    ''' </summary>
    Private m_intRequestState As ThreadState
    Private m_intThreadState As ThreadState
    ''' <summary>
    ''' Shared between the receive thread and callers. Every access except ByteToRead's count runs
    ''' inside SyncLock on the queue.
    ''' </summary>
    Private m_objQueue As Queue(Of Byte)
    Private m_strDevicePathName As String = ""
    Private m_intUartBaudRate As Integer = 38400

#End Region

    ''' <summary>
    ''' Values for byte 1 of the SetUartEnable report. Enabled takes 1 by implicit increment.
    ''' </summary>
    Public Enum UartEnable As Byte
        Disabled = 0
        Enabled
    End Enum
End Class
