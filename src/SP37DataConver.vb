''' <summary>
''' Turns two-byte sensor readings into physical units. Byte2Int16 reads data(0) as the high byte
''' and data(1) as the low byte, makes the value signed, and each converter divides by a fixed
''' scale, e.g. bytes 0x0C 0x80 give 3200, so 25.0 as temperature. The second-stage functions
''' convert the already-scaled kPa, °C and mV values further.
''' </summary>
Module SP37DataConver
    Public Function SP37ConverPressureToKpa(ByVal data() As Byte) As Double
        Return Byte2Int16(data) / 16
    End Function
    Public Function SP37ConverPressureToBar(ByVal pressureKpa As Double) As Double
        Return pressureKpa / 100
    End Function
    Public Function SP37ConverPressureToPsi(ByVal pressureKpa As Double) As Double
        Return pressureKpa * 0.1450377
    End Function

    Public Function SP37ConverTemperatureToC(ByVal data() As Byte) As Double
        Return Byte2Int16(data) / 128
    End Function
    Public Function SP37ConverTemperatureToF(ByVal TemperatureC As Double) As Double
        Return TemperatureC * 1.8 + 32
    End Function

    Public Function SP37ConverAccelerationToG(ByVal data() As Byte) As Double
        Return Byte2Int16(data) / 16
    End Function

    Public Function SP37ConverVoltageToMv(ByVal data() As Byte) As Double
        Return Byte2Int16(data) / 8
    End Function
    Public Function SP37ConverVoltageToV(ByVal VoltageToMv As Double) As Double
        Return VoltageToMv / 1000
    End Function

    Private Function Byte2Int16(ByVal data() As Byte) As Int16
        Dim l_data As Int32
        l_data = data(0) * 256 + data(1)
        Return LongData2int16(l_data)
    End Function

    Private Function LongData2int16(ByVal data As Int32) As Int16
        Dim l_data As Int32
        ' Values from 32768 upward wrap to negatives, e.g. 0xFFF0 = 65520 becomes -16, so pressure
        ' reads -1.0.
        If data >= 32768 Then
            l_data = data - &H10000
        Else
            l_data = data
        End If
        Return CShort(l_data)
    End Function

End Module
