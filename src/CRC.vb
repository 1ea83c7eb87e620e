' Computes checksums: CRCOR XORs bytes together, and CRC_CCITT16 runs a bitwise 0x1021 CRC over
' words, its string overload first parsing hex character pairs through str2hexNoCal.
Option Explicit On
Option Strict Off


Module CRC

    Public Function CRCOR(ByVal data() As Byte, ByVal count As UInt16) As Byte

        Dim i As UInt16
        Dim CRC As UInt16

        CRC = 0

        ' Example: bytes &H12 and &H34 give &H26.
        For i = 0 To count - 1
            CRC = CRC Xor data(i)
        Next

        Return CRC

    End Function

    Public Function CRC_CCITT16(ByVal CRC() As UInt16, ByVal preloadValue As UInt16, ByVal length As UInt16) As UInt16

        Dim i, j As UInt16
        Dim DataTemp As UInt16
        Dim crcValue As UInt16

        DataTemp = preloadValue

        For i = 0 To length - 1

            DataTemp = ((CRC(i) << 8) Or &HFF) Xor DataTemp

            For j = 0 To 7

                ' Each of eight steps shifts in a 1 bit, then applies polynomial 0x1021 only if
                ' the top bit was set.
                If (DataTemp And &H8000) Then

                    DataTemp = DataTemp << 1
                    DataTemp = DataTemp Or 1
                    DataTemp = DataTemp Xor &H1021

                Else

                    DataTemp = DataTemp << 1
                    DataTemp = DataTemp Or 1

                End If

            Next

            DataTemp = DataTemp And &HFFFF
            ' The complement stays in DataTemp, so it feeds the next word too.
            DataTemp = DataTemp Xor &HFFFF
            crcValue = DataTemp

        Next

        CRC_CCITT16 = crcValue

    End Function

    Public Function CRC_CCITT16(ByVal CRCStr As String, ByVal preloadValue As UInt16) As UInt16
        Dim i As UInt16
        Dim length As Double
        Dim CRC(128) As UInt16
        length = CRCStr.Length / 2
        For i = 0 To length - 1
            ' Each two hex characters become one word, so "1A2B" gives &H1A, &H2B.
            CRC(i) = str2hexNoCal(Mid(CRCStr, i * 2 + 1, 2))
        Next
        Return CRC_CCITT16(CRC, preloadValue, length)
    End Function

End Module
