''' <summary>
''' Log categories. The Behaviour page keeps the log level under None.
''' </summary>
Public Enum eLogCategory
    None = 0
End Enum
