' Lists the six hex-file record types, which take implicit values 0 through 5 as the trailing
' comments show.
Option Explicit On
Option Compare Binary
Option Strict On
Public Enum HexRecordType
    Data_Rrecord                    '0
    End_of_File_Record             '1
    Extended_Segment_Address_Record '2
    Start_Segment_Address_Record    '3
    Extended_Linear_Address_Record  '4
    Start_Linear_Address_Record     '5
End Enum
