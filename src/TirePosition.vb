''' <summary>
''' Maps four tire positions, numbered 0 to 3, to a two-digit code string and a Chinese UI label by
''' indexing parallel arrays. Any value outside 0–3 throws IndexOutOfRangeException.
''' </summary>
Module TirePosition
    Public Enum TirePosVal_E
        TirePosLFVal = 0
        TirePosRFVal
        TirePosLBVal
        TirePosRBVal
    End Enum

    Private TirePosStr() As String = {"00", "01", "02", "03"}
    Private TirePosChStr() As String = {"左前--轮胎识别码添加", "右前--轮胎识别码添加", "左后--轮胎识别码添加", "右后--轮胎识别码添加"}
    Public Function GetTirePosStr(ByVal tirePosVal As TirePosVal_E) As String
        Return TirePosStr(tirePosVal)
    End Function

    Public Function GetTirePosChStr(ByVal tirePosVal As TirePosVal_E) As String
        Return TirePosChStr(tirePosVal)
    End Function
End Module
