' Static helpers for text and byte conversions: translating a wildcard pattern into a regular
' expression, Base32 and hex encoding, URL form encoding, splitting strings on several separators,
' byte-array utilities, and swapping a marker string. The class holds no instance state, and most
' methods stand alone. Some form chains: BuildQueryString feeds each value through UrlEncode,
' GetUrlEncodedBytes and UrlEncodeBytes, and SplitByAny runs FindSeparators and then
' SplitAtIndexes. EncodeBase32 and DecodeBase32 both read the shared Base32Alphabet field, and
' NormalizeMarkers and RestoreMarkers share the two marker fields, so changing a shared field
' changes both directions of that pair.
Namespace App
Friend Class CodecHelper

#Region "Construction / Destruction"

    Public Sub New()
    End Sub

#End Region

#Region "Public Methods"

    Friend Const PrefixChar As Char = "`"c
    Friend Const SuffixChar As Char = "~"c

    Friend Const MarkerText As String = "!"
    Friend Const MarkerPairText As String = "~!"

    ''' <summary>
    ''' Set of characters FilterSafeChars keeps, tested by IndexOf membership, so neither their
    ''' order nor any duplicates affect the result.
    ''' </summary>
    Private Shared ReadOnly SafeCharacters As String = StringTable.B(54651)
    ''' <summary>
    ''' Both Base32 methods map 5-bit values 0 to 31 to positions in this string, so encoding needs
    ''' at least 32 characters. Decoding takes the first match found by IndexOf. The field is
    ''' mutable and shared, so reassigning it breaks decoding of text encoded earlier.
    ''' </summary>
    Friend Shared Base32Alphabet As String = StringTable.B(54783)
    ''' <summary>
    ''' NormalizeMarkers turns StandardMarker into SubstituteMarker and RestoreMarkers reverses it.
    ''' A round trip is exact only if the text held no SubstituteMarker beforehand.
    ''' </summary>
    Friend Shared StandardMarker As String = StringTable.B(54848)
    Friend Shared SubstituteMarker As String = StringTable.B(54851)

#End Region

#Region "Internal Methods"

    ''' <summary>
    ''' Wraps the translated pattern between a fixed prefix and suffix. Every literal character goes
    ''' through Regex.Escape, so regex metacharacters such as "." match only themselves. Only "*"
    ''' and "?" become pattern fragments.
    ''' </summary>
    Friend Shared Function WildcardToRegex(ByVal Pattern As String) As String
        Dim Regex As New System.Text.StringBuilder(Pattern.Length + 8)

        Regex.Append(StringTable.B(54548))
        Dim i As Integer = 0
        Do While i < Pattern.Length
            Dim c As Char = Pattern(i)

            Select Case c
                Case "*"c : Regex.Append(StringTable.B(54551))
                Case "?"c : Regex.Append(StringTable.B(54556))
                ' A backslash makes the next character literal: "a\*b" yields escaped "a", "*" and
                ' "b", so the star matches only a star. A backslash at the very end is dropped.
                Case "\"c
                    ' This is an escape char in .NET, so remove it.
                    If i < Pattern.Length - 1 Then
                        i += 1
                        c = Pattern(i)
                        Regex.Append(System.Text.RegularExpressions.Regex.Escape(c.ToString()))
                    End If
                Case Else
                    Regex.Append(System.Text.RegularExpressions.Regex.Escape(c.ToString()))
            End Select

            ' After an escape, i already points at the escaped character, so this step moves past
            ' it.
            i += 1
        Loop

        Regex.Append(StringTable.B(54559))
        Return Regex.ToString()
    End Function

    ''' <summary>
    ''' Checks whether a string is null or empty.
    ''' </summary>
    ''' <param name="Value">String to check.</param>
    ''' <returns>Returns true if the string is null or empty.</returns>
    Friend Shared Function IsEmptyOrNull(ByVal Value As String) As Boolean
        If Value IsNot Nothing Then Return (Value.Length = 0)
        Return True
    End Function

    ''' <summary>
    ''' Returns a new array with the same bytes, so writes to the copy leave P untouched. Null in
    ''' gives null out.
    ''' </summary>
    Friend Shared Function CloneBytes(ByVal P As Byte()) As Byte()
        If P Is Nothing Then Return Nothing

        Dim n As Byte() = New Byte(P.Length - 1) {}
        P.CopyTo(n, 0)
        Return n
    End Function

    ''' <summary>
    ''' Null and empty arrays both count as all zero.
    ''' </summary>
    Friend Shared Function IsAllZero(ByVal P As Byte()) As Boolean
        If P Is Nothing Then Return True

        For Each b As Byte In P
            If b <> 0 Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' Scans from the end for the last nonzero byte and keeps everything up to it, so {1,0,2,0,0}
    ''' becomes {1,0,2}. Interior zeros stay.
    ''' </summary>
    Friend Shared Function TrimTrailingZeros(ByVal P As Byte()) As Byte()
        If P Is Nothing Then Return Nothing

        Dim pMinSize As Integer = -1
        For i As Integer = P.Length - 1 To 0 Step -1
            If P(i) <> 0 Then
                pMinSize = i
                Exit For
            End If
        Next

        ' An empty or all-zero array yields Nothing, not an empty array, so callers must handle
        ' null.
        If pMinSize = -1 Then Return Nothing

        ' VB array bounds are upper indexes, so this allocates pMinSize + 1 bytes and keeps the
        ' last nonzero byte.
        Dim pNew As Byte() = New Byte(pMinSize) {}
        For i As Integer = 0 To pNew.Length - 1
            pNew(i) = P(i)
        Next

        Return pNew
    End Function

    ''' <summary>
    ''' Builds a little-endian value from at most the first four bytes, so {&amp;H01,&amp;H02} gives
    ''' &amp;H0201. Shorter arrays fill only the low bytes, and a null array throws at P.Length.
    ''' </summary>
    Friend Shared Function BytesToInt(ByVal P As Byte()) As CapabilityFlags
        Dim n As UInteger = 0

        For i As Integer = 0 To 4 - 1
            If i >= P.Length Then Exit For
            n = n Or CUInt(P(i)) << (8 * i)
        Next

        ' Clearing the top bit keeps the value within positive Int32 range: {0,0,0,&HFF} gives
        ' &HFF000000, which becomes &H7F000000.
        n = n And &H7FFFFFFFUI

        Return CType(n, CapabilityFlags)
    End Function

    ''' <summary>
    ''' UseShellExecute is needed for the verb and for opening a file through its associated
    ''' program. Process.Start can return Nothing when no new process is started, hence the check.
    ''' Dispose only frees the handle; it neither waits for nor ends the process.
    ''' </summary>
    Friend Shared Sub OpenFileMaximized(ByVal strFullPath As String)
        Dim nfo As New System.Diagnostics.ProcessStartInfo(strFullPath, String.Empty)
        nfo.UseShellExecute = True
        nfo.Verb = StringTable.B(54562)
        nfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Maximized

        Dim started As System.Diagnostics.Process = System.Diagnostics.Process.Start(nfo)
        If started IsNot Nothing Then started.Dispose()
    End Sub

    Friend Shared Function IsEmptyOrNull(ByVal v As System.Array) As Boolean
        If v IsNot Nothing Then Return (v.Length = 0)

        Return True
    End Function

    ''' <summary>
    ''' Uses the default of no byte reversal.
    ''' </summary>
    Friend Shared Function ToGuidString(ByVal strSource As String) As String
        Return ToGuidString(strSource, False)
    End Function

    ''' <summary>
    ''' Outcomes differ: null input gives String.Empty, an empty byte result gives Nothing, and any
    ''' exception gives String.Empty. The Guid constructor needs exactly 16 bytes and throws
    ''' otherwise. bLowerCase only reverses the byte order; no letter case is changed here.
    ''' </summary>
    Friend Shared Function ToGuidString(ByVal strSource As String, ByVal bLowerCase As Boolean) As String
        Try
            If strSource Is Nothing Then Return String.Empty

            Dim aBytes As Byte() = TB.A(strSource, &H8003UI)
            If IsEmptyOrNull(aBytes) Then Return Nothing

            If bLowerCase Then Array.Reverse(aBytes)

            Dim guidValue As New Guid(aBytes)
            Dim strGuid As String = guidValue.ToString(StringTable.B(8598))
            ' Inserts one digit from 0 to 8, taken from the first byte after any reversal, before
            ' each occurrence of the string-table fragment. A first byte of 20 gives 20 Mod 9 = 2.
            strGuid = strGuid.Replace(StringTable.B(28895), (aBytes(0) Mod 9).ToString() & StringTable.B(28895))

            Return strGuid
        Catch
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Pairs B1(i) with B2(i), URL-encoding only the values; names are appended raw. If B2 is
    ''' shorter than B1, or either is null, the exception makes the whole result String.Empty. Extra
    ''' B2 entries are ignored, and a null value appends nothing.
    ''' </summary>
    Friend Shared Function BuildQueryString(ByVal B1 As String(), ByVal B2 As String()) As String
        Dim strRet As String = String.Empty
        Dim sb As New System.Text.StringBuilder()

        Try
            Dim i As Integer = 0
            Do While i < B1.Length
                If i > 0 Then sb.Append(StringTable.B(54571))
                sb.Append(B1(i)).Append(StringTable.B(54574))
                sb.Append(UrlEncode(B2(i)))
                i += 1
            Loop

            strRet = sb.ToString()
        Catch
            strRet = String.Empty
        End Try

        Return strRet
    End Function

    ''' <summary>
    ''' Adds the separator only when strUrl does not already end with it. A leading separator on
    ''' strNewDir is not checked, and a null strUrl throws.
    ''' </summary>
    Friend Shared Function AppendPathSegment(ByVal strUrl As String, ByVal strNewDir As String) As String
        Dim str As String = strUrl
        If str.EndsWith(StringTable.B(18518)) Then
            str += strNewDir
        Else
            str = str & StringTable.B(18518) & strNewDir
        End If

        Return str
    End Function

    ''' <summary>
    ''' Keeps only characters found in SafeCharacters, in their original order. A null str throws.
    ''' </summary>
    Friend Shared Function FilterSafeChars(ByVal str As String) As String
        Dim sb As New System.Text.StringBuilder(str.Length)

        For Each ch As Char In str
            If SafeCharacters.IndexOf(ch) <> -1 Then sb.Append(ch)
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Strips a string-table fragment first, then packs each character's 5-bit alphabet index
    ''' least-significant-bit first. Whenever 8 or more bits are buffered, the low byte is emitted.
    ''' Output length is floor(chars × 5 / 8): 8 characters give 5 bytes, and leftover bits under 8
    ''' are dropped. A character outside the alphabet makes the whole call return Nothing.
    ''' </summary>
    Friend Shared Function DecodeBase32(ByVal strSource As String) As Byte()
        If strSource Is Nothing OrElse strSource.Length = 0 Then Return Nothing

        Dim pbRet As Byte()

        Try
            strSource = strSource.Replace(StringTable.B(52248), String.Empty)

            Dim uFinal As UInteger = 0
            Dim r As Integer = 0
            pbRet = New Byte(((strSource.Length * 5) \ 8) - 1) {}
            Dim i As Integer = 0

            For Each ch As Char In strSource
                Dim p As Integer = Base32Alphabet.IndexOf(ch)
                If p = -1 Then Throw New ArgumentException(StringTable.B(54577))

                ' r is below 8 before this shift and p is at most 31, so the bits fit in the
                ' accumulator.
                uFinal = uFinal Or CUInt(p << r)

                r += 5
                If r >= 8 Then
                    r -= 8
                    pbRet(i) = CByte(uFinal And &HFFUI)
                    i += 1
                    uFinal = uFinal >> 8
                End If
            Next
        Catch
            Return Nothing
        End Try

        Return pbRet
    End Function

    ''' <summary>
    ''' Flips every bit in place, so &amp;H0F becomes &amp;HF0 and applying it twice restores the
    ''' input. A null array throws.
    ''' </summary>
    Friend Shared Sub InvertBytes(ByVal pb As Byte())
        For i As Integer = 0 To pb.Length - 1
            pb(i) = CByte(Not pb(i))
        Next
    End Sub

    ''' <summary>
    ''' With no separators, String.Split with a null char array splits on white space. Otherwise the
    ''' position arrays are sized to str.Length, which bounds the match count because each match
    ''' uses at least one character. With no match, the whole string comes back as one element.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend Shared Function SplitByAny(ByVal str As String, ByVal vSeparators As String()) As String()
        If vSeparators Is Nothing OrElse vSeparators.Length = 0 Then Return str.Split(DirectCast(Nothing, Char()))

        Dim aSepStart(str.Length - 1) As Integer
        Dim aSepLen(str.Length - 1) As Integer
        Dim nSeps As Integer = FindSeparators(str, vSeparators, aSepStart, aSepLen)

        If nSeps = 0 Then Return New String() {str}
        Return SplitAtIndexes(str, aSepStart, aSepLen, nSeps, Integer.MaxValue)
    End Function

    ''' <summary>
    ''' Scans left to right, trying separators in list order at each position, so the first listed
    ''' match wins: with {"a","ab"}, "ab" matches "a". Matches never overlap, null or empty
    ''' separators are skipped, and scanning stops once the arrays are full.
    ''' </summary>
    Friend Shared Function FindSeparators(ByVal str As String, ByVal vSeparators As String(), ByRef vStart As Integer(), ByRef vLength As Integer()) As Integer
        Dim nSepCount As Integer = 0
        Dim nMaxSepsArray As Integer = vStart.Length
        Dim nSeps As Integer = vSeparators.Length

        Dim i As Integer = 0
        Do While i < str.Length
            Dim j As Integer = 0
            Do While j < nSeps
                Dim strSep As String = vSeparators(j)
                If Not IsEmptyOrNull(strSep) Then
                    Dim nSepLen As Integer = strSep.Length

                    ' Checking the first character is a cheap filter. The length check keeps
                    ' CompareOrdinal within the string, and one-character separators need no
                    ' further test.
                    If str(i) = strSep(0) AndAlso nSepLen <= (str.Length - i) Then
                        If nSepLen = 1 OrElse [String].CompareOrdinal(str, i, strSep, 0, nSepLen) = 0 Then
                            vStart(nSepCount) = i

                            vLength(nSepCount) = nSepLen
                            nSepCount += 1

                            ' The -1 lets the i += 1 at the end of the outer loop finish skipping
                            ' past the separator.
                            i += nSepLen - 1
                            Exit Do
                        End If
                    End If
                End If

                j += 1
            Loop

            If nSepCount >= nMaxSepsArray Then
                Exit Do
            End If

            i += 1
        Loop

        Return nSepCount
    End Function

    ''' <summary>
    ''' nMaxTokens is reduced by one to count the separators honored, and the array gets nTokens + 1
    ''' slots for the pieces plus the remainder. For "a,b,,c" with "," at 1, 3 and 4, the result is
    ''' "a", "b", "" and "c". A Nothing vLength treats every separator as one character.
    ''' </summary>
    Friend Shared Function SplitAtIndexes(ByVal str As String, ByVal vStart As Integer(), ByVal vLength As Integer(), ByVal nSepCount As Integer, ByVal nMaxTokens As Integer) As String()
        Dim nCurSep As Integer = 0
        Dim nCurToken As Integer = 0

        nMaxTokens -= 1
        Dim nTokens As Integer
        If nSepCount < nMaxTokens Then
            nTokens = nSepCount
        Else
            nTokens = nMaxTokens
        End If

        Dim nFinalCount As Integer = nTokens

        Dim v As String() = New String(nFinalCount) {}

        Dim i As Integer = 0
        Do While i < nTokens AndAlso nCurSep < str.Length
            v(nCurToken) = str.Substring(nCurSep, vStart(i) - nCurSep)
            nCurToken += 1
            If vLength IsNot Nothing Then
                nCurSep = vStart(i) + vLength(i)
            Else
                nCurSep = vStart(i) + 1
            End If
            i += 1
        Loop

        ' Do we have any leftovers?
        If nCurSep < str.Length AndAlso nFinalCount >= 0 Then
            v(nCurToken) = str.Substring(nCurSep)
        ElseIf nCurToken = nFinalCount Then
            v(nCurToken) = String.Empty
        End If

        Return v
    End Function

    ''' <summary>
    ''' Emits one alphabet character per 5 bits, reading each byte least-significant-bit first to
    ''' match DecodeBase32. nSpillBitsInNext is the bit offset inside the current byte. Output has
    ''' ceil(bits / 5) characters and no padding: 1 byte gives 2 characters and 5 bytes give 8.
    ''' </summary>
    Friend Shared Function EncodeBase32(ByVal vInput As Byte()) As String
        If vInput Is Nothing OrElse vInput.Length = 0 Then Return String.Empty

        Dim strOutput As String = String.Empty

        Dim uCurBits As UInteger = 0
        Dim uSpillOver As UInteger = 0
        Dim uOutMask As UInteger = 0
        Dim nSpillBitsInNext As Integer = 0

        Dim i As Integer = 0
        Do While i < vInput.Length
            ' Read the next five bits from the byte array
            uCurBits = vInput(i)
            uCurBits = uCurBits >> nSpillBitsInNext
            uCurBits = uCurBits And &H1FUI

            ' Check whether we need to make use of the next byte
            uSpillOver = 0
            If nSpillBitsInNext > 3 Then
                If i < (vInput.Length - 1) Then uSpillOver = vInput(i + 1)

                ' At offset 6 only 2 bits remain in this byte, so the mask (1 << 3) - 1 = 7 takes
                ' 3 low bits of the next byte and shifts them left by 2. Past the last byte these
                ' bits are zero.
                uSpillOver = uSpillOver And ((1UI << (nSpillBitsInNext - 3)) - 1UI)
                uSpillOver = uSpillOver << (8 - nSpillBitsInNext)
            End If

            uOutMask = uCurBits Or uSpillOver
            strOutput &= Base32Alphabet(CInt(uOutMask))

            ' Adjust cursor (to remember: 5 bit cursor)
            nSpillBitsInNext += 5
            If nSpillBitsInNext >= 8 Then
                nSpillBitsInNext -= 8
                i += 1
            End If
        Loop

        Return strOutput
    End Function

    ' This is the "spaces to +" encoding
    Friend Shared Function UrlEncode(ByVal strText As String) As String
        If strText Is Nothing Then Return DirectCast(Nothing, String)
        Return UrlEncode(strText, System.Text.Encoding.UTF8)
    End Function

    ''' <summary>
    ''' The encoded bytes are plain ASCII, so decoding them as ASCII loses nothing.
    ''' </summary>
    Friend Shared Function UrlEncode(ByVal strText As String, ByVal enc As System.Text.Encoding) As String
        If strText Is Nothing Then Return DirectCast(Nothing, String)

        Dim pb As Byte() = GetUrlEncodedBytes(strText, enc)
        Return System.Text.Encoding.ASCII.GetString(pb, 0, pb.Length)
    End Function

    Friend Shared Function GetUrlEncodedBytes(ByVal strText As String, ByVal enc As System.Text.Encoding) As Byte()
        If strText Is Nothing Then Return DirectCast(Nothing, Byte())

        Dim pb As Byte() = enc.GetBytes(strText)
        Return UrlEncodeBytes(pb, 0, pb.Length, False)
    End Function

    ''' <summary>
    ''' Uses two passes: count first, then allocate the exact size. Each unsafe byte becomes three
    ''' bytes ("%" and two lowercase hex digits), so the size is cbIn + 2 × cUnsafe. Bytes at
    ''' &amp;H80 or above are never unreserved, so UTF-8 "é" (C3 A9) becomes "%c3%a9".
    ''' </summary>
    Private Shared Function UrlEncodeBytes(ByVal pbIn As Byte(), ByVal iOffset As Integer, ByVal cbIn As Integer, ByVal bPath As Boolean) As Byte()
        Dim cSpaces As Integer = 0
        Dim cUnsafe As Integer = 0

        ' First pass - count pieces that need work
        For i As Integer = 0 To cbIn - 1
            Dim ch As Char = ChrW(pbIn(iOffset + i))

            If ch = " "c Then
                cSpaces += 1
            ElseIf Not IsUnreservedChar(ch) Then
                cUnsafe += 1
            End If
        Next

        ' Nothing to escape, fail fast with the original array
        If Not bPath AndAlso cSpaces = 0 AndAlso cUnsafe = 0 Then Return pbIn

        Dim pb As Byte() = New Byte(cbIn + cUnsafe * 2 - 1) {}
        Dim pos As Integer = 0

        For i As Integer = 0 To cbIn - 1
            Dim b As Byte = pbIn(iOffset + i)
            Dim ch As Char = ChrW(b)

            If IsUnreservedChar(ch) Then
                pb(pos) = b
                pos += 1
            ElseIf ch = " "c Then
                ' 43 is ASCII "+"; a space takes one byte, so it adds nothing to the size.
                pb(pos) = 43
                pos += 1
            Else
                ' 37 is ASCII "%", followed by the high and then the low nibble.
                pb(pos) = 37
                pos += 1
                pb(pos) = CByte(AscW(ToHexDigit((CInt(b) >> 4) And &HF)))
                pos += 1
                pb(pos) = CByte(AscW(ToHexDigit(CInt(b) And &HF)))
                pos += 1
            End If
        Next

        Return pb
    End Function

    ''' <summary>
    ''' Maps 0 to 9 to digits and 10 to 15 to lowercase "a" to "f", so 12 gives "c". The range is
    ''' not checked.
    ''' </summary>
    Friend Shared Function ToHexDigit(ByVal d As Integer) As Char
        If d <= 9 Then
            Return ChrW(d + AscW("0"c))
        End If

        Return ChrW(d - 10 + AscW("a"c))
    End Function

    ''' <summary>
    ''' Only ASCII letters, digits and the eight listed marks pass through; anything else, including
    ''' "~", is percent-encoded.
    ''' </summary>
    Friend Shared Function IsUnreservedChar(ByVal ch As Char) As Boolean
        If (ch >= "a"c AndAlso ch <= "z"c) OrElse (ch >= "A"c AndAlso ch <= "Z"c) OrElse (ch >= "0"c AndAlso ch <= "9"c) Then Return True

        Select Case ch
            Case "!"c, "'"c, "("c, ")"c, "*"c, "_"c, "-"c, "."c
                Return True
        End Select

        Return False
    End Function

    Friend Shared Function ToHexString(ByVal pbData As Byte()) As String
        If pbData IsNot Nothing Then
            Dim sb As New System.Text.StringBuilder()

            For i As Integer = 0 To pbData.Length - 1
                sb.Append(pbData(i).ToString(StringTable.B(54646)))
            Next

            Return sb.ToString()
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Parses each pair of characters as one hex byte, so "abc" gives one byte and the odd
    ''' character is ignored. Non-hex text throws.
    ''' </summary>
    Friend Shared Function FromHexString(ByVal strHex As String) As Byte()
        Dim pbRet As Byte() = New Byte(strHex.Length \ 2 - 1) {}

        For i As Integer = 0 To pbRet.Length - 1
            pbRet(i) = Byte.Parse(strHex.Substring(i * 2, 2), System.Globalization.NumberStyles.HexNumber)
        Next

        Return pbRet
    End Function

    ''' <summary>
    ''' Any index out of range or null array is caught and reported as False, so it reads as a
    ''' mismatch rather than an error. A cb of zero or less returns True.
    ''' </summary>
    Friend Shared Function BytesEqualAt(ByVal pb1 As Byte(), ByVal iOffset1 As Integer, ByVal pb2 As Byte(), ByVal iOffset2 As Integer, ByVal cb As Integer) As Boolean
        Try
            For i As Integer = 0 To cb - 1
                If pb1(iOffset1 + i) <> pb2(iOffset2 + i) Then Return False
            Next

            Return True
        Catch
        End Try

        Return False
    End Function

    ''' <summary>
    ''' The first pass sums the lengths so the result is allocated once. The second copies the
    ''' arrays in order, and a null element throws.
    ''' </summary>
    Friend Shared Function ConcatArrays(ByVal vArrays As Byte()()) As Byte()
        Dim nTotalLength As Integer = 0
        For Each pbArray As Byte() In vArrays
            nTotalLength += pbArray.Length
        Next

        Dim pbRet As Byte() = New Byte(nTotalLength - 1) {}
        Dim nOffset As Integer = 0
        For Each pbArray As Byte() In vArrays
            pbArray.CopyTo(pbRet, nOffset)
            nOffset += pbArray.Length
        Next

        Return pbRet
    End Function

    ''' <summary>
    ''' Keeps the even-index bytes: {1,2,3,4,5} gives {1,3}, and the odd final byte is dropped.
    ''' </summary>
    Friend Shared Function TakeEverySecondByte(ByVal pbArray As Byte()) As Byte()
        Dim pbRet As Byte() = New Byte((pbArray.Length \ 2) - 1) {}

        For i As Integer = 0 To pbRet.Length - 1
            pbRet(i) = pbArray(i * 2)
        Next

        Return pbRet
    End Function

    ''' <summary>
    ''' Cuts the string into chunks of nOffset characters joined by the separator: ("abcdefg","-",3)
    ''' gives "abc-def-g". nOffset must be positive for the loop to advance.
    ''' </summary>
    Friend Shared Function InsertSeparatorEvery(ByVal strString As String, ByVal strSeparator As String, ByVal nOffset As Integer) As String
        Dim nPos As Integer = 0
        Dim strAppended As String = String.Empty

        Do While nPos < strString.Length
            strAppended = strAppended & strString.Substring(nPos, Math.Min(nOffset, strString.Length - nPos)) & strSeparator
            nPos += nOffset
        Loop

        ' Removes only the one separator added after the last chunk; an empty input yields an
        ' empty string.
        If strAppended.EndsWith(strSeparator) Then strAppended = strAppended.Substring(0, strAppended.Length - strSeparator.Length)

        Return strAppended
    End Function

    ''' <summary>
    ''' The first nOffset bytes go to pbPart1 and the rest to pbPart2. An offset of 0 gives an empty
    ''' first part, and an offset past the length throws.
    ''' </summary>
    Friend Shared Sub SplitBytesAt(ByVal pbInput As Byte(), <System.Runtime.InteropServices.Out()> ByRef pbPart1 As Byte(), <System.Runtime.InteropServices.Out()> ByRef pbPart2 As Byte(), ByVal nOffset As Integer)
        pbPart1 = New Byte(nOffset - 1) {}
        Array.Copy(pbInput, 0, pbPart1, 0, nOffset)

        pbPart2 = New Byte(pbInput.Length - nOffset - 1) {}
        Array.Copy(pbInput, nOffset, pbPart2, 0, pbPart2.Length)
    End Sub

    Friend Shared Function NormalizeMarkers(ByVal strText As String) As String
        ' The IndexOf test returns the same instance when there is nothing to replace.
        If strText.IndexOf(StandardMarker) <> -1 Then Return strText.Replace(StandardMarker, SubstituteMarker)
        Return strText
    End Function

    Friend Shared Function RestoreMarkers(ByVal strText As String) As String
        Return strText.Replace(SubstituteMarker, StandardMarker)
    End Function

    ''' <summary>
    ''' Flips every bit of each byte in place, as InvertBytes does.
    ''' </summary>
    Friend Shared Sub InvertBytesInPlace(ByVal pv As Byte())
        For i As Integer = 0 To pv.Length - 1
            pv(i) = CByte(Not pv(i))
        Next
    End Sub

#End Region

End Class
End Namespace
