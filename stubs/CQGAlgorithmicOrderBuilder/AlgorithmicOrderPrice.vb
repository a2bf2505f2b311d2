' Stand-in for the host program: a stored price, read for the box that the "in ticks" flag picks.
Public Class AlgorithmicOrderPrice
    Private ReadOnly m_Value As String

    ''' <summary>value is a tick offset where inTicks, else the price text.</summary>
    Public Sub New(value As String, inTicks As Boolean)
        m_Value = value
    End Sub

    Public ReadOnly Property Value As String
        Get
            Return m_Value
        End Get
    End Property
End Class
