' Keeps a rolling per-UID detection history, with the sorting and lookup helpers a list view needs
' for it. TagItemList.Update runs once per read cycle. It ages every TagItem by shifting an
' Inactive state into its TriStates history. It then marks each UID read in this cycle as Active,
' adding new TagItems for unseen ones, and optionally drops items whose whole 16-slot history
' holds no Active. TriStates packs sixteen 2-bit states into one BitVector32, newest at index 0.
' TimeStat accumulates lap totals, minimum and maximum per UID count, and the two sorter classes
' order rows by a column value with a UID tie-break.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports BrightIdeasSoftware

Public Class TriStates
    Implements IComparable

    Private Bits As New System.Collections.Specialized.BitVector32(0)
    ''' <summary>
    ''' Sixteen 2-bit sections, each wide enough for the largest State value (2). Sect(15) is
    ''' created first and so sits in the lowest bits. Sect(0) is chained last and occupies bits
    ''' 30-31, which makes index 0 the slot that Shift writes into.
    ''' </summary>
    Private Sect(15) As System.Collections.Specialized.BitVector32.Section

    Public Sub New()
        Me.Sect(15) = System.Collections.Specialized.BitVector32.CreateSection(2)
        ' Each section is chained after the next higher index, so packing runs from Sect(15) at
        ' bit 0 up to Sect(0) at the top; Shift relies on this layout.
        For i As Integer = 14 To 0 Step -1
            Me.Sect(i) = System.Collections.Specialized.BitVector32.CreateSection(2, Sect(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Starts with every slot Unkown (0) except slot 0, which takes stat.
    ''' </summary>
    Public Sub New(ByVal stat As TriStates.State)
        Me.New()
        Me.Bits.Item(Me.Sect(0)) = stat
    End Sub

    ''' <summary>
    ''' Keeps the section layout built by the parameterless constructor but replaces the packed data
    ''' with a raw 32-bit value, such as one read back from Value.
    ''' </summary>
    Public Sub New(ByVal value As Integer)
        Me.New()
        Me.Bits = New System.Collections.Specialized.BitVector32(value)
    End Sub

    Public Sub Shift(ByVal stat As TriStates.State)
        ' Shifting the raw data right by 2 moves each slot's state to the next higher index and
        ' drops slot 15, the oldest. Slot 0 is then overwritten, so whatever bits the shift leaves
        ' there do not matter. Example: slot 0 Active and slot 1 Inactive become slot 1 Active and
        ' slot 2 Inactive after Shift(Inactive).
        Me.Bits = New System.Collections.Specialized.BitVector32(Me.Bits.Data >> 2)
        Me.Bits(Me.Sect(0)) = stat
    End Sub

    ''' <summary>
    ''' Stored values are 0, 1 and 2; ToString and CompareTo depend on these numbers.
    ''' </summary>
    Public Enum State As Integer
        Unkown
        Inactive
        Active
    End Enum

    ''' <summary>
    ''' Index 0 is the newest state and 15 the oldest; index must lie between 0 and 15 because Sect
    ''' has sixteen entries.
    ''' </summary>
    Default Public Property Values(ByVal index As Integer) As State
        Get
            Return CType(Bits(Sect(index)), State)
        End Get
        Set(ByVal Value As State)
            Bits(Sect(index)) = Value
        End Set
    End Property

    Public Property LastValue() As State
        Get
            Return Me.Values(0)
        End Get
        Set(ByVal Value As State)
            Me.Values(0) = Value
        End Set
    End Property

    ''' <summary>
    ''' The raw packed data widened to Long. It is negative whenever slot 0 holds Active (2),
    ''' because that sets bit 31.
    ''' </summary>
    Public ReadOnly Property Value() As Long
        Get
            Return Me.Bits.Data
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return 16
        End Get
    End Property

    ''' <summary>
    ''' Scans from newest to oldest and returns the first matching slot, or -1 if no slot holds s.
    ''' TagItemList uses the -1 case to find histories with no Active left.
    ''' </summary>
    Public Function IndexOf(ByVal s As State) As Integer
        Dim i As Integer
        Dim n As Integer = Me.Count - 1
        For i = 0 To n
            If Me.Values(i) = s Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Orders lexicographically from the newest slot. The first differing slot decides, by the
    ''' difference of the enum values, so a more recent Active ranks above a more recent Inactive.
    ''' obj must be a TriStates for the cast to succeed.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim i As Integer
        Dim n As Integer
        Dim val As Integer

        n = Me.Count - 1
        For i = 0 To n
            val = CType(Me.Values(i), Integer) - CType(CType(obj, TriStates).Values(i), Integer)
            If val <> 0 Then
                Return val
            End If
        Next
        Return 0
    End Function

    Public Overrides Function ToString() As String
        ' Indexed by the State value: Unkown, Inactive, Active. The result is always 16 characters
        ' long, newest first.
        Dim strSym() As String = {" ", "×", "○"}
        Dim str As String = ""
        For i = 0 To Me.Count - 1
            str &= strSym(Me.Values(i))
        Next
        Return str
    End Function

End Class

''' <summary>
''' Statistics for laps that share one UID count: total time, number of laps, and the extremes in
''' seconds.
''' </summary>
Friend Class TimeStat
    Public RapTime As TimeSpan
    Public UIDs As Integer
    Public Count As Integer
    Public MaxTime As Double
    Public MinTime As Double
    ''' <summary>
    ''' Mean lap in seconds. Count is at least 1 from construction; for example, laps of 1.0 s and
    ''' 3.0 s give 4.0 / 2 = 2.0.
    ''' </summary>
    Public Function AvgTime() As Double
        Return Me.RapTime.TotalSeconds / Me.Count
    End Function

    Public Sub New(ByVal uidCount As Integer, ByVal rap As TimeSpan)
        Me.UIDs = uidCount
        Me.RapTime = rap
        Me.Count = 1
        Me.MaxTime = rap.TotalSeconds
        Me.MinTime = rap.TotalSeconds
    End Sub

    ''' <summary>
    ''' Adds one lap and widens the min/max. It returns the same instance so the call can be chained
    ''' or its result passed on.
    ''' </summary>
    Public Function Update(ByVal rap As TimeSpan) As TimeStat
        Me.RapTime += rap
        Me.Count += 1
        If Me.MaxTime < rap.TotalSeconds Then
            Me.MaxTime = rap.TotalSeconds
        End If
        If Me.MinTime > rap.TotalSeconds Then
            Me.MinTime = rap.TotalSeconds
        End If
        Return Me
    End Function

    ''' <summary>
    ''' These shared getters take the row as Object and return a boxed value, the shape needed for
    ''' per-column value getters. Each cast fails on a row that is not a TimeStat.
    ''' </summary>
    Public Shared Function GetUIDs(ByVal row As Object) As Object
        Return CType(row, TimeStat).UIDs
    End Function
    Public Shared Function GetCount(ByVal row As Object) As Object
        Return CType(row, TimeStat).Count
    End Function
    Public Shared Function GetAvgTime(ByVal row As Object) As Object
        Return CType(row, TimeStat).AvgTime
    End Function
    Public Shared Function GetMinTime(ByVal row As Object) As Object
        Return CType(row, TimeStat).MinTime
    End Function
    Public Shared Function GetMaxTime(ByVal row As Object) As Object
        Return CType(row, TimeStat).MaxTime
    End Function
End Class

''' <summary>
''' Compares TimeStat rows by the value an OLVColumn yields for them, then by UID count.
''' </summary>
Friend Class TimeStatListSorter
    Inherits Generic.Comparer(Of TimeStat)
    Private column As OLVColumn
    Private sortOrder As SortOrder

    Public Sub New(ByVal col As OLVColumn, ByVal order As SortOrder)
        Me.column = col
        Me.sortOrder = order
    End Sub

    Public Overrides Function Compare(ByVal x As TimeStat, ByVal y As TimeStat) As Integer
        Dim ix As IComparable = CType(Me.column.GetValue(x), IComparable)
        Dim iy As IComparable = CType(Me.column.GetValue(y), IComparable)
        Dim returnVal As Integer = 0

        ' A row with no comparable value sorts before one with a value. These early returns skip
        ' the direction flip below, so such rows stay first in both ascending and descending
        ' order.
        If ix Is Nothing Or iy Is Nothing Then
            If ix Is Nothing And iy Is Nothing Then
                returnVal = x.UIDs - y.UIDs
            ElseIf ix IsNot Nothing Then
                Return 1
            Else
                Return -1
            End If
        Else
            returnVal = ix.CompareTo(iy)
            ' Equal column values fall back to UID count so the order is deterministic.
            If returnVal = 0 Then
                returnVal = x.UIDs - y.UIDs
            End If
        End If

        ' Any order other than Ascending, including None, reverses the result.
        If Me.sortOrder = SortOrder.Ascending Then
            Return returnVal
        Else
            Return -returnVal
        End If
    End Function
End Class

''' <summary>
''' Predicate holder for List.Find: matches the TimeStat whose UID count equals the stored value.
''' </summary>
Friend Class TimeStatFind
    Private findValue As Integer
    Public Sub New(ByVal value As Integer)
        Me.findValue = value
    End Sub

    Public Function Match(ByVal ts As TimeStat) As Boolean
        Return ts.UIDs = Me.findValue
    End Function
End Class

''' <summary>
''' Detection record for one UID: first and last time seen, how many cycles read it against how many
''' were checked, and its 16-cycle history.
''' </summary>
Friend Class TagItem
    Private mUid As Int64
    Private mTagNumber As Integer
    Private mFirstTime As Date
    Private mLastTime As Date
    Private mDitectTimes As Integer
    Private mCheckTimes As Integer
    Private mHistory As New TriStates(TriStates.State.Active)
    Private mText As String

    ''' <summary>
    ''' Shared across all instances and only ever increased here, so TagNumber runs 1, 2, 3 in
    ''' creation order for the life of the process.
    ''' </summary>
    Public Shared tagSerial As Integer = 0

    Public ReadOnly Property Uid() As Int64
        Get
            Return Me.mUid
        End Get
    End Property

    Public ReadOnly Property TagNumber() As Integer
        Get
            Return Me.mTagNumber
        End Get
    End Property

    Public ReadOnly Property FirstTime() As Date
        Get
            Return Me.mFirstTime
        End Get
    End Property

    Public ReadOnly Property LastTime() As Date
        Get
            Return Me.mLastTime
        End Get
    End Property

    Public ReadOnly Property DitectTimes() As Integer
        Get
            Return Me.mDitectTimes
        End Get
    End Property

    Public ReadOnly Property CheckTimes() As Integer
        Get
            Return Me.mCheckTimes
        End Get
    End Property

    Public ReadOnly Property DitectHist() As TriStates
        Get
            Return Me.mHistory
        End Get
    End Property

    Public ReadOnly Property DitectHistString() As String
        Get
            Return Me.mHistory.ToString
        End Get
    End Property

    ''' <summary>
    ''' Number of newest history slots before the first Active, that is, cycles since the tag was
    ''' last read. Example: Inactive, Inactive, Active gives 2. A history with no Active yields 16
    ''' because the loop runs to completion.
    ''' </summary>
    Public ReadOnly Property LostCount() As Integer
        Get
            Dim i As Integer
            For i = 0 To Me.mHistory.Count - 1
                If Me.mHistory.Values(i) = TriStates.State.Active Then
                    Exit For
                End If
            Next
            Return i
        End Get
    End Property

    ''' <summary>
    ''' Fraction of checked cycles in which the UID was read; read in 3 of 4 cycles gives 0.75. Both
    ''' counters start at 1, so the divisor is never zero.
    ''' </summary>
    Public ReadOnly Property DitectRate() As Double
        Get
            Return Me.mDitectTimes / Me.mCheckTimes
        End Get
    End Property

    Public ReadOnly Property LastStatus() As TriStates.State
        Get
            Return Me.mHistory.LastValue
        End Get
    End Property

    Public Property Text() As String
        Get
            Return Me.mText
        End Get
        Set(ByVal value As String)
            Me.mText = value
        End Set
    End Property

    ''' <summary>
    ''' A new item counts as read and checked once. In TagItemList.Update it is added after the
    ''' aging pass, so it is not shifted in its first cycle.
    ''' </summary>
    Public Sub New(ByVal uidValue As Int64, ByVal time As Date, Optional ByVal Comment As String = "")
        Me.mUid = uidValue
        Me.mFirstTime = time
        Me.mLastTime = time
        Me.mDitectTimes = 1
        Me.mCheckTimes = 1
        Me.mHistory.LastValue = TriStates.State.Active
        tagSerial = tagSerial + 1
        mTagNumber = tagSerial
        Me.mText = Comment
    End Sub

    ''' <summary>
    ''' Marks a read in the current cycle. Slot 0 is overwritten rather than shifted, so several
    ''' reads of one UID in a cycle leave a single Active slot, but each read adds to DitectTimes.
    ''' </summary>
    Public Sub Update(ByVal time As Date)
        Me.mLastTime = time
        Me.mDitectTimes += 1
        Me.mHistory.LastValue = TriStates.State.Active
    End Sub

    ''' <summary>
    ''' Starts a new cycle for this item: pushes Inactive into the history and counts the check. A
    ''' read in the same cycle then turns slot 0 back to Active.
    ''' </summary>
    Public Sub Update()
        Me.mHistory.Shift(TriStates.State.Inactive)
        Me.mCheckTimes += 1
    End Sub

    ''' <summary>
    ''' Shared form matching Action(Of TagItem), so List.ForEach can age every item.
    ''' </summary>
    Public Shared Sub Update(ByVal obj As TagItem)
        obj.Update()
    End Sub
End Class

''' <summary>
''' Predicate holder for List.Find: matches the TagItem with the stored UID.
''' </summary>
Friend Class TagListFind
    Private findValue As Int64
    Public Sub New(ByVal value As Int64)
        Me.findValue = value
    End Sub

    Public Function Match(ByVal ts As TagItem) As Boolean
        Return ts.Uid = Me.findValue
    End Function
End Class

Friend Class TagItemList
    Inherits System.Collections.Generic.List(Of TagItem)

    Private FAutoRemove As Boolean = True

    Public Property AutoRemove() As Boolean
        Get
            Return Me.FAutoRemove
        End Get
        Set(ByVal value As Boolean)
            Me.FAutoRemove = value
        End Set
    End Property
    ''' <summary>
    ''' Processes one read cycle. The order matters: aging must come before marking, or reads from
    ''' this cycle would be shifted out of slot 0 straight away.
    ''' </summary>
    Public Sub Update(ByVal uids() As Int64, ByVal time As Date)

        Me.ForEach(AddressOf TagItem.Update)

        ' A Nothing array only ages the items and may remove some.
        If Not uids Is Nothing Then
            For Each uid As Int64 In uids
                ' Linear search per UID. A UID repeated in uids finds the item that its first
                ' occurrence created or updated, so it is counted as read once per occurrence.
                Dim ti As TagItem = Me.Find(AddressOf (New TagListFind(uid)).Match)
                If Not ti Is Nothing Then
                    ti.Update(time)
                Else
                    ti = New TagItem(uid, time)
                    Me.Add(ti)
                End If
            Next
        End If

        If Me.AutoRemove Then
            ' Runs backwards so RemoveAt does not move an unvisited item into the current index.
            ' An item is dropped on the 16th consecutive cycle without a read, when its last
            ' Active slot has been shifted out.
            For i = Me.Count - 1 To 0 Step -1
                If Me.Item(i).DitectHist.IndexOf(TriStates.State.Active) < 0 Then
                    Me.RemoveAt(i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Row access by index that returns Nothing for indexes past the end instead of throwing.
    ''' </summary>
    Public Function RowGetter(ByVal i As Integer) As Object
        If i < Me.Count Then
            Return Me.Item(i)
        Else
            Return Nothing
        End If
    End Function
End Class


''' <summary>
''' Same ordering rules as TimeStatListSorter, with UID as the tie-break.
''' </summary>
Friend Class TagItemListSorter
    Inherits Generic.Comparer(Of TagItem)
    Private column As OLVColumn
    Private sortOrder As SortOrder

    Public Sub New(ByVal col As OLVColumn, ByVal order As SortOrder)
        Me.column = col
        Me.sortOrder = order
    End Sub
    Public Overrides Function Compare(ByVal x As TagItem, ByVal y As TagItem) As Integer
        Dim ix As IComparable = CType(Me.column.GetValue(x), IComparable)
        Dim iy As IComparable = CType(Me.column.GetValue(y), IComparable)
        Dim returnVal As Integer = 0

        If ix Is Nothing Or iy Is Nothing Then
            If ix Is Nothing And iy Is Nothing Then
                ' Math.Sign reduces the Int64 difference to -1, 0 or 1 so it fits the Integer
                ' result.
                returnVal = Math.Sign(x.Uid - y.Uid)
            ElseIf ix IsNot Nothing Then
                Return 1
            Else
                Return -1
            End If
        Else
            returnVal = ix.CompareTo(iy)
            If returnVal = 0 Then
                returnVal = Math.Sign(x.Uid - y.Uid)
            End If
        End If

        If Me.sortOrder = SortOrder.Ascending Then
            Return returnVal
        Else
            Return -returnVal
        End If
    End Function

End Class

''' <summary>
''' Per-UID miss counter: Countup adds one, Reset sets it back to 0, and the constructor starts it
''' at 0.
''' </summary>
Friend Class UidStatus
    Public LostCount As Integer
    Public uid As System.Int64
    Public Sub New(ByVal _uid As Int64)
        uid = _uid
        Me.Reset()
    End Sub
    Public Sub Countup()
        Me.LostCount += 1
    End Sub
    Public Sub Reset()
        Me.LostCount = 0
    End Sub
End Class
