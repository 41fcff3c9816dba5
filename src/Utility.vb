''' <summary>
''' Converts between character text and EBCDIC codes using the E2A table. Initialize must run first:
''' until then every entry is Nothing, so the lookups find no match and getStringFromEBCDIC throws.
''' </summary>
Public Class Utility

    ''' <summary>
    ''' The upper bound of 256 gives 257 entries. Initialize fills 0 to 255, and index 256 stays
    ''' Nothing. Each entry is two uppercase hex digits: the index is the EBCDIC code and the value
    ''' is the character code it stands for.
    ''' </summary>
    Public Shared E2A(256) As String

    ''' <summary>
    ''' Only fixed values are assigned, so running it again rewrites the same table.
    ''' </summary>
    Public Shared Sub Initialize()
        E2A(0) = "00"
        E2A(1) = "01"
        E2A(2) = "02"
        E2A(3) = "03"
        E2A(4) = "9C"
        E2A(5) = "09"
        E2A(6) = "86"
        E2A(7) = "7F"
        E2A(8) = "97"
        E2A(9) = "8D"
        E2A(10) = "8E"
        E2A(11) = "0B"
        E2A(12) = "0C"
        E2A(13) = "0D"
        E2A(14) = "0E"
        E2A(15) = "0F"
        E2A(16) = "10"
        E2A(17) = "11"
        E2A(18) = "12"
        E2A(19) = "13"
        E2A(20) = "9D"
        E2A(21) = "85"
        E2A(22) = "08"
        E2A(23) = "87"
        E2A(24) = "18"
        E2A(25) = "19"
        E2A(26) = "92"
        E2A(27) = "8F"
        E2A(28) = "1C"
        E2A(29) = "1D"
        E2A(30) = "1E"
        E2A(31) = "1F"
        E2A(32) = "80"
        E2A(33) = "81"
        E2A(34) = "82"
        E2A(35) = "83"
        E2A(36) = "84"
        E2A(37) = "0A"
        E2A(38) = "17"
        E2A(39) = "1B"
        E2A(40) = "88"
        E2A(41) = "89"
        E2A(42) = "8A"
        E2A(43) = "8B"
        E2A(44) = "8C"
        E2A(45) = "05"
        E2A(46) = "06"
        E2A(47) = "07"
        E2A(48) = "90"
        E2A(49) = "91"
        E2A(50) = "16"
        E2A(51) = "93"
        E2A(52) = "94"
        E2A(53) = "95"
        E2A(54) = "96"
        E2A(55) = "04"
        E2A(56) = "98"
        E2A(57) = "99"
        E2A(58) = "9A"
        E2A(59) = "9B"
        E2A(60) = "14"
        E2A(61) = "15"
        E2A(62) = "9E"
        E2A(63) = "1A"
        E2A(64) = "20"
        E2A(65) = "A0"
        E2A(66) = "E2"
        E2A(67) = "E4"
        E2A(68) = "40"
        E2A(69) = "E1"
        E2A(70) = "E3"
        E2A(71) = "E5"
        E2A(72) = "5C"
        E2A(73) = "F1"
        E2A(74) = "B0"
        E2A(75) = "2E"
        E2A(76) = "3C"
        E2A(77) = "28"
        E2A(78) = "2B"
        E2A(79) = "21"
        E2A(80) = "26"
        E2A(81) = "7B"
        E2A(82) = "EA"
        E2A(83) = "EB"
        E2A(84) = "7D"
        E2A(85) = "ED"
        E2A(86) = "EE"
        E2A(87) = "EF"
        E2A(88) = "EC"
        E2A(89) = "DF"
        E2A(90) = "A7"
        E2A(91) = "24"
        E2A(92) = "2A"
        E2A(93) = "29"
        E2A(94) = "3B"
        E2A(95) = "5E"
        E2A(96) = "2D"
        E2A(97) = "2F"
        E2A(98) = "C2"
        E2A(99) = "C4"
        E2A(100) = "C0"
        E2A(101) = "C1"
        E2A(102) = "C3"
        E2A(103) = "C5"
        E2A(104) = "C7"
        E2A(105) = "D1"
        E2A(106) = "F9"
        E2A(107) = "2C"
        E2A(108) = "25"
        E2A(109) = "5F"
        E2A(110) = "3E"
        E2A(111) = "3F"
        E2A(112) = "F8"
        E2A(113) = "C9"
        E2A(114) = "CA"
        E2A(115) = "CB"
        E2A(116) = "C8"
        E2A(117) = "CD"
        E2A(118) = "CE"
        E2A(119) = "CF"
        E2A(120) = "CC"
        E2A(121) = "B5"
        E2A(122) = "3A"
        E2A(123) = "A3"
        E2A(124) = "E0"
        E2A(125) = "27"
        E2A(126) = "3D"
        E2A(127) = "22"
        E2A(128) = "D8"
        E2A(129) = "61"
        E2A(130) = "62"
        E2A(131) = "63"
        E2A(132) = "64"
        E2A(133) = "65"
        E2A(134) = "66"
        E2A(135) = "67"
        E2A(136) = "68"
        E2A(137) = "69"
        E2A(138) = "AB"
        E2A(139) = "BB"
        E2A(140) = "F0"
        E2A(141) = "FD"
        E2A(142) = "FE"
        E2A(143) = "B1"
        E2A(144) = "5B"
        E2A(145) = "6A"
        E2A(146) = "6B"
        E2A(147) = "6C"
        E2A(148) = "6D"
        E2A(149) = "6E"
        E2A(150) = "6F"
        E2A(151) = "70"
        E2A(152) = "71"
        E2A(153) = "72"
        E2A(154) = "AA"
        E2A(155) = "BA"
        E2A(156) = "E6"
        E2A(157) = "B8"
        E2A(158) = "C6"
        E2A(159) = "A4"
        E2A(160) = "60"
        E2A(161) = "A8"
        E2A(162) = "73"
        E2A(163) = "74"
        E2A(164) = "75"
        E2A(165) = "76"
        E2A(166) = "77"
        E2A(167) = "78"
        E2A(168) = "79"
        E2A(169) = "7A"
        E2A(170) = "A1"
        E2A(171) = "BF"
        E2A(172) = "D0"
        E2A(173) = "DD"
        E2A(174) = "DE"
        E2A(175) = "AE"
        E2A(176) = "A2"
        E2A(177) = "23"
        E2A(178) = "A5"
        E2A(179) = "B7"
        E2A(180) = "A9"
        E2A(181) = "5D"
        E2A(182) = "B6"
        E2A(183) = "BC"
        E2A(184) = "BD"
        E2A(185) = "BE"
        E2A(186) = "AC"
        E2A(187) = "7C"
        E2A(188) = "AF"
        E2A(189) = "7E"
        E2A(190) = "B4"
        E2A(191) = "D7"
        E2A(192) = "E9"
        E2A(193) = "41"
        E2A(194) = "42"
        E2A(195) = "43"
        E2A(196) = "44"
        E2A(197) = "45"
        E2A(198) = "46"
        E2A(199) = "47"
        E2A(200) = "48"
        E2A(201) = "49"
        E2A(202) = "AD"
        E2A(203) = "F4"
        E2A(204) = "F6"
        E2A(205) = "F2"
        E2A(206) = "F3"
        E2A(207) = "F5"
        E2A(208) = "E8"
        E2A(209) = "4A"
        E2A(210) = "4B"
        E2A(211) = "4C"
        E2A(212) = "4D"
        E2A(213) = "4E"
        E2A(214) = "4F"
        E2A(215) = "50"
        E2A(216) = "51"
        E2A(217) = "52"
        E2A(218) = "B9"
        E2A(219) = "FB"
        E2A(220) = "FC"
        E2A(221) = "A6"
        E2A(222) = "FA"
        E2A(223) = "FF"
        E2A(224) = "E7"
        E2A(225) = "F7"
        E2A(226) = "53"
        E2A(227) = "54"
        E2A(228) = "55"
        E2A(229) = "56"
        E2A(230) = "57"
        E2A(231) = "58"
        E2A(232) = "59"
        E2A(233) = "5A"
        E2A(234) = "B2"
        E2A(235) = "D4"
        E2A(236) = "D6"
        E2A(237) = "D2"
        E2A(238) = "D3"
        E2A(239) = "D5"
        E2A(240) = "30"
        E2A(241) = "31"
        E2A(242) = "32"
        E2A(243) = "33"
        E2A(244) = "34"
        E2A(245) = "35"
        E2A(246) = "36"
        E2A(247) = "37"
        E2A(248) = "38"
        E2A(249) = "39"
        E2A(250) = "B3"
        E2A(251) = "DB"
        E2A(252) = "DC"
        E2A(253) = "D9"
        E2A(254) = "DA"
        E2A(255) = "9F"
    End Sub

    ''' <summary>
    ''' For each character, finds the table index whose entry equals the character's code in hex,
    ''' and appends that index as three decimal digits. Characters with no matching entry add
    ''' nothing. The inner loop does not stop at a match, so every matching index is appended.
    ''' </summary>
    Public Shared Function A2E_ini(ByVal asciiString As String) As String
        Dim iVal As Integer
        Dim hCode As String
        Dim converted As String = ""
        Dim hexVal As Integer
        Dim strhexval As String
        For i As Integer = 1 To Len(asciiString)
            iVal = Asc(Mid(asciiString, i, 1))
            ' Hex gives uppercase digits without leading zeros, so codes below 16 are padded to
            ' the two digits of the table entries; the match is an exact string comparison.
            hCode = Hex(iVal).PadLeft(2, "0"c)
            ' The search starts at 1, so entry 0 is never compared.
            For hexVal = 1 To 255
                If E2A(hexVal) = hCode Then
                    strhexval = CStr(hexVal)
                    ' Pads to three digits so getStringFromEBCDIC can read fixed-width groups. The
                    ' length-2 check below never sees a value padded here.
                    If Len(strhexval) = 1 Then strhexval = "00" + strhexval
                    If Len(strhexval) = 2 Then strhexval = "0" + strhexval
                    ' Index 7 ends up as "007" and 64 as "064"; three-digit indexes pass through
                    ' unchanged.
                    converted = converted + strhexval
                End If
            Next
        Next
        Return converted
    End Function

    ''' <summary>
    ''' Uses the same search as A2E_ini, but each matching index becomes the character with that
    ''' code instead of a three-digit group, giving one character per match.
    ''' </summary>
    Public Shared Function A2E(ByVal asciiString As String) As String
        Dim iVal As Integer
        Dim hCode As String
        Dim converted As String = ""
        Dim hexVal As Integer
        Dim strhexval As String
        For i As Integer = 1 To Len(asciiString)
            iVal = Asc(Mid(asciiString, i, 1))
            hCode = Hex(iVal).PadLeft(2, "0"c)
            For hexVal = 1 To 255
                If E2A(hexVal) = hCode Then
                    strhexval = CStr(hexVal)
                    ' CInt of the decimal string simply recovers hexVal, and Chr turns that index
                    ' into a character.
                    converted = converted + Chr(CInt(strhexval))
                End If
            Next
        Next
        Return converted
    End Function

    ''' <summary>
    ''' Reverses A2E_ini. The input is read as consecutive three-digit decimal indexes, and each one
    ''' is looked up in E2A. The two hex digits found there become the character with that code.
    ''' </summary>
    Public Shared Function getStringFromEBCDIC(ByVal EDstring As String) As String
        Dim val As String = ""
        Dim res As String = ""
        Dim donevalues As Integer
        For donevalues = 1 To Len(EDstring) Step 3
            ' A length that is not a multiple of three leaves a shorter last group. For example,
            ' "0641" is read as "064" and then "1".
            val = Mid(EDstring, donevalues, 3)
            ' CInt throws on a group that is not numeric. A value above 256 falls outside the
            ' array and throws, and 256 itself reaches the unset entry.
            Dim a As Integer = CInt(val)
            ' The "&H" prefix makes CInt parse the two table digits as hexadecimal.
            Dim cha As String = Chr(CInt("&H" & E2A(a)))
            res = res + cha
        Next
        Return res
    End Function


    ''' <summary>
    ''' Turns a tag stored as three-digit codes (STARTSPEAK, STOPSPEAK) into its characters, as the
    ''' training listener does: "060060" gives "&lt;&lt;".
    ''' </summary>
    Public Shared Function DecodificaTag(ByVal codici As String) As String
        Dim testo As String = ""
        For i As Integer = 1 To Len(codici) Step 3
            ' Each group is a decimal character code passed to Chr directly, with no E2A lookup,
            ' unlike getStringFromEBCDIC.
            testo = testo & Chr(Int(Mid$(codici, i, 3)))
        Next
        Return testo
    End Function

    ''' <summary>The text wrapped in a project's start and stop tags, so the device speaks it.</summary>
    Public Shared Function TestoDaPronunciare(ByVal conf As Configurazione, ByVal testo As String) As String
        ' Both tags are decoded from their stored codes on every call, and nothing is cached here.
        Return DecodificaTag(conf.GetItem("STARTSPEAK").Valore) & testo & DecodificaTag(conf.GetItem("STOPSPEAK").Valore)
    End Function

    ''' <summary>
    ''' Adds the bytes a device sent (one character a byte) to what came before, and returns the
    ''' complete lines, ended by CR or LF, leaving the rest in ricevuto. Empty lines are skipped.
    ''' </summary>
    Public Shared Function RigheRicevute(ByRef ricevuto As String, ByVal dati As Byte()) As List(Of String)
        Dim righe As New List(Of String)
        ' Code page 28591 (ISO-8859-1) maps each byte to the character with the same code, so no
        ' byte is lost or merged. A line split across two calls is rejoined in ricevuto.
        ricevuto &= System.Text.Encoding.GetEncoding(28591).GetString(dati)
        ' Example: with ricevuto empty and the bytes "AB", CR, LF, "C", the first terminator is
        ' found at 2.
        Dim fine As Integer = ricevuto.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf})
        While fine >= 0
            ' With CRLF, the CR closes the line and the LF then sits at position 0, giving an
            ' empty piece that is skipped, so only one line results.
            If fine > 0 Then righe.Add(ricevuto.Substring(0, fine))
            ' In the example, "AB" is taken and ricevuto becomes LF + "C". The LF is then dropped,
            ' ricevuto is left as "C", and the result holds only "AB".
            ricevuto = ricevuto.Substring(fine + 1)
            fine = ricevuto.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf})
        End While
        Return righe
    End Function
End Class
