''' <summary>
''' Three CSVirtualList subclasses each expose one field of the CSItem at a given index as the
''' Double YValue: TotalCount, SuccessCount or SuccessRate. Each constructor only hands the item
''' list to the base class, and the getters read items back through the inherited list member.
''' </summary>
Public Class CSTotalCountList
    Inherits CSVirtualList

    Public Sub New(ByVal csList As List(Of CSItem))
        MyBase.New(csList)
    End Sub

    Public Overrides ReadOnly Property YValue(ByVal index As Integer) As Double
        Get
            Return Me.list(index).TotalCount
        End Get
    End Property
End Class

Public Class CSSuccessCountList
    Inherits CSVirtualList

    Public Sub New(ByVal csList As List(Of CSItem))
        MyBase.New(csList)
    End Sub

    Public Overrides ReadOnly Property YValue(ByVal index As Integer) As Double
        Get
            Return Me.list(index).SuccessCount
        End Get
    End Property
End Class

Public Class CSSuccessRateList
    Inherits CSVirtualList

    Public Sub New(ByVal csList As List(Of CSItem))
        MyBase.New(csList)
    End Sub

    Public Overrides ReadOnly Property YValue(ByVal index As Integer) As Double
        Get
            ' The rate is returned as the item holds it; no division or scaling happens here.
            Return Me.list(index).SuccessRate
        End Get
    End Property
End Class
