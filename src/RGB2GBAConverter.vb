''' <summary>
''' Converts a colour between three text forms kept in a form's text boxes. The forms are decimal
''' red, green and blue values from 0 to 255, a six-digit RRGGBB hex string, and a four-digit 15-bit
''' value written low byte first. Each button reads one form, converts it through integer RGB, and
''' writes the other two. Every conversion works on strings of '0' and '1' characters, built by
''' int2Bin and hexToBin and read back by bin2Hex and bin2Int. Going to the 15-bit form rounds each
''' channel to five bits with shrink, and coming back multiplies by eight, so 255 returns as 248.
''' </summary>
Public Class RGB2GBAConverter

    ''' <summary>
    ''' Reads the three decimal boxes and fills the 15-bit and hex boxes. The inner Try catches a
    ''' failed text-to-Integer conversion, which gets its own message. The outer Catch shows the
    ''' range error thrown by RGB2GBA.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim r As Integer = 0
            Dim g As Integer = 0
            Dim b As Integer = 0
            Try
                r = tBR.Text
                g = tBG.Text
                b = tBB.Text
            Catch
                MsgBox("One of your entered numbers is not a valid number")
                Exit Sub
            End Try
            ' If RGB2GBA throws, neither output box changes.
            tBGBA.Text = RGB2GBA(r, g, b)
            tBH.Text = RGB2HEX(r, g, b)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Example: red 255, green 0, blue 0 gives red "11111" and green and blue "00000", so erg is
    ''' "0000000000011111". The upper byte is "00" and the lower byte is "1F", and the result is
    ''' "1F00" because the low byte is written first.
    ''' </summary>
    Private Function RGB2GBA(r As Integer, g As Integer, b As Integer) As String
        If r < 0 OrElse r > 255 OrElse g < 0 OrElse g > 255 OrElse b < 0 OrElse b > 255 Then
            Throw New Exception("RGB Values must be between 0 and 255")
        End If
        Dim rbin As String = int2Bin(r)
        Dim gbin As String = int2Bin(g)
        Dim bbin As String = int2Bin(b)
        Dim erg As String
        Dim upperbyte, lowerbyte, hexU, hexL As String
        Dim r5, g5, b5 As String
        r5 = shrink(rbin)
        g5 = shrink(gbin)
        b5 = shrink(bbin)
        ' Bit 15 is always zero; blue takes the high bits and red the low bits.
        erg = "0" & b5 & g5 & r5
        upperbyte = erg.Substring(0, 8)
        lowerbyte = erg.Substring(8)
        hexU = bin2Hex(upperbyte)
        hexL = bin2Hex(lowerbyte)
        RGB2GBA = hexL & hexU
    End Function

    ''' <summary>
    ''' Builds an eight-character binary string, most significant bit first, by prepending each bit
    ''' from bit 0 to bit 7. Bits above 7 are dropped, so callers pass 0 to 255 only.
    ''' </summary>
    Private Function int2Bin(zahl As Integer) As String
        int2Bin = String.Empty
        For i As Integer = 0 To 7
            int2Bin = IIf(bitSet(zahl, i), 1, 0) & int2Bin
        Next
    End Function

    ''' <summary>
    ''' Shifts right by halving checkBit times, then tests the lowest bit. For example, 6 with
    ''' checkBit 1 halves to 3, which is odd, so the result is true.
    ''' </summary>
    Private Shared Function bitSet(mInt As Integer, checkBit As Integer) As Boolean
        For i As Integer = 0 To checkBit - 1
            mInt = Math.Floor(mInt / 2)
        Next
        bitSet = mInt Mod 2 = 1
    End Function

    ''' <summary>
    ''' Rounds an eight-bit string to its top five bits, rounding up when the bit worth 4 (index 5)
    ''' is set; the two lowest bits are ignored. Each ElseIf carries through a run of trailing ones,
    ''' so "01111" becomes "10000".
    ''' </summary>
    Private Function shrink(binStr As String) As String
        Dim first5 As String
        first5 = binStr.Substring(0, 5)
        If binStr.Substring(5, 1) = "1" Then
            If (first5.Substring(4, 1) = "1") AndAlso (first5.Substring(3, 1) = "0") Then
                first5 = first5.Substring(0, 3) & "10"
            ElseIf (first5.Substring(4, 1) = "1") AndAlso (first5.Substring(3, 1) = "1") AndAlso (first5.Substring(2, 1) = "0") Then
                first5 = first5.Substring(0, 2) & "100"
            ElseIf (first5.Substring(4, 1) = "1") AndAlso (first5.Substring(3, 1) = "1") AndAlso (first5.Substring(2, 1) = "1") AndAlso (first5.Substring(1, 1) = "0") Then
                first5 = first5.Substring(0, 1) & "1000"
            ElseIf (first5.Substring(4, 1) = "1") AndAlso (first5.Substring(3, 1) = "1") AndAlso (first5.Substring(2, 1) = "1") AndAlso (first5.Substring(1, 1) = "1") AndAlso (first5.Substring(0, 1) = "0") Then
                first5 = "10000"
            Else
                ' Reached when the last bit is 0, where setting it adds one, or when all five bits
                ' are 1, where the value stays at 31 instead of overflowing. Example: 132 is
                ' "10000100", which gives "10001", i.e. 17.
                first5 = first5.Substring(0, 4) & "1"
            End If
        End If
        shrink = first5
    End Function

    ''' <summary>
    ''' Expects exactly eight characters; anything past the eighth joins the second nibble, which
    ''' then falls to Case Else.
    ''' </summary>
    Private Function bin2Hex(strBin As String) As String
        Dim vorkomma, nachkomma As String
        vorkomma = strBin.Substring(0, 4)
        nachkomma = strBin.Substring(4)
        bin2Hex = nibble2Hex(vorkomma) & nibble2Hex(nachkomma)
    End Function

    Private Function nibble2Hex(strNib As String) As String
        Select Case strNib
            Case "0000"
                Return "0"
            Case "0001"
                Return "1"
            Case "0010"
                Return "2"
            Case "0011"
                Return "3"
            Case "0100"
                Return "4"
            Case "0101"
                Return "5"
            Case "0110"
                Return "6"
            Case "0111"
                Return "7"
            Case "1000"
                Return "8"
            Case "1001"
                Return "9"
            Case "1010"
                Return "A"
            Case "1011"
                Return "B"
            Case "1100"
                Return "C"
            Case "1101"
                Return "D"
            Case "1110"
                Return "E"
            Case "1111"
                Return "F"
            ' Any string that is not four binary digits maps to "0" rather than raising an error.
            Case Else
                Return "0"
        End Select
    End Function

    ''' <summary>
    ''' Reads the 15-bit box and fills the decimal and hex boxes. The value is parsed twice, once
    ''' here and once inside GBA2HEX.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim gba As String
            gba = tBGBA.Text
            Dim r As Integer = 0
            Dim g As Integer = 0
            Dim b As Integer = 0
            GBA2RGB(gba, r, g, b)
            tBR.Text = r
            tBG.Text = g
            tBB.Text = b
            tBH.Text = GBA2HEX(gba)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GBA2RGB(gba As String, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        ' Only the length is checked here; non-hex characters are rejected later by Hex2Nibble.
        If gba.Length <> 4 Then
            Throw New Exception("Input must be 4 hex digits")
        End If
        Dim hexL, hexU As String
        ' The text stores the low byte first, so the last two characters form the upper byte and
        ' go in front when the bits are joined.
        hexU = gba.Substring(2, 2)
        hexL = gba.Substring(0, 2)
        Dim binU, binL, gesBin, binr, bing, binb As String
        binU = hexToBin(hexU)
        binL = hexToBin(hexL)
        gesBin = binU & binL
        Dim r5, g5, b5 As String
        ' Bit 15 is skipped, then blue, green and red take five bits each from high to low.
        b5 = gesBin.Substring(1, 5)
        g5 = gesBin.Substring(6, 5)
        r5 = gesBin.Substring(11, 5)
        ' Appending three zeros multiplies the five-bit value by 8, so each channel comes back as
        ' 0 to 248 in steps of 8; "1F00", for example, yields red 248.
        binb = b5 & "000"
        bing = g5 & "000"
        binr = r5 & "000"
        r = bin2Int(binr)
        g = bin2Int(bing)
        b = bin2Int(binb)
    End Sub

    ''' <summary>
    ''' Reads the first eight characters as a binary number, most significant first. For example,
    ''' "11111000" sums 128+64+32+16+8 = 248.
    ''' </summary>
    Private Function bin2Int(zahl As String) As Integer
        Dim summ As Integer = 0
        For i As Integer = 0 To 7
            If zahl.Substring(i, 1) = "1" Then
                summ = summ + (2 ^ (7 - i))
            End If
        Next
        Return summ
    End Function

    ''' <summary>
    ''' Converts a two-character hex pair into eight binary characters; a shorter string throws from
    ''' Substring.
    ''' </summary>
    Private Function hexToBin(strHex As String) As String
        Dim vorkomma, nachkomma As String
        vorkomma = strHex.Substring(0, 1)
        nachkomma = strHex.Substring(1, 1)
        hexToBin = Hex2Nibble(vorkomma) & Hex2Nibble(nachkomma)
    End Function

    Private Function Hex2Nibble(strNib As String) As String
        Select Case strNib
            Case "0"
                Return "0000"
            Case "1"
                Return "0001"
            Case "2"
                Return "0010"
            Case "3"
                Return "0011"
            Case "4"
                Return "0100"
            Case "5"
                Return "0101"
            Case "6"
                Return "0110"
            Case "7"
                Return "0111"
            Case "8"
                Return "1000"
            Case "9"
                Return "1001"
            Case "A"
                Return "1010"
            Case "B"
                Return "1011"
            Case "C"
                Return "1100"
            Case "D"
                Return "1101"
            Case "E"
                Return "1110"
            Case "F"
                Return "1111"
            ' Only uppercase A to F are matched, so lowercase hex digits also land here.
            Case Else
                Throw New Exception("One entered digit is not a hex number")
        End Select
    End Function

    ''' <summary>
    ''' Produces uppercase RRGGBB, two digits per channel.
    ''' </summary>
    Private Function RGB2HEX(r As Integer, g As Integer, b As Integer) As String
        If r < 0 OrElse r > 255 OrElse g < 0 OrElse g > 255 OrElse b < 0 OrElse b > 255 Then
            Throw New Exception("RGB Values must be between 0 and 255")
        End If
        Dim rbin, gbin, bbin, hexr, hexg, hexb As String
        rbin = int2Bin(r)
        gbin = int2Bin(g)
        bbin = int2Bin(b)
        hexr = bin2Hex(rbin)
        hexg = bin2Hex(gbin)
        hexb = bin2Hex(bbin)
        Return hexr & hexg & hexb
    End Function

    Private Sub HEX2RGB(hex As String, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        ' Any six hex digits give channel values from 0 to 255, so unlike RGB2GBA no range check
        ' is needed.
        If hex.Length <> 6 Then
            Throw New Exception("The Hex-Value must be 6 digits long")
        End If
        Dim rhex, ghex, bhex, binr, bing, binb As String
        rhex = hex.Substring(0, 2)
        ghex = hex.Substring(2, 2)
        bhex = hex.Substring(4, 2)
        binr = hexToBin(rhex)
        bing = hexToBin(ghex)
        binb = hexToBin(bhex)
        r = bin2Int(binr)
        g = bin2Int(bing)
        b = bin2Int(binb)
    End Sub

    Private Function HEX2GBA(hex As String) As String
        Dim r As Integer = 0
        Dim g As Integer = 0
        Dim b As Integer = 0
        HEX2RGB(hex, r, g, b)
        ' The range check inside RGB2GBA always passes here, because HEX2RGB yields byte values.
        HEX2GBA = RGB2GBA(r, g, b)
    End Function

    Private Function GBA2HEX(gba As String) As String
        Dim r As Integer = 0
        Dim g As Integer = 0
        Dim b As Integer = 0
        GBA2RGB(gba, r, g, b)
        GBA2HEX = RGB2HEX(r, g, b)
    End Function

    ''' <summary>
    ''' Reads the hex box and fills the decimal and 15-bit boxes. The decimal boxes keep the exact
    ''' values, while the 15-bit result is rounded to five bits per channel.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim hex As String
            hex = tBH.Text
            Dim r As Integer = 0
            Dim g As Integer = 0
            Dim b As Integer = 0
            HEX2RGB(hex, r, g, b)
            tBR.Text = r
            tBG.Text = g
            tBB.Text = b
            tBGBA.Text = HEX2GBA(hex)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
