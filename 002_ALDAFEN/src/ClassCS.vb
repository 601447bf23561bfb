''' <summary>
''' Gives a list of CSItem or CSItemAMI records three read-only numeric views, one per field:
''' TotalCount, SuccessCount and SuccessRate. Each class passes the list to its base constructor and
''' overrides the default YValue property to read that one field from the item at the given index,
''' as a Double.
''' </summary>
Public Class CSTotalCountList
    Inherits CSVirtualList

    Public Sub New(csList As List(Of CSItem))
        MyBase.New(csList)
    End Sub

    ''' <summary>
    ''' Default lets a caller index the object directly, so view(3) yields the TotalCount of item 3.
    ''' </summary>
    Default Overrides ReadOnly Property YValue(index As Integer) As Double
        Get
            Return list(index).TotalCount
        End Get
    End Property


End Class
Public Class CSSuccessCountList
    Inherits CSVirtualList

    Public Sub New(csList As List(Of CSItem))
        MyBase.New(csList)
    End Sub

    Default Overrides ReadOnly Property YValue(index As Integer) As Double
        Get
            Return list(index).SuccessCount
        End Get
    End Property

End Class
Public Class CSSuccessRateList
    Inherits CSVirtualList

    Public Sub New(csList As List(Of CSItem))
        MyBase.New(csList)
    End Sub

    Default Overrides ReadOnly Property YValue(index As Integer) As Double
        Get
            ' The rate is returned as the item holds it; nothing here computes it from the two
            ' counts.
            Return list(index).SuccessRate
        End Get
    End Property

End Class

''' <summary>
''' These three repeat the views above for CSItemAMI lists, built on CSVirtualListAMI instead of
''' CSVirtualList.
''' </summary>
Public Class CSTotalCountListAMI
    Inherits CSVirtualListAMI

    Public Sub New(csList As List(Of CSItemAMI))
        MyBase.New(csList)
    End Sub

    Default Overrides ReadOnly Property YValue(index As Integer) As Double
        Get
            Return list(index).TotalCount
        End Get
    End Property


End Class
Public Class CSSuccessCountListAMI
    Inherits CSVirtualListAMI

    Public Sub New(csList As List(Of CSItemAMI))
        MyBase.New(csList)
    End Sub

    Default Overrides ReadOnly Property YValue(index As Integer) As Double
        Get
            Return list(index).SuccessCount
        End Get
    End Property

End Class
Public Class CSSuccessRateListAMI
    Inherits CSVirtualListAMI

    Public Sub New(csList As List(Of CSItemAMI))
        MyBase.New(csList)
    End Sub

    Default Overrides ReadOnly Property YValue(index As Integer) As Double
        Get
            Return list(index).SuccessRate
        End Get
    End Property

End Class
