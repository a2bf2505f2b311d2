' Stand-in for the host program: one field of a profile.
Public Class AlgorithmicOrderProperty
    Public Property DefValue As String
    Public Property Unit As String
End Class
