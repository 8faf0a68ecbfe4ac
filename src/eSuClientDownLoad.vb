''' <summary>
''' Three values, Default, All and Computer, numbered 0 to 2.
''' </summary>
Public Enum eSuClientDownLoad
    [Default]
    [All]
    [Computer]
End Enum
