''' <summary>
''' Keeps running statistics for a numbered sample (attempt and success counts, a start-to-last time
''' span, an optional UID and a hex dump of block data), and exposes ZedGraph plot points over a
''' list of such samples. Each CSItem takes the next value of a counter shared by all instances as
''' its UpdateCount, which CSVirtualList uses as the X coordinate. CSVirtualList reads the list it
''' was given on every access, and its subclasses decide the Y value.
''' </summary>
Public Class CSItem
    Public Shared SampleCount As Integer = 0
    Public UpdateCount, TotalCount, SuccessCount As Integer
    Public Uid As Int64
    Public StartTime, LastTime As Date
    Public Sub New()
        ' The shared counter is never reset here, so the third CSItem created gets UpdateCount 3,
        ' whatever list it joins.
        CSItem.SampleCount += 1
        UpdateCount = CSItem.SampleCount
        StartTime = Now
        LastTime = StartTime
        TotalCount = 0
        SuccessCount = 0
        BlockDataEmpty = True
        Uid = 0
        m_BlockData = ""
    End Sub
    Public ReadOnly Property SampleNumber As Integer
        Get
            ' Wraps at one million, so UpdateCount 1000005 gives 5.
            Return UpdateCount Mod 1000000
        End Get
    End Property
    Public ReadOnly Property TotalTime As TimeSpan
        Get
            Return LastTime - StartTime
        End Get
    End Property
    Public ReadOnly Property TotalMilliseconds As Double
        Get
            Return TotalTime.TotalMilliseconds
        End Get
    End Property
    Public ReadOnly Property AverageTime As TimeSpan
        Get
            If TotalCount = 0 Then
                Return New TimeSpan(0)
            End If
            ' Integer division of ticks: 100000 ticks (10 ms) over 3 counts gives 33333 ticks.
            Return New TimeSpan(TotalTime.Ticks \ TotalCount)
        End Get
    End Property
    Public ReadOnly Property AverageMilliseconds As Double
        Get
            Return AverageTime.TotalMilliseconds
        End Get
    End Property
    Public ReadOnly Property SuccessRate As Double
        Get
            If TotalCount = 0 Then Return 0.0
            Return SuccessCount / TotalCount
        End Get
    End Property
    Public ReadOnly Property Success As Double()
        Get
            Return {SuccessCount, SuccessRate}
        End Get
    End Property
    Public ReadOnly Property Timeout As Double()
        Get
            ' Every attempt that did not succeed counts as a timeout, so TotalCount 10 and
            ' SuccessCount 7 give {3, 0.3}.
            Dim m_nFail As Double = TotalCount - SuccessCount
            Dim m_rFail As Double = 0
            If TotalCount > 0 Then m_rFail = m_nFail / TotalCount
            Return {m_nFail, m_rFail}
        End Get
    End Property
    Public m_BlockData As String
    Public BlockDataEmpty As Boolean
    Public Sub SetBlockData(data As Byte(), nBlock As Byte)
        ' Formats nBlock blocks of four bytes. With nBlock 2 it writes data(0) to data(7), so data
        ' needs at least nBlock*4 bytes. Each byte is padded to two digits and followed by a
        ' space.
        Dim m_SetByteNumber As Integer = nBlock * 4 - 1
        m_BlockData = ""
        For i As Integer = 0 To m_SetByteNumber
            m_BlockData += Hex(data(i)).PadLeft(2, "0"c) + " "
        Next i
        BlockDataEmpty = False
    End Sub
    Public ReadOnly Property BlockData As String
        Get
            If BlockDataEmpty Then Return ""
            Return m_BlockData
        End Get
    End Property
    Public ReadOnly Property strUID As String
        Get
            If Uid = 0 Then Return ""
            ' A nonzero UID is shown as 16 zero-padded uppercase hex digits.
            Return Uid.ToString("X16")
        End Get
    End Property
End Class
Public MustInherit Class CSVirtualList
    Implements ZedGraph.IPointList
    ''' <summary>
    ''' Count and Item read this list live, so items added later appear without rebuilding the view.
    ''' </summary>
    Protected list As List(Of CSItem)
    Public Sub New(csList As List(Of CSItem))
        list = csList
    End Sub
    Private Function CloneObject() As Object Implements ICloneable.Clone
        Return Clone()
    End Function
    Public Function Clone() As ZedGraph.PointPairList
        Return New ZedGraph.PointPairList(Me)
    End Function
    Public ReadOnly Property Count As Integer Implements ZedGraph.IPointList.Count
        Get
            Return list.Count
        End Get
    End Property
    ''' <summary>
    ''' Each subclass picks which CSItem value goes on the Y axis.
    ''' </summary>
    Public MustOverride ReadOnly Property YValue(index As Integer) As Double
    Default Public Overridable ReadOnly Property XValue(index As Integer) As Double
        Get
            Return list(index).UpdateCount
        End Get
    End Property

    ''' <summary>
    ''' A new PointPair is built on every call, so the graph gets the item's current values.
    ''' </summary>
    Public ReadOnly Property Item(index As Integer) As ZedGraph.PointPair Implements ZedGraph.IPointList.Item
        Get
            Return New ZedGraph.PointPair(XValue(index), YValue(index))
        End Get
    End Property

End Class
