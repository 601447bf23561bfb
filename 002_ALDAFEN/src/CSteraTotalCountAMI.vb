''' <summary>
''' These CSVirtualListAMI subclasses match the CSItem list classes one for one but work over
''' CSItemAMI items. Each one reports a single item field as YValue: TotalCount, SuccessCount or
''' SuccessRate. The constructors only pass the list on to the base class.
''' </summary>
Public Class CSTotalCountListAMI
    Inherits CSVirtualListAMI

    Public Sub New(ByVal csList As List(Of CSItemAMI))
        MyBase.New(csList)
    End Sub

    Public Overrides ReadOnly Property YValue(ByVal index As Integer) As Double
        Get
            Return Me.list(index).TotalCount
        End Get
    End Property
End Class

Public Class CSSuccessCountListAMI
    Inherits CSVirtualListAMI

    Public Sub New(ByVal csList As List(Of CSItemAMI))
        MyBase.New(csList)
    End Sub

    Public Overrides ReadOnly Property YValue(ByVal index As Integer) As Double
        Get
            Return Me.list(index).SuccessCount
        End Get
    End Property
End Class

Public Class CSSuccessRateListAMI
    Inherits CSVirtualListAMI

    Public Sub New(ByVal csList As List(Of CSItemAMI))
        MyBase.New(csList)
    End Sub

    Public Overrides ReadOnly Property YValue(ByVal index As Integer) As Double
        Get
            ' The value is passed through unchanged, so its range is whatever CSItemAMI stores.
            Return Me.list(index).SuccessRate
        End Get
    End Property
End Class
