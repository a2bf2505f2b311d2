Public Class OPO_AlgorithmicOrder
    ''' <summary>
    ''' The modes of the profile manager's combo, by position: in the first the quantity is not the
    ''' profile's and overfills are processed; after it the profile's quantity is used.
    ''' </summary>
    Public Enum eOPOType
        Fill_Quantity
        Fixed_Quantity
    End Enum
End Class
