' Stand-in for the host program: a profile, its instance and its fields by position.
Public Class AlgorithmicOrderProperties
    Private ReadOnly m_Properties As List(Of AlgorithmicOrderProperty)

    Public Sub New(ParamArray properties As AlgorithmicOrderProperty())
        m_Properties = New List(Of AlgorithmicOrderProperty)(properties)
    End Sub

    Public Property Instance As Integer

    Public ReadOnly Property AlgoOrderProperty(index As Integer) As AlgorithmicOrderProperty
        Get
            Return m_Properties(index)
        End Get
    End Property
End Class
