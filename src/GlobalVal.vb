''' <summary>
''' Holds program-wide constants and two Boolean flags that start False; as a Module, its members
''' are shared and usable from any file without qualification.
''' </summary>
Module GlobalVal
    '#############################################
    '###     COMMON DEFINE
    Public UPDATE_FILE_SYMBOL As Byte() = New Byte(5) {&H3, &H4, &H5, &H21, &H0, &H4}

    Public Const MY_HOME_HTTP As String = "http:\\www.maker.example"
    Public Const MY_TAOBAO_HTTP As String = "http:\\shop.maker.example"

    ''' <summary>
    ''' An absolute path fixed at compile time, so anything reading it depends on that drive and
    ''' folder existing on the machine.
    ''' </summary>
    Public Const BOARD_DEVICE_ID_PATH As String = "E:\CODE\VB\STM32 Active ID.txt"
    Public Const BOARD_DEVICE As String = "SP370"
    Public Const FLAG_true As Boolean = True
    Public Const FLAG_false As Boolean = False
    Public Const CONST_0 As UShort = 0

    '#############################################
    '###     FRAME DEFINE
    Public GetDataThreadContinue As Boolean = False
    Public GenuineStatus As Boolean = False

End Module
