''' <summary>
''' Exposes a list of CSItemAMI records to ZedGraph as a point list. Each point pairs a record's
''' update count as X with a Y value that a subclass supplies. The constructor keeps a reference to
''' the caller's list, so later changes to that list show up in the points. CSItemAMI holds
''' per-sample tallies and per-card-type statistics, derives success and timeout rates, and formats
''' block data and the UID as hex text.
''' </summary>
Public MustInherit Class CSVirtualListAMI
    Implements ZedGraph.IPointList
    Protected list As List(Of CSItemAMI)

    Public MustOverride ReadOnly Property YValue(index As Integer) As Double
    Public Sub New(csList As List(Of CSItemAMI))
        Me.list = csList
    End Sub
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Clone()
    End Function
    ''' <summary>
    ''' ICloneable.Clone routes here, so both clone paths return a ZedGraph.PointPairList built from
    ''' this list instead of another virtual list.
    ''' </summary>
    Public Function Clone() As ZedGraph.PointPairList
        Return New ZedGraph.PointPairList(Me)
    End Function
    Public ReadOnly Property Count As Integer Implements ZedGraph.IPointList.Count
        Get
            Return list.Count
        End Get
    End Property
    ''' <summary>
    ''' This is the default property, so indexing the object directly yields the X value. Subclasses
    ''' may override it to plot against something other than the update count.
    ''' </summary>
    Public Overridable ReadOnly Default Property XValue(index As Integer) As Double
        Get
            Return list.Item(index).UpdateCount
        End Get
    End Property
    Public ReadOnly Property Item(index As Integer) As ZedGraph.PointPair Implements ZedGraph.IPointList.Item
        Get
            ' A new PointPair is built on each access from XValue and YValue, so any override of
            ' either is used.
            Return New ZedGraph.PointPair(XValue(index), YValue(index))
        End Get
    End Property
End Class

Public Class CSItemAMI
    Public UpdateCount As Integer
    Public TotalCount As Integer
    Public SuccessCount As Integer
    Public Uid As Byte()
    Public UidReverse As Boolean
    Public m_BlockData As String
    Public BlockDataEmpty As Boolean
    Public TotalMilliseconds As Long
    Public FeliCaAvg As Double
    Public FeliCaCount As Integer
    Public FeliCaRate As Double
    Public TypeAAvg As Double
    Public TypeAAvgRb As Double
    Public TypeACount As Integer
    Public TypeARate As Double
    Public TypeBAvg As Double
    Public TypeBCount As Integer
    Public TypeBRate As Double
    Public ISO15693Avg As Double
    Public ISO15693AvgRb As Double
    Public ISO15693Count As Integer
    Public ISO15693Rate As Double
    Public Sub New(upd As Integer)
        UpdateCount = upd
        TotalCount = 0
        SuccessCount = 0
        BlockDataEmpty = True
        Uid = Nothing
        UidReverse = False
        m_BlockData = ""
        FeliCaAvg = 0
        FeliCaCount = 0
        FeliCaRate = 0
        TypeAAvg = 0
        TypeAAvgRb = 0
        TypeACount = 0
        TypeARate = 0
        TypeBAvg = 0
        TypeBCount = 0
        TypeBRate = 0
        ISO15693Avg = 0
        ISO15693AvgRb = 0
        ISO15693Count = 0
        ISO15693Rate = 0
    End Sub
    Public ReadOnly Property SampleNumber() As Integer
        Get
            ' &HF4240 is 1,000,000, so only the low six decimal digits of the update count are
            ' kept; for example, 1,234,567 gives 234,567.
            Return (UpdateCount Mod &HF4240)
        End Get
    End Property
    Public ReadOnly Property SuccessRate() As Double
        Get
            ' A zero total returns 0 rather than dividing. For example, 3 successes out of 4
            ' attempts gives 0.75.
            If (TotalCount = 0) Then
                Return 0
            End If
            Return (Me.SuccessCount / Me.TotalCount)
        End Get
    End Property
    Public ReadOnly Property Success As Double()
        Get
            Return {SuccessCount, SuccessRate}
        End Get
    End Property
    Public ReadOnly Property Timeout As Double()
        Get
            ' Every attempt that did not succeed counts as a timeout. For example, 7 successes out
            ' of 10 attempts gives {3, 0.3}.
            Dim timeoutCount As Double = (Me.TotalCount - Me.SuccessCount)
            Dim timeoutRate As Double = 0
            If (TotalCount > 0) Then
                timeoutRate = (timeoutCount / Me.TotalCount)
            End If
            Return {timeoutCount, timeoutRate}
        End Get
    End Property
    Public Sub SetBlockData(data As Byte(), nBlock As Byte, Optional nBlockSize As Integer = 4)
        ' This is the last byte index. For example, 2 blocks of 4 bytes cover bytes 0 to 7, giving
        ' "0A 1B ... " with a trailing space. data must hold at least nBlock*nBlockSize bytes. If
        ' nBlock is 0, the result is an empty string that is still flagged as set.
        Dim nLen As Integer = ((nBlock * nBlockSize) - 1)
        m_BlockData = ""
        For i As Integer = 0 To nLen
            m_BlockData = (m_BlockData & Hex(data(i)).PadLeft(2, "0"c) & " ")
        Next
        BlockDataEmpty = False
    End Sub
    Public Sub SetBlockData(data As String)
        m_BlockData = data
        BlockDataEmpty = False
    End Sub
    Public ReadOnly Property BlockData() As String
        Get
            ' The text stays empty until one of the SetBlockData overloads marks data as present.
            Return If(BlockDataEmpty, "", m_BlockData)
        End Get
    End Property
    Public ReadOnly Property strUID As String
        Get
            ' When UidReverse is set, the bytes go through ASI4API.GetUid and are shown as 16
            ' uppercase hex digits. Otherwise, each byte becomes two uppercase hex digits in array
            ' order.
            If (Uid Is Nothing) Then
                Return String.Empty
            ElseIf (UidReverse) Then
                Return AlnoNex.Asi.ASI4API.GetUid(Uid, 0).ToString("X16")
            Else
                Dim temp As String = String.Empty
                For Each b As Byte In Uid
                    temp &= b.ToString("X2")
                Next
                Return temp.Trim
            End If
        End Get
    End Property
End Class
