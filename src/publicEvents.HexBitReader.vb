Partial Module publicEvents
#Region "General Functions and Variables"

    ''' <summary>
    ''' Reads the next BitSize bits, most significant first, and returns them as an unsigned value
    ''' from 0 to 2^BitSize - 1 with no sign extension. BitSize must be 2 to 8; any other width
    ''' returns 0 and leaves the cursor untouched. The caller must preload Data1 with the digit at
    ''' DataCount and set Bit before the first call.
    ''' </summary>
    Public Function GetDataValue(ByVal HexRecord As String, ByVal BitSize As Integer) As Integer
        ' The default of 0 is what the function returns when Bit is outside 3 to 0 or BitSize is
        ' outside 2 to 8. In that case no branch matches, and DataCount, Data1 and Bit are left as
        ' they were.
        GetDataValue = 0
        ' Bit is the position, 3 down to 0, of the highest bit of Data1 not yet read. Bit 3 means
        ' the whole digit is still available; Bit 0 means only its lowest bit remains. Each branch
        ' joins those leftover bits with as many later digits as the width needs.
        Select Case Bit
            Case 3
                ' The inner case is BitSize - 2, so Case 6 is an 8-bit read and Case 0 a 2-bit
                ' read.
                Select Case BitSize - 2
                    Case 6
                        ' DataCount is advanced before the read because Data1 already holds the
                        ' digit at DataCount, so the next character is the one after it.
                        DataCount = DataCount + 1
                        ' An 8-bit read from a whole digit spans two full digits. The final step
                        ' loads a third digit so the cursor stays aligned with Bit at 3.
                        GetDataValue = 16 * Data1 + Val("&H" + Mid(HexRecord, DataCount, 1))
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                    Case 5
                        ' The multiplier shifts all four bits of the current digit left by the
                        ' number of bits still owed from the next digit, here 3 for a 7-bit read.
                        GetDataValue = 8 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        ' The mask clears the bits that stay unread, so the halving is exact and
                        ' the Double result converts back to Integer without rounding. For
                        ' example, Bit 2, Data1 5 (0101) and a 6-bit read take 101 * 8 = 40. A
                        ' next digit of A (1010) then adds (14 And 10) * 0.5 = 5, giving 45
                        ' (101101) and leaving Bit at 0.
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 4
                        ' For a 6-bit read from a whole digit, the mask 12 keeps bits 3 and 2 of
                        ' the next digit, and the 0.25 shifts them right by two. For example,
                        ' Data1 F and a next digit 9 (1001) give 60 + 8 * 0.25 = 62 (111110), with
                        ' Bit 1 left to read.
                        GetDataValue = 4 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 3
                        ' A 5-bit read takes all four bits plus only the top bit of the next
                        ' digit, which the mask 8 and the 0.125 turn into 0 or 1.
                        GetDataValue = 2 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 2
                        ' A 4-bit read from a whole digit consumes it exactly, so the next digit
                        ' is loaded now and Bit stays 3.
                        GetDataValue = Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        Bit = 3
                    Case 1
                        ' Reads that end inside the current digit do not advance DataCount. Only
                        ' Bit moves.
                        GetDataValue = (14 And Data1) * 0.5
                        Bit = 0
                    Case 0
                        ' For example, Data1 B (1011) gives (12 And 11) * 0.25 = 2, binary 10, and
                        ' bits 1 and 0 remain for the next call.
                        GetDataValue = (12 And Data1) * 0.25
                        Bit = 1
                End Select
            ' With Bit 2, only the low three bits are unread, so every branch masks Data1 with 7
            ' first. Otherwise the already-consumed bit 3 would leak into the result.
            Case 2
                Select Case BitSize - 2
                    Case 6
                        ' An 8-bit read from Bit 2 takes 3 + 4 + 1 bits. For example, Data1 6
                        ' gives 110 * 32 = 192. A next digit 3 adds 6 for 198, and a third digit C
                        ' (1100) adds 1, giving 199 (11000111).
                        GetDataValue = (7 And Data1) * 32
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + 2 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 5
                        ' 3 + 4 bits fill a 7-bit read exactly, so the second load only prepares
                        ' the next digit and Bit returns to 3.
                        GetDataValue = (7 And Data1) * 16
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        Bit = 3
                    Case 4
                        GetDataValue = (7 And Data1) * 8
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 3
                        GetDataValue = (7 And Data1) * 4
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 2
                        GetDataValue = (7 And Data1) * 2
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 1
                        ' A 3-bit read consumes the rest of the digit exactly. The value needs no
                        ' shift, and the next digit is loaded at once.
                        GetDataValue = 7 And Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        Bit = 3
                    Case 0
                        ' Takes bits 2 and 1, leaving bit 0 for the next read.
                        GetDataValue = (6 And Data1) * 0.5
                        Bit = 0
                End Select
            ' With Bit 1, only bits 1 and 0 remain, so every branch masks Data1 with 3.
            Case 1
                Select Case BitSize - 2
                    Case 6
                        ' An 8-bit read from Bit 1 takes 2 + 4 + 2 bits. For example, Data1 2
                        ' gives 2 * 64 = 128. A next digit 5 adds 20 for 148, and a third digit 7
                        ' (0111) adds (12 And 7) * 0.25 = 1, giving 149 (10010101).
                        GetDataValue = (3 And Data1) * 64
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + 4 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 5
                        GetDataValue = (3 And Data1) * 32
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + 2 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 4
                        ' 2 + 4 bits fill a 6-bit read exactly, so the third digit is loaded
                        ' without contributing and the cursor stays at Bit 3.
                        GetDataValue = (3 And Data1) * 16
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        Bit = 3
                    Case 3
                        GetDataValue = (3 And Data1) * 8
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 2
                        GetDataValue = (3 And Data1) * 4
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 1
                        GetDataValue = (3 And Data1) * 2
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 0
                        ' A 2-bit read here uses up the digit, so it reads no further digit but
                        ' still advances to the next one.
                        GetDataValue = 3 And Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        Bit = 3
                End Select
            ' With Bit 0, a single bit remains, so every branch masks Data1 with 1 and shifts it
            ' to the top of the result.
            Case 0
                Select Case BitSize - 2
                    Case 6
                        ' An 8-bit read from Bit 0 takes 1 + 4 + 3 bits. The mask 14 and the 0.5
                        ' move the next digit's top three bits down by one.
                        GetDataValue = (1 And Data1) * 128
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + 8 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 5
                        ' A 7-bit read takes 1 + 4 + 2 bits, so the leftover bit is worth 64 and
                        ' the third digit adds its top two bits.
                        GetDataValue = (1 And Data1) * 64
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + 4 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 4
                        GetDataValue = (1 And Data1) * 32
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + 2 * Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        ' This has the same effect as (8 And Data1) * 0.125: it adds 1 when the
                        ' top bit of the new digit is set.
                        If 8 And Data1 Then
                            GetDataValue = GetDataValue + 1
                        End If
                        Bit = 2
                    Case 3
                        ' 1 + 4 bits fill a 5-bit read exactly, so the read ends on a digit
                        ' boundary with Bit 3.
                        GetDataValue = (1 And Data1) * 16
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + Data1
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        Bit = 3
                    Case 2
                        GetDataValue = (1 And Data1) * 8
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 1
                        GetDataValue = (1 And Data1) * 4
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 0
                        ' A 2-bit read joins the last bit with the top bit of the next digit. For
                        ' example, Data1 3 gives 2, and a next digit 9 (1001) adds 1, giving 3
                        ' (11) and leaving Bit at 2.
                        GetDataValue = (1 And Data1) * 2
                        DataCount = DataCount + 1
                        Data1 = Val("&H" + Mid(HexRecord, DataCount, 1))
                        If 8 And Data1 Then
                            GetDataValue = GetDataValue + 1
                        End If
                        Bit = 2
                End Select
        End Select
    End Function

#End Region

End Module
