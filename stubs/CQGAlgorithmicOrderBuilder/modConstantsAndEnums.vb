' Stand-in for the host program: the members of its enums that src/ uses.
Public Module modConstantsAndEnums
    Public Enum eLogLevel
        vbLogError
    End Enum

    Public Enum eMessageAccessibilityLevel
        vbShowMessageBox
    End Enum
End Module
