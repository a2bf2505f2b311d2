' Stand-in for the host program: the interface through which it hands a profile to a dialog.
Public Interface ICustomProperties
    WriteOnly Property AOShortName As String
    Property CustomProperties As AlgorithmicOrderProperties
    ReadOnly Property HasChanges As Boolean
End Interface
