Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a 4-bit size prefix, then the count's binary digits most significant first, starting
    ''' at position Bit of b(Counter). The prefix value equals the number of digits that follow, so
    ''' a count with n digits takes 4 + n bits. For example, 5 is written as 0011 then 101 (7 bits),
    ''' and 200 as 1000 then 11001000 (12 bits). On return Bit is the first position after the last
    ''' digit. A count below 2 matches no branch and leaves b, Bit and Counter untouched.
    ''' </summary>
    Private Sub SetRepeatBitsNeeded(ByVal repeatCount As Integer, ByRef Bit As Integer, ByRef Counter As Integer, ByRef b() As Byte)
        ' The prefix runs from 0010 for 2-3 up to 1111 for 16384 and above, one step per doubling
        ' of the range. Here only the third prefix bit is set; the entry position and the one
        ' after it keep their current value.
        If repeatCount = 2 OrElse repeatCount = 3 Then
            'set 1 byte 1 bit
            Bit -= 1
            ' checkBit follows every Bit -= 1 so the position is ready before the next write to
            ' b(Counter). Keep that pairing when adding or removing steps, or later bits land in
            ' the wrong byte.
            checkBit(Bit, Counter, b) '2
            Bit -= 1
            checkBit(Bit, Counter, b) '3
            ' Bits are added rather than ORed, so each target bit must already be zero. A bit that
            ' is already set carries into the next higher bit instead of staying put.
            b(Counter) += 2 ^ Bit
            Bit -= 1
            checkBit(Bit, Counter, b) '2
            Bit -= 1
            checkBit(Bit, Counter, b) '3

            ' Here k itself is the mask, 2 then 1, which gives the two digits of a 2 or 3; the
            ' other branches use 2 ^ k.
            For k As Integer = 2 To 1 Step -1
                If (k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount = 4 OrElse repeatCount = 5 OrElse repeatCount = 6 OrElse repeatCount = 7 Then
            Bit -= 1
            ' Prefix 0011: the third and fourth positions are set.
            checkBit(Bit, Counter, b) '4
            Bit -= 1
            checkBit(Bit, Counter, b) '5
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '4
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '5

            For k As Integer = 2 To 0 Step -1
                ' 2 ^ k is a Double; And converts both sides to integers, and any nonzero result
                ' counts as True. So this tests digit k of the count, from the top digit of the
                ' range down to digit 0.
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 8 AndAlso repeatCount <= 15 Then
            Bit -= 1
            ' Prefix 0100, the digit count for 8-15.
            checkBit(Bit, Counter, b) '8
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '9
            Bit -= 1
            checkBit(Bit, Counter, b) '10
            Bit -= 1
            checkBit(Bit, Counter, b) '11

            For k As Integer = 3 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 16 AndAlso repeatCount <= 31 Then
            Bit -= 1
            ' Prefix 0101, for five digits.
            checkBit(Bit, Counter, b) '16
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '17
            Bit -= 1
            checkBit(Bit, Counter, b) '18
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '19

            For k As Integer = 4 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 32 AndAlso repeatCount <= 63 Then
            Bit -= 1
            checkBit(Bit, Counter, b) '32
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '33
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '34
            Bit -= 1
            checkBit(Bit, Counter, b) '35

            For k As Integer = 5 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 64 AndAlso repeatCount <= 127 Then
            Bit -= 1
            checkBit(Bit, Counter, b) '64
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '65
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '66
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '67

            For k As Integer = 6 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 128 AndAlso repeatCount <= 255 Then
            ' From 128 up the prefix's top bit is 1, so the entry position is set before the first
            ' decrement. Below 128 that position is skipped and stays zero.
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '128
            Bit -= 1
            checkBit(Bit, Counter, b) '129
            Bit -= 1
            checkBit(Bit, Counter, b) '130
            Bit -= 1
            checkBit(Bit, Counter, b) '131

            For k As Integer = 7 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next

        ElseIf repeatCount >= 256 AndAlso repeatCount <= 511 Then
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            ' Prefix 1001, for nine digits; the unlabelled step below is the third prefix
            ' position.
            checkBit(Bit, Counter, b) '256
            Bit -= 1
            checkBit(Bit, Counter, b)
            Bit -= 1
            checkBit(Bit, Counter, b) '258
            b(Counter) += 2 ^ Bit  'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '259
            For k As Integer = 8 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next

        ElseIf repeatCount >= 512 AndAlso repeatCount <= 1023 Then
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '512
            Bit -= 1
            checkBit(Bit, Counter, b) '513
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '514 
            Bit -= 1
            checkBit(Bit, Counter, b) '515
            For k As Integer = 9 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 1024 AndAlso repeatCount <= 2047 Then
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            ' Prefix 1011, for eleven digits.
            checkBit(Bit, Counter, b) '1024
            Bit -= 1
            checkBit(Bit, Counter, b) '1025
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '1026
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '1027
            For k As Integer = 10 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 2048 AndAlso repeatCount <= 4095 Then
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '2048
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '2049
            Bit -= 1
            checkBit(Bit, Counter, b) '2050
            Bit -= 1
            checkBit(Bit, Counter, b) '2051
            For k As Integer = 11 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 4096 AndAlso repeatCount <= 8191 Then
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) ' 4096
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '4097
            Bit -= 1
            checkBit(Bit, Counter, b) '4098
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '4099
            For k As Integer = 12 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 8192 AndAlso repeatCount <= 16383 Then
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '8192
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '8193
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '8194
            Bit -= 1
            checkBit(Bit, Counter, b) '8195
            For k As Integer = 13 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        ElseIf repeatCount >= 16384 Then
            ' Prefix 1111 is the largest the four bits can hold. Only digits 14 down to 0 are
            ' written, so counts up to 32767 round-trip; any higher digits of a larger count are
            ' not stored.
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '16384
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '16385
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '16386
            b(Counter) += 2 ^ Bit 'set the bit
            Bit -= 1
            checkBit(Bit, Counter, b) '16387
            For k As Integer = 14 To 0 Step -1
                If (2 ^ k And repeatCount) Then
                    'do it
                    b(Counter) += 2 ^ Bit
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                Else
                    'don't do it leave it a zero
                    Bit -= 1
                    checkBit(Bit, Counter, b) ' get the next bit ready
                End If
            Next
        End If
    End Sub

End Class
