''' <summary>
''' UnknownFile is 0, the default for an unassigned FileType variable.
''' </summary>
Public Enum FileType
    UnknownFile
    HexFile
    BinFile
End Enum
