' Appends a variable-length code for a non-negative integer to a byte array, one bit at a time
' from the high bit of each byte down. Each code is a 4-bit prefix followed by the value's binary
' digits, most significant first. The prefix holds the number of payload bits, which is the
' value's bit length, with 0 and 1 both taking one bit. The array, the current byte index and the
' current bit position are passed by reference, so consecutive calls lay codes end to end. Every
' bit step lowers the position and then calls checkBit with the updated state.
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bit is the position inside b(Counter) where the next bit goes, and a 0 bit is written by
    ''' just lowering it. A 1 bit is written by adding 2 ^ Bit, so that position must still be clear
    ''' in b(Counter). Bit only ever decreases here, and any move on to a later element of b is left
    ''' to checkBit, which sees the state after each decrement. A negative delta matches no case, so
    ''' nothing is written and Bit and Counter are unchanged.
    ''' </summary>
    Private Sub SetValueBitsNeeded(delta As Integer, ByRef Bit As Integer, ByRef Counter As Integer, ByRef b() As Byte)
        ' The case is chosen by bit length, and each branch writes the 4-bit length prefix and
        ' then that many payload bits, for 5 to 19 bits in all.
        Select Case delta
            Case 0, 1
                ' Prefix 0001, meaning one payload bit: three skipped positions give zeros and the
                ' added power of two gives the 1.
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                ' The single payload bit is delta itself, so 0 encodes as 00010 and 1 as 00011.
                If (delta = 1) Then
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b)
                Else
                    Bit -= 1
                    checkBit(Bit, Counter, b)
                End If

            ' Prefix 0010, meaning two payload bits.
            Case 2, 3
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)

                ' X takes the mask values 2 and then 1, not exponents, so the test reads bit 1 and
                ' then bit 0 of delta. For example, 3 becomes 0010 11.
                For X = 2 To 1 Step -1
                    If ((X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next
            ' Prefix 0011, meaning three payload bits.
            Case 4, 5, 6, 7

                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)

                ' From here on X is an exponent, and 2 ^ X is evaluated before And. That gives a
                ' mask from the top payload bit down to bit 0, so 5 is written as 0011 101.
                For X = 2 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next


            ' Prefix 0100, meaning four payload bits.
            Case 8 To 15

                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)


                ' Four payload bits, for example 9 becomes 0100 1001.
                For X = 3 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next


            ' Prefix 0101, meaning five payload bits, for example 20 becomes 0101 10100.
            Case 16 To 31

                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)


                ' Both 1 and 0 outcomes lower Bit exactly once, so the payload always takes as
                ' many positions as the loop has passes.
                For X = 4 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 0110, meaning six payload bits.
            Case 32 To 63

                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 5 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 0111, meaning seven payload bits, the last length whose prefix starts with a
            ' 0.
            Case 64 To 127


                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 6 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 1000, meaning eight payload bits, the first length whose prefix starts with a
            ' 1.
            Case 128 To 255


                ' This time the leading prefix bit is a 1, so the first step adds 2 ^ Bit before
                ' Bit is lowered.
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                ' Eight payload bits, for example 200 becomes 1000 11001000, which is 12 bits in
                ' all.
                For X = 7 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next
            ' Prefix 1001, meaning nine payload bits, for example 300 becomes 1001 100101100.
            Case 256 To 511


                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 8 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next


            ' Prefix 1010, meaning ten payload bits.
            Case 512 To 1023


                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 9 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 1011, meaning eleven payload bits.
            Case 1024 To 2047

                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 10 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next


            ' Prefix 1100, meaning twelve payload bits.
            Case 2048 To 4095


                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 11 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 1101, meaning thirteen payload bits.
            Case 4096 To 8191


                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 12 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 1110, meaning fourteen payload bits.
            Case 8192 To 16383


                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                Bit -= 1
                checkBit(Bit, Counter, b)
                For X = 13 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

            ' Prefix 1111 is the largest value four bits can hold, so every delta from 16384
            ' upward shares this branch.
            Case Is >= 16384
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                b(Counter) += 2 ^ Bit
                Bit -= 1
                checkBit(Bit, Counter, b)
                ' Exactly fifteen payload bits are written, from bit 14 down to bit 0 of delta, so
                ' the code here is always 19 bits long.
                For X = 14 To 0 Step -1
                    If ((2 ^ X And delta) <> 0) Then
                        b(Counter) += 2 ^ Bit
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    Else
                        Bit -= 1
                        checkBit(Bit, Counter, b)
                    End If
                Next

        End Select
    End Sub


End Class
