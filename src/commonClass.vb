Imports System.Xml
Imports System.Reflection
Imports System.Windows
Imports System.IO
Imports System.Web
Imports Microsoft.Win32

Partial Public Class commonClass

    ''' <summary>
    ''' Shared fields are initialized in the order they are written, so this name must stay above
    ''' logPathStr and errorlogPathStr, whose initializers read it through GetLogPath; moved below
    ''' them it would still be Nothing when they run.
    ''' </summary>
    Public Shared logFileNameStr As String = "mvalrovik.log"
    ''' <summary>
    ''' Computed once, when the class is first used. The date in the file name is therefore the day
    ''' the class was initialized, not the day a line is written. Computing it also creates the
    ''' application directory if it is missing.
    ''' </summary>
    Public Shared logPathStr As String = GetLogPath("log")
    Public Shared errorlogPathStr As String = GetLogPath("errorlog")

    ''' <summary>
    ''' The URL fields below are joined to apiURL only when they are initialized, so assigning a new
    ''' apiURL later does not change them.
    ''' </summary>
    Public Shared apiURL As String = "http://api.valrovik.com"
    Public Shared feedURL As String = apiURL & "/videos.xml"
    ''' <summary>
    ''' The {%USERNAME%} token is stored as literal text; nothing in this class substitutes it.
    ''' </summary>
    Public Shared feedURLuser As String = apiURL & "/users/{%USERNAME%}/videos.xml"
    Public Shared feedURLfollows As String = apiURL & "/users/{%USERNAME%}/follows/videos.xml"
    Public Shared feedURLfollowers As String = apiURL & "/users/{%USERNAME%}/followers/videos.xml"
    Public Shared feedURLreplies As String = apiURL & "/users/{%USERNAME%}/replies.xml"

    Public Shared urlFollows As String = apiURL & "/users/{%USERNAME%}/follows.xml"
    Public Shared urlfollowers As String = apiURL & "/users/{%USERNAME%}/followers.xml"

    ''' <summary>
    ''' The {%VIDEOID%} token is stored as literal text, as the user-name token is above.
    ''' </summary>
    Public Shared urlVID As String = apiURL & "/videos/{%VIDEOID%}.xml"
    Public Shared urlVIDthread As String = apiURL & "/threads/{%VIDEOID%}.xml"

    Public Shared websiteURL As String = "http://valrovik.com"
    Public Shared websiteURLuser As String = "http://valrovik.com/{%USERNAME%}"

    Public Shared searchURLuserVideos As String = apiURL & "/users/{%USERNAME%}/videos.xml"
    Public Shared searchURLuserList As String = apiURL & "/users.xml?username={%USERNAME%}"

    #Region "Common: Misc functions"
            ''' <summary>
            ''' Returns the first numLeft characters, so LeftStr("abcdef", 2) gives "ab". An empty
            ''' string comes back unchanged. If numLeft is negative or longer than the string,
            ''' Substring raises ArgumentOutOfRangeException. Several helpers here rely on it with
            ''' computed counts.
            ''' </summary>
            Public Shared Function LeftStr(ByVal strLeft As String, _
                                           ByVal numLeft As Integer) As String
                Dim keyStrLeft As String
                keyStrLeft = strLeft
                If strLeft.Length > 0 Then
                    Dim lenLeft As Integer = strLeft.Length
                    If lenLeft > 0 Then
                        keyStrLeft = strLeft.Substring(0, numLeft)
                    End If
                End If
                Return keyStrLeft
            End Function
            ''' <summary>
            ''' Keeps the last numRight characters by removing the rest from the front. For "abcdef"
            ''' and 2, intRight = 6 - 2 = 4, and Remove(0, 4) gives "ef". If numRight is larger than
            ''' the string, the count to remove is negative and Remove throws.
            ''' </summary>
            Public Shared Function RightStr(ByVal strRight As String, _
                                            ByVal numRight As Integer) As String
                Dim keyStrRight As String
                keyStrRight = strRight
                If strRight.Length > 0 Then
                    Dim lenRight As Integer = strRight.Length
                    Dim intRight As Integer = lenRight - numRight
                    If lenRight > 0 Then
                        keyStrRight = strRight.Remove(0, intRight)
                    End If
                End If
                Return keyStrRight
            End Function
            ''' <summary>
            ''' Works like VB Mid with a 1-based start. For ("abcdef", 3, 2), RightStr keeps 6 - 3 +
            ''' 1 = 4 characters, "cdef", and the first 2 of those, "cd", are returned. A start of 1
            ''' or less is treated as 1.
            ''' </summary>
            Public Shared Function MidStr(ByVal strMid As String, _
                                          ByVal numStart As Integer, _
                                          ByVal numMid As Integer) As String
                Dim keyStrMid As String
                keyStrMid = strMid
                If strMid.Length > 0 Then
                    Dim lenMid As Integer = strMid.Length
                    If lenMid > 0 Then
                        If numStart > 1 Then
                            Dim tempRight As String = RightStr(strMid, lenMid - numStart + 1)
                            keyStrMid = tempRight.Substring(0, numMid)
                        Else
                            keyStrMid = strMid.Substring(0, numMid)
                        End If
                    End If
                End If
                Return keyStrMid
            End Function
            ''' <summary>
            ''' Returns a whole number from lownum to highnum inclusive. Rnd is in [0, 1), so for
            ''' (1, 6) the value is Int(6 * Rnd + 1), which lies in 1..6. Randomize reseeds from the
            ''' system timer on every call, and any negative result is made positive by Math.Abs.
            ''' </summary>
            Public Shared Function GetRandom(ByVal lownum As Integer, _
                                             ByVal highnum As Integer) As Integer
                Dim tmpInt As Integer
                Randomize()
                tmpInt = CInt(Int((highnum - lownum + 1) * Rnd() + lownum))
                Return Math.Abs(tmpInt)
            End Function
            ''' <summary>
            ''' Turns one hex digit into its decimal value as a string: "b" or "B" gives "10" and
            ''' "7" gives "7". A string longer than one character, or a single letter other than A
            ''' to F, is returned unchanged.
            ''' </summary>
            Public Shared Function GetHex(ByVal strHex As String) As String
                Dim strDec As String
                strDec = strHex
                If strHex.Length <= 1 Then
                    If Not IsNumeric(strHex) Then
                        If strHex.ToUpper = "A" Then
                            strDec = 10
                        ElseIf strHex.ToUpper = "B" Then
                            strDec = 11
                        ElseIf strHex.ToUpper = "C" Then
                            strDec = 12
                        ElseIf strHex.ToUpper = "D" Then
                            strDec = 13
                        ElseIf strHex.ToUpper = "E" Then
                            strDec = 14
                        ElseIf strHex.ToUpper = "F" Then
                            strDec = 15
                        End If
                    Else
                        strDec = strHex
                    End If
                End If
                Return strDec
            End Function
            ''' <summary>
            ''' Adds up the digits from the rightmost, each multiplied by 16 raised to its distance
            ''' from the right. For "1F": "F" gives 15 * 1 and "1" gives 1 * 16, so the result is
            ''' 31. An empty string gives 0. A character that GetHex leaves as a letter makes CDbl
            ''' raise InvalidCastException.
            ''' </summary>
            Public Shared Function Hex2Dec(ByVal strHex As String) As Integer
                Dim i, intDec As Integer
                Dim lenHex As String = strHex.Length
                Dim eachStr As String
                Dim tempInt, numDec As Integer
                Dim temp As Integer
                Dim rev As Integer
                For i = 1 To strHex.Length
                    rev = CDbl(lenHex) - CDbl(i) + 1
                    temp = CDbl(i) - 1
                    eachStr = Mid(strHex, rev, 1)
                    tempInt = CDbl(GetHex(eachStr)) * (16 ^ (CDbl(temp)))
                    intDec = intDec + tempInt
                Next
                numDec = intDec
                Return numDec
            End Function
            ''' <summary>
            ''' Returns the smallest character code in the string; for "Cab" it is 67, from "C".
            ''' With an empty string, intLowest stays "", and converting it to the Integer return
            ''' value raises an error.
            ''' </summary>
            Public Shared Function GetLowAsc(ByVal strAsc As String) As Integer
                Dim i As Integer
                Dim strChk As String
                Dim lenTotal As Integer = strAsc.Length
                Dim intLowest As String = ""
                Dim eachStr As String
                For i = 1 To lenTotal
                    strChk = Mid(strAsc, i, 1)
                    eachStr = Asc(strChk)
                    If (i = 1) Then
                        intLowest = eachStr
                    Else
                        If (CInt(intLowest) > CInt(eachStr)) Then
                            intLowest = eachStr
                        End If
                    End If
                Next
                Return intLowest
            End Function
#End Region

#Region "Common: Encoding and Decoding"

    ''' <summary>
    ''' Splices strKey into strEnc at a random index. The index is drawn from 1 to length minus 6
    ''' and written first as three hex digits. Output layout: prefix, then the first regkeymid
    ''' characters of strEnc, then strKey, then the rest of strEnc. With strEnc 12 long and
    ''' regkeymid 5, the result is "005", 5 characters, the key, and the remaining 7. DecodeSES2
    ''' reads the prefix back and removes exactly 6 characters after it, so strKey has to be 6
    ''' characters long.
    ''' </summary>
    Public Shared Function HideKey(ByVal strKey As String, _
                             ByVal strEnc As String) As String
        Dim newKey As String
        Dim lenKey As Integer = Len(strEnc)
        Dim lenRegrow As Integer
        Dim regkeymid As Integer = GetRandom(1, (lenKey - 6))
        Dim regRight As Integer = regkeymid + 1
        lenRegrow = lenKey - regRight
        Dim regHex As String = Hex(regkeymid)

        newKey = ""
        ' Pads the index to three hex digits. An index above FFF (4095) fits none of the branches,
        ' and the prefix is left empty.
        If Len(Hex(regkeymid)) = 1 Then
            newKey = "00" & Hex(regkeymid)
        ElseIf Len(Hex(regkeymid)) = 2 Then
            newKey = "0" & Hex(regkeymid)
        ElseIf Len(Hex(regkeymid)) = 3 Then
            newKey = Hex(regkeymid)
        End If

        Dim tmpLeftKey As String = commonClass.LeftStr(strEnc, regkeymid)
        ' lenRegrow + 1 equals lenKey - regkeymid, so this takes every character after the first
        ' regkeymid ones.
        Dim tmpRightKey As String = Mid(strEnc, (regRight), (lenRegrow + 1))

        newKey = newKey & tmpLeftKey & strKey & tmpRightKey
        Return newKey
    End Function


    ''' <summary>
    ''' Writes each character code as hex with no padding, so "AB" becomes "4142". DecodeSES1 reads
    ''' fixed pairs, so only codes 16 to 255 produce exactly two digits and come back intact.
    ''' </summary>
    Public Shared Function EncodeSES1(ByVal strInput As String) As String
        Dim i, lenTotal As Integer
        Dim strIn, chkAsc, encodedOut As String
        lenTotal = strInput.Length
        encodedOut = ""
        For i = 1 To lenTotal
            strIn = Mid(strInput, i, 1)
            chkAsc = Asc(strIn)
            encodedOut = encodedOut & (Hex(chkAsc))
        Next
        Return encodedOut
    End Function

    ''' <summary>
    ''' Reads two hex digits at a time. The bound is checked before setting advances. For "4142",
    ''' pass 1 reads "41" as "A", pass 2 reads "42" as "B", and pass 3 stops because 3 &gt; 4 - 2.
    ''' With odd lengths, the last pair read is a single trailing digit, so "414" yields "A"
    ''' followed by Chr(4).
    ''' </summary>
    Public Shared Function DecodeSES1(ByVal strOutput As String) As String
        Dim i, lenTotal, setting, decNum As Integer
        Dim temp, tempStr As String
        lenTotal = strOutput.Length
        Dim decodedInput As String = ""

        For i = 1 To lenTotal
            If setting > (lenTotal - 2) Then
                Exit For
            ElseIf (i = 1) Then
                setting = 1
            Else
                setting = setting + 2
            End If
            temp = Mid(strOutput, setting, 2)
            decNum = Hex2Dec(temp)
            tempStr = Chr(decNum)
            decodedInput = decodedInput & tempStr
        Next
        Return decodedInput
    End Function

    ''' <summary>
    ''' Undoes EncodeSES2 and HideKey. It reads the split index, cuts out the 6-character hidden
    ''' key, and joins the two body pieces. It then subtracts a key-derived offset from every group
    ''' of three hex digits to recover each character.
    ''' </summary>
    Public Shared Function DecodeSES2(ByVal strOutput As String) As String
        Dim i, lenTotal, setting, decNum As Integer
        Dim temp, tempStr As String
        Dim cut, strKeyCell, strKey_1, strKey_2 As String
        Dim strKey, hexKey, keyM, keyR As String
        Dim cutLen, cutPos1, cutPos2, hexKeyLen, strKey_2len, widtht_1, lenWidt As Integer
        Dim mainStr As String = ""
        lenTotal = Len(strOutput)
        ' With prefix "005", cutLen is 5: characters 1-3 are the prefix, 4-8 the left piece, 9-14
        ' the key cell (cutPos1 = 9), and the right piece starts at cutPos2 = 15.
        cutLen = Hex2Dec(commonClass.LeftStr(strOutput, 3))
        cutPos1 = cutLen + 4
        cut = Mid(strOutput, cutPos1, 6)
        ' The 6-character cell decodes to the three decimal digits of the key chosen in
        ' EncodeSES2.
        strKeyCell = commonClass.DecodeSES1(cut)
        strKey_1 = Mid(strOutput, 4, cutLen)
        cutPos2 = cutPos1 + 6
        lenWidt = lenTotal - cutPos2 + 1
        strKey_2 = Mid(strOutput, cutPos2, lenWidt)
        strKey = strKey_1 & strKey_2

        widtht_1 = Len(strKey)
        hexKey = ""
        If strKeyCell.Length = 1 Then
            hexKey = "00" & strKeyCell
            hexKeyLen = strKeyCell.Length
        ElseIf strKeyCell.Length = 2 Then
            hexKey = "0" & strKeyCell
            hexKeyLen = strKeyCell.Length
        ElseIf strKeyCell.Length = 3 Then
            hexKey = strKeyCell
            hexKeyLen = strKeyCell.Length
        End If
        ' The same offset formula as EncodeSES2. For key "123", keyM is 12 and keyR is 3, so the
        ' offset is 12 * (3^2 + 1) * 2 = 240.
        keyM = commonClass.LeftStr(hexKey, 2)
        keyR = commonClass.RightStr(hexKey, 1)
        For i = 1 To widtht_1
            ' Steps through the body in three-digit groups. With a 6-character body, setting takes
            ' the values 1 and 4, then 4 > 6 - 3 ends the loop, so two characters are decoded.
            If setting > (widtht_1 - 3) Then
                Exit For
            ElseIf (i = 1) Then
                setting = 1
            Else
                setting = setting + 3
            End If
            temp = Mid(strKey, setting, 3)
            ' For key "123", group "131" is 305; 305 - 240 = 65 gives "A".
            strKey_2len = Hex2Dec(temp)
            Dim numAdd, numB As Integer
            numAdd = (strKey_2len - (CDbl(keyM) * ((CDbl(keyR) ^ 2) + 1) * 2))
            numB = numAdd
            tempStr = Chr(numB)
            mainStr = mainStr & tempStr
        Next
        Return mainStr
    End Function

#Region "rework"
    ''' <summary>
    ''' Picks a random key from one above the lowest character code in the input up to 255, written
    ''' as three decimal digits. Each character code is raised by an offset made from those digits,
    ''' written as three hex digits, and finally the key itself is hidden in the result by HideKey.
    ''' </summary>
    Public Shared Function EncodeSES2(ByVal strInput As String) As String
        Dim i, lenTotal, regLASC, regAsc, regDec As Integer
        Dim strIn As String
        Dim strConv, regConvKeyPass, regHexConv, regHexConvPass As String

        lenTotal = Len(strInput)
        regLASC = GetLowAsc(strInput)
        regHexConv = ""
        Dim regConvRand As Integer = GetRandom((regLASC + 1), 255)
        regConvKeyPass = ""
        Dim regStrConvRand, regStrConvRandLeft, regStrConvRandRight As String
        regStrConvRand = ""
        regStrConvRandLeft = ""
        regStrConvRandRight = ""

        ' Zero-pads the key so that LeftStr and RightStr always split it into two leading digits
        ' and one trailing digit. For 70, "070" splits into 7 and 0.
        If Len((regConvRand.ToString)) = 1 Then
            regStrConvRand = "00" & regConvRand.ToString
        ElseIf Len((regConvRand.ToString)) = 2 Then
            regStrConvRand = "0" & regConvRand.ToString
        ElseIf Len((regConvRand.ToString)) = 3 Then
            regStrConvRand = regConvRand.ToString
        End If
        regStrConvRandLeft = commonClass.LeftStr(regStrConvRand, 2)
        regStrConvRandRight = commonClass.RightStr(regStrConvRand, 1)

        strConv = ""
        regHexConv = ""
        regHexConvPass = ""
        For i = 1 To lenTotal
            strConv = Mid(strInput, i, 1)
            regAsc = Asc(strConv)
            ' Adds the offset: first two key digits * (last digit squared + 1) * 2. Key "070"
            ' gives 7 * (0 + 1) * 2 = 14, so "A" (65) becomes 79, which is hex "04F" after
            ' padding.
            regDec = CDbl(regAsc) + (CDbl(regStrConvRandLeft) * ((CDbl(regStrConvRandRight) ^ 2) + 1) * 2)
            regHexConv = Hex(regDec)
            If Len((regHexConv)) = 1 Then
                regHexConvPass = "00" & regHexConv
            ElseIf Len(regHexConv) = 2 Then
                regHexConvPass = "0" & regHexConv
            ElseIf Len(regHexConv) = 3 Then
                regHexConvPass = regHexConv
            End If
            regConvKeyPass = regConvKeyPass & regHexConvPass
        Next
        ' The three key digits are character codes 48 to 57, so EncodeSES1 turns them into exactly
        ' 6 hex characters. That is the fixed cut width DecodeSES2 removes after the prefix.
        Return HideKey(EncodeSES1(regStrConvRand), regConvKeyPass)
    End Function
#End Region

    Public Shared Function GetCyphTex(ByVal strval As String) As Integer
        Dim intAsc, carInt As Integer
        Dim varAsc, [cStr] As String
        varAsc = Asc(strval)
        [cStr] = ""
        If (carInt < 26) Then
            [cStr] = Chr(carInt + 97)
        ElseIf (carInt > 25) Then
            If (carInt < 34) Then
                [cStr] = carInt - 25
            ElseIf (carInt > 34) Then
                [cStr] = Chr(carInt + 65)
            End If
        Else
            Dim cLeft As Integer = GetRandom(1, 2)
            If (cLeft = 1) Then
                [cStr] = 0
            ElseIf (cLeft = 2) Then
                [cStr] = 9
            End If
        End If
        Return [cStr]
    End Function

    ''' <summary>
    ''' Maps a number to one character: 0-25 give "a" to "z", 26-33 give the digits "1" to "8", and
    ''' values above 34 give Chr(n + 65), so 35 gives "d". The value 34 matches neither inner branch
    ''' and returns an empty string.
    ''' </summary>
    Public Shared Function Dec2CyphTex(ByVal numval As Integer) As String
        Dim convTex As String = ""
        If (numval < 26) Then
            convTex = Chr(numval + 97)
        ElseIf (numval > 25) Then
            If (numval < 34) Then
                convTex = numval - 25
            ElseIf (numval > 34) Then
                convTex = Chr(numval + 65)
            End If
        Else
            Dim strLeft As Integer = GetRandom(1, 2)
            If (strLeft = 1) Then
                convTex = 0
            ElseIf (strLeft = 2) Then
                convTex = 9
            End If
        End If
        Return convTex
    End Function

    ''' <summary>
    ''' Each character is passed to Dec2CyphTex's Integer parameter, so only digit characters
    ''' convert: "12" becomes "b" then "c", giving "bc". A non-digit raises InvalidCastException.
    ''' </summary>
    Public Shared Function EncodeSES3(ByVal strInput As String) As String
        Dim i As Integer
        Dim inputLen As Integer = strInput.Length
        Dim tempStr As String = ""
        For i = 1 To inputLen
            tempStr = tempStr & Dec2CyphTex(Mid(strInput, i, 1))
        Next
        Return tempStr
    End Function

#End Region

#Region "Common: Date and Time"

    ''' <summary>
    ''' Zero-pads the day to two digits, so day 7 gives "07". The month, hour, minute and second
    ''' helpers below follow the same pattern.
    ''' </summary>
    Public Shared Function GetDayNum(ByVal strDate As DateTime) As String
        Dim tempDay As String = ""
        If (strDate.Day.ToString.Length < 2) Then
            tempDay = "0" & strDate.Day.ToString
        Else
            tempDay = strDate.Day.ToString
        End If
        Return tempDay
    End Function
    Public Shared Function GetMonthNum(ByVal strDate As DateTime) As String
        Dim tempMonth As String = ""
        If (strDate.Month.ToString.Length < 2) Then
            tempMonth = "0" & strDate.Month.ToString
        Else
            tempMonth = strDate.Month.ToString
        End If
        Return tempMonth
    End Function
    ''' <summary>
    ''' A one-digit year 5 becomes "2005" and a two-digit year such as 12 becomes "2012". A
    ''' four-digit year is returned as is. A three-digit year matches no branch and gives "".
    ''' </summary>
    Public Shared Function GetYearNum(ByVal strDate As DateTime) As String
        Dim tempCent As String = ""
        Dim tempYear As String = ""
        Dim dateAns As String = ""
        tempCent = "20"
        tempYear = strDate.Year.ToString
        tempYear = strDate.Year.ToString
        If (strDate.Year.ToString.Length < 2) Then
            dateAns = tempCent & "0" & tempYear
        ElseIf (strDate.Year.ToString.Length < 3) Then
            dateAns = tempCent & tempYear
        ElseIf (strDate.Year.ToString.Length = 4) Then
            dateAns = strDate.Year.ToString
        End If
        Return dateAns
    End Function
    Public Shared Function GetHourNum(ByVal strTime As DateTime) As String
        Dim tempHour As String = ""
        If (strTime.Hour.ToString.Length < 2) Then
            tempHour = "0" & strTime.Hour.ToString
        Else
            tempHour = strTime.Hour.ToString
        End If
        Return tempHour
    End Function
    Public Shared Function GetMinuteNum(ByVal strTime As DateTime) As String
        Dim tempMinute As String = ""
        If (strTime.Minute.ToString.Length < 2) Then
            tempMinute = "0" & strTime.Minute.ToString
        Else
            tempMinute = strTime.Minute.ToString
        End If
        Return tempMinute
    End Function
    Public Shared Function GetSecondNum(ByVal strTime As DateTime) As String
        Dim tempSecond As String = ""
        If (strTime.Second.ToString.Length < 2) Then
            tempSecond = "0" & strTime.Second.ToString
        Else
            tempSecond = strTime.Second.ToString
        End If
        Return tempSecond
    End Function

    ''' <summary>
    ''' Produces the compact yyyymmdd form that GenID and GetLogPath build names from and that
    ''' GetDateNumReversed expects.
    ''' </summary>
    Public Shared Function GetDateNum(ByVal dateStr As DateTime) As String
        Return GetYearNum(dateStr) & GetMonthNum(dateStr) & GetDayNum(dateStr)
    End Function
    ''' <summary>
    ''' Produces hhmmss on the 24-hour clock, so 9:05:03 in the evening gives "210503".
    ''' </summary>
    Public Shared Function GetTimeNum(ByVal timeStr As DateTime) As String
        Return GetHourNum(timeStr) & GetMinuteNum(timeStr) & GetSecondNum(timeStr)
    End Function
    ''' <summary>
    ''' Cuts an 8-character yyyymmdd string into year, month and day and puts them into the
    ''' lower-cased pattern. "12345678" with "DD.MM.YYYY" gives "78.56.1234". Literal text in the
    ''' pattern is lower-cased too, and any other input length returns "".
    ''' </summary>
    Public Shared Function GetDateNumReversed(ByVal strDate As String, _
                                               ByVal dateformStr As String) As String
        Dim dateAns As String = ""
        If strDate.Length = 8 Then
            Dim yearStr As String = strDate.Substring(0, 4)
            Dim monthStr As String = strDate.Substring(4, 2)
            Dim dayStr As String = strDate.Substring(6, 2)
            dateAns = Replace(Replace(Replace(dateformStr.ToLower, "yyyy", yearStr), "mm", monthStr), "dd", dayStr)
        End If
        If (dateAns.Length > 0) Then
            Return dateAns
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Formats an hhmmss string with colons, so "090503" gives "09:05:03". Any length other than 6
    ''' returns "".
    ''' </summary>
    Public Shared Function GetTimeNumReversed(ByVal strTime As String) As String
        Dim timeAns As String = ""
        If strTime.Length = 6 Then
            Dim hourStr As String = strTime.Substring(0, 2)
            Dim minStr As String = strTime.Substring(2, 2)
            Dim secStr As String = strTime.Substring(4, 2)
            timeAns = hourStr & ":" & minStr & ":" & secStr
        End If
        If (timeAns.Length > 0) Then
            Return timeAns
        Else
            Return ""
        End If
    End Function


#End Region

#Region "Common: File system"
    ''' <summary>
    ''' Builds an ID from the UTC date, 26 to 35 random characters, the UTC time, and a random
    ''' number between the date value and date plus time. For example, yyyymmdd is about 8 digits
    ''' and plus hhmmss still fits an Integer.
    ''' </summary>
    Public Shared Function GenID() As String
        Dim regDate = GetDateNum(Date.UtcNow)
        Dim regTime = GetTimeNum(Date.UtcNow)
        Dim regChr As String
        Dim regCHrA As Object
        regChr = ""
        ' The loop bound is evaluated once. Draws of 91 to 110 (20 of the 46 possible values) are
        ' replaced by a random digit; the rest become the letters A to Z.
        For i As Object = 1 To GetRandom(26, 35)
            regCHrA = GetRandom(65, 110)
            If (regCHrA > 90) Then
                regChr = regChr & GetRandom(0, 9)
            Else
                regChr = regChr & Chr(regCHrA)
            End If
        Next
        Return regDate & regChr & regTime & GetRandom(CInt(regDate), CInt(regTime) + CInt(regDate))
    End Function
    Public Shared Function IsOdd(ByVal num As Integer) As Boolean
        Dim div As Integer
        Dim result As Boolean = False
        ' Mod keeps the sign of num, so -3 Mod 2 is -1, which is still non-zero, and negative odd
        ' numbers count as odd.
        div = num Mod 2
        If div <> 0 Then
            result = True
        End If
        Return result
    End Function
    Public Shared Function ApplicationPath() As String
        Dim appPath As String
        Dim objAsm As [Assembly] = Assembly.GetExecutingAssembly
        Dim objAsmName As AssemblyName = objAsm.GetName
        ' CodeBase is a file URI; Uri.LocalPath turns it into a normal local path before the
        ' folder name is taken.
        appPath = Path.GetDirectoryName(New Uri(objAsmName.CodeBase).LocalPath)
        Return appPath
    End Function

    ''' <summary>
    ''' Guarantees a trailing backslash so file names can be appended directly; GetLogPath builds on
    ''' this.
    ''' </summary>
    Public Shared Function appLogPath() As String
        Dim strPath As String = ApplicationPath()
        If RightStr(strPath, 1) <> "\" Then
            strPath = strPath & "\"
        End If
        Return strPath
    End Function

    ''' <summary>
    ''' Returns everything before the last backslash, so "C:\logs\a.txt" gives "C:\logs". A blank
    ''' string gives "". A path with no backslash makes InStrRev return 0, and Substring(0, -1)
    ''' raises an exception.
    ''' </summary>
    Public Shared Function GetPath(ByVal filePath As String) As String
        Dim strPath As String
        strPath = ""
        If (filePath.Trim.Length > 0) Then
            Dim pos2Chr As Integer
            pos2Chr = InStrRev(filePath, "\") - 1
            strPath = filePath.Substring(0, pos2Chr)
        End If
        Return strPath & ""
    End Function
    ''' <summary>
    ''' Forward slashes are turned into backslashes only to find the split point, so "a/b/c.jpg"
    ''' gives "c.jpg". A string with no separator is returned whole.
    ''' </summary>
    Public Shared Function GetFile(ByVal filePath As String) As String
        Dim strFile As String = ""
        If (filePath.Trim.Length > 0) Then
            Dim pos2Chr, chrLength As Integer
            pos2Chr = InStrRev(filePath.Replace("/", "\"), "\")
            chrLength = Len(filePath) - pos2Chr
            strFile = Mid(filePath, pos2Chr + 1, chrLength)
        End If
        Return strFile
    End Function

    ''' <summary>
    ''' Takes the text after the last dot, so "x.tar.gz" gives "gz". A name with no dot is returned
    ''' whole.
    ''' </summary>
    Public Shared Function GetFileExtension(ByVal fileName As String) As String
        Dim strExt As String = ""
        If (fileName.Trim.Length > 0) Then
            Dim pos2Chr, chrLength As Integer
            pos2Chr = InStrRev(fileName, ".")
            chrLength = Len(fileName) - pos2Chr
            strExt = Mid(fileName, pos2Chr + 1, chrLength)
        End If
        Return strExt
    End Function

    ''' <summary>
    ''' Keeps the text before the last dot, so "x.tar.gz" gives "x.tar". A name with no dot asks
    ''' LeftStr for -1 characters, and Substring throws.
    ''' </summary>
    Public Shared Function RemoveFileExtension(ByVal fileName As String) As String
        Dim strFile As String = ""
        If (fileName.Trim.Length > 0) Then
            Dim pos2Chr As Integer
            pos2Chr = InStrRev(fileName, ".")
            strFile = LeftStr(fileName, pos2Chr - 1)
        End If
        Return strFile
    End Function

    ''' <summary>
    ''' Returns the text before the last "/", so "/a/b/p.aspx" gives "/a/b".
    ''' </summary>
    Public Shared Function GetSite(ByVal scriptPath As String) As String
        Dim site As String = ""
        Dim pos2Char As Integer = InStrRev(scriptPath, "/") - 1
        site = LeftStr(scriptPath, pos2Char)
        Return site
    End Function
    ''' <summary>
    ''' Returns the text after the last "/", query string included, so "/a/p.aspx?x=1" gives
    ''' "p.aspx?x=1".
    ''' </summary>
    Public Shared Function GetPage(ByVal scriptPath As String) As String
        Dim page As String
        Dim pos2Char As Integer = InStrRev(scriptPath, "/")
        Dim lenChr As Integer = Len(scriptPath) - pos2Char
        page = Mid(scriptPath, pos2Char + 1, lenChr)
        Return page
    End Function
#End Region

#Region "Common: Logging"
    ''' <summary>
    ''' Writes nothing, and raises no error, when the folder part of pathStr does not exist.
    ''' AppendText creates the file itself if needed. Each line is stamped with the local
    ''' DateTime.Now.
    ''' </summary>
    Public Shared Sub WriteLog(ByVal pathStr As String, _
                                ByVal lineStr As String)
        If System.IO.Directory.Exists(GetPath(pathStr)) Then
            Dim w As IO.TextWriter = IO.File.AppendText(pathStr)
            w.WriteLine(DateTime.Now & ": [wm] : " & lineStr)
            w.Flush()
            w.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds the base log file name without ".log", then "_", then yyyymmdd, then ".txt" for "log"
    ''' or "_err.txt" for "errorlog". Any other type leaves strDoneAns as a single space, which
    ''' trims to nothing, so "" is returned. And does not short-circuit, so both length checks
    ''' always run.
    ''' </summary>
    Public Shared Function GetLogPath(ByVal logType As String) As String
        Dim strAns As String = ""
        Dim filePath, strDoneAns As String
        filePath = ""
        strDoneAns = " "
        If appLogPath.Trim.Length > 0 And logType.Trim.Length > 0 Then
            ' appLogPath already ends in a backslash, so the Else branch is the one normally
            ' taken.
            If Right(appLogPath, 1) <> "\" Then
                filePath = appLogPath & "\"
            Else
                filePath = appLogPath()
            End If
            If Not System.IO.Directory.Exists(appLogPath()) Then
                System.IO.Directory.CreateDirectory(appLogPath)
            End If
            If (logType.Trim.ToLower = "errorlog") Then
                strDoneAns = filePath & logFileNameStr.Replace(".log", "") & "_" & GetDateNum(Date.Now) & "_err.txt"
            End If
            If (logType.Trim.ToLower = "log") Then
                strDoneAns = filePath & logFileNameStr.Replace(".log", "") & "_" & GetDateNum(Date.Now) & ".txt"
            End If
        End If
        If (strDoneAns.Trim.Length > 0) Then strAns = strDoneAns

        Return strAns
    End Function
#End Region

#Region "Conversion functions"
    ''' <summary>
    ''' Negative input returns 0. The result is an Integer and VB checks overflow, so more than
    ''' 35791 minutes raises OverflowException.
    ''' </summary>
    Public Shared Function MinutesToMilliseconds(ByVal numberOfminutes As Integer) As Integer
        Dim Milliseconds As Integer = 0
        If (numberOfminutes > -1) Then
            Milliseconds = numberOfminutes * 60 * 1000
        End If
        Return Milliseconds
    End Function

    ''' <summary>
    ''' 60 minutes gives 3,600,000 ms per hour. Negative hours return 0, and more than 596 hours
    ''' overflows.
    ''' </summary>
    Public Shared Function HoursToMilliseconds(ByVal numberOfhours As Integer) As Integer
        Dim Milliseconds, minutesOfhour As Integer
        Milliseconds = 0
        minutesOfhour = MinutesToMilliseconds(60)
        If (numberOfhours > -1) Then
            Milliseconds = minutesOfhour * numberOfhours
        End If
        Return Milliseconds
    End Function

    ''' <summary>
    ''' 24 hours gives 86,400,000 ms per day. Negative days return 0, and 25 days or more exceeds
    ''' the Integer range and raises OverflowException.
    ''' </summary>
    Public Shared Function DaysToMilliseconds(ByVal numberOfdays As Integer) As Integer
        Dim Milliseconds, hoursOfday As Integer
        Milliseconds = 0
        hoursOfday = HoursToMilliseconds(24)
        If (numberOfdays > -1) Then
            Milliseconds = hoursOfday * numberOfdays
        End If
        Return Milliseconds
    End Function

    ''' <summary>
    ''' "/" divides as floating point and the assignment to Integer rounds half to even instead of
    ''' truncating. 90,000 ms (1.5) gives 2 and 150,000 ms (2.5) also gives 2. Zero or negative
    ''' input gives 0.
    ''' </summary>
    Public Shared Function MillisecondsToMinutes(ByVal milliseconds As Integer) As Integer
        Dim minutes As Integer = 0
        If (milliseconds > 0) Then
            minutes = milliseconds / 1000 / 60
        End If
        Return minutes
    End Function

    ''' <summary>
    ''' Rounds in the same way as MillisecondsToMinutes, so 5,400,000 ms (1.5 hours) gives 2.
    ''' </summary>
    Public Shared Function MillisecondsToHours(ByVal milliseconds As Integer) As Integer
        Dim hours, hourAMillisecs As Integer
        hours = 0
        hourAMillisecs = HoursToMilliseconds(1)
        If (milliseconds > 0) Then
            hours = milliseconds / hourAMillisecs
        End If
        Return hours
    End Function

    ''' <summary>
    ''' Rounds in the same way; 43,200,000 ms (half a day) rounds half to even and gives 0.
    ''' </summary>
    Public Shared Function MillisecondsToDays(ByVal milliseconds As Integer) As Integer
        Dim days, dayAMillisecs As Integer
        days = 0
        dayAMillisecs = DaysToMilliseconds(1)
        If (milliseconds > 0) Then
            days = milliseconds / dayAMillisecs
        End If
        Return days
    End Function

#End Region

#Region "check version"
    ''' <summary>
    ''' Runs only when the per-user settings key exists and its "autoCheck" value is non-blank. It
    ''' asks the remote service for an update address and offers the download only for an absolute
    ''' http or https address. The return value is always "".
    ''' </summary>
    Public Shared Function VersionCheck(ByVal autoCheck As Boolean) As String
        Dim ansStr As String = ""
        Dim RegistryPath As String
        RegistryPath = "Software\Veltetor Software\valrovik"
        Dim regApolloKey As RegistryKey
        regApolloKey = Registry.CurrentUser
        Dim regSettings As RegistryKey
        regSettings = regApolloKey.OpenSubKey(RegistryPath, True)
        If Not (regSettings Is Nothing) Then
            ' GetValue falls back to "" when the value is absent, so a missing setting skips the
            ' check instead of failing.
            Dim updateStr As String = regSettings.GetValue("autoCheck", "").ToString.Trim
            If updateStr.Trim.Length > 0 Then
                Try
                    Dim dornetoServices As com.dorneto.www.Service = Nothing
                    Try
                        dornetoServices = New com.dorneto.www.Service()
                        ' Any exception from creating the service or calling it is caught by the
                        ' inner Catch and discarded, and no message is shown even when autoCheck
                        ' is False.
                        Dim newversionUrl As String = dornetoServices.CheckVersion("winmic", mainForm.appVersion)
                        Dim updateUri As Uri = Nothing
                        ' AndAlso lets TryCreate fill updateUri before its Scheme is read, and it
                        ' skips the parse entirely for a blank reply.
                        If (newversionUrl.Trim.Length > 0) AndAlso Uri.TryCreate(newversionUrl.Trim, UriKind.Absolute, updateUri) AndAlso ((updateUri.Scheme = Uri.UriSchemeHttp) OrElse (updateUri.Scheme = Uri.UriSchemeHttps)) Then
                            If MsgBox("Download the new client?", MsgBoxStyle.YesNo, "Client Update") = MsgBoxResult.Yes Then
                                MsgBox("Please exit before updating.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Downloading update...")
                                Try
                                    Dim startinfoClient As ProcessStartInfo = OpenerStartInfo(updateUri.AbsoluteUri)
                                    Dim procClient As Process = Process.Start(startinfoClient)
                                    optionsForm.Close()
                                    mainForm.Close()
                                    ' Closed from inside the options dialog the main form leaves the
                                    ' message loop running, and closed while it loads it ends in an
                                    ' error: End ends the program.
                                    End
                                Catch ex As Exception
                                    MsgBox("attempt failed", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Downloading Client")
                                End Try
                            End If
                        Else
                            ' Only a check requested with autoCheck False reports that no update
                            ' is available; automatic checks stay silent.
                            If autoCheck = False Then
                                MsgBox("You have the latest version or an update was not available.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Update...")
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Catch ex2 As Exception
                End Try
            End If
            ' Reached unless the update path runs End.
            regSettings.Close()
        End If
        Return ansStr
    End Function
#End Region

#Region "Web Client"
    ''' <summary>
    ''' Caches the image under the last URL segment in the thumbnails folder, with quotes replaced
    ''' by "_". A cached file is reused without downloading again. If the download fails or reports
    ''' False, "_thumb.jpg" is used instead. returnType "file" gives the name, "path" gives the full
    ''' path, and anything else gives "".
    ''' </summary>
    Public Shared Function GetThumbnail(ByVal urlPath As String, ByVal returnType As String) As String
        Dim ansStr, tryStr, tempStr As String
        ansStr = ""
        tryStr = ""
        tempStr = ""
        If urlPath.Trim.Length > 0 Then
            Dim imgFile As String = GetFile(GetPage(urlPath)).Replace("""", "_")
            Dim imgPath As String = mainForm.appThumbsPath & "\" & imgFile
            Dim validFile As Boolean = False
            If Not IO.File.Exists(imgPath) Then
                Try
                    'via WebClient
                    validFile = WebClient.DownloadFile(urlPath, imgPath)
                Catch ex As Exception
                    validFile = False
                End Try
            Else
                validFile = True
            End If

            tempStr = imgPath
            tryStr = imgFile
            If validFile = False Then
                Dim singleImg As String = "_thumb.jpg"
                Dim singleImgPath As String = mainForm.appThumbsPath & "\" & "_thumb.jpg"
                tempStr = singleImgPath
                tryStr = singleImg
            End If
        End If
        ' A blank urlPath leaves both candidates as "", so the result is "" whatever returnType
        ' is.
        If returnType.Trim.Length > 0 Then
            If returnType.ToLower.Trim = "file" Then
                ansStr = tryStr
            End If
            If returnType.ToLower.Trim = "path" Then
                ansStr = tempStr
            End If
        End If
        Return ansStr
    End Function

    ''' <summary>
    ''' Works like GetThumbnail, but uses a square fallback image and names cached files differently
    ''' for URLs containing "gravatar". Before anything else it downloads the default profile image
    ''' if that file is absent, and an exception there is not caught in this function.
    ''' </summary>
    Public Shared Function GetUserProfileThumbnail(ByVal urlPath As String, ByVal returnType As String) As String
        Dim ansStr, tryStr, tempStr As String
        ansStr = ""
        tryStr = ""
        tempStr = ""
        If Not System.IO.File.Exists(mainForm.defaultThumbProfileFile) Then
            WebClient.DownloadFile("http://www.dorneto.com/images/_racoonthumb-sq.jpg", mainForm.defaultThumbProfileFile)
        End If
        If urlPath.Trim.Length > 0 Then
            Dim imgFile As String = GetFile(GetPage(urlPath)).Replace("""", "_")
            ' For such URLs the last segment is "avatar.php?gravatar_id=" followed by an id, so
            ' the cached name becomes that id plus ".jpg". The quote replacement is not applied on
            ' this path.
            If (InStr(urlPath.ToLower, "gravatar") > 0) Then
                'grab additional cache id from gravatar links
                imgFile = GetFile(GetPage(urlPath)) & ".jpg"
                imgFile = imgFile.Replace("avatar.php?gravatar_id=", "")
            End If
            Dim imgPath As String = mainForm.appThumbsPath & "\" & imgFile
            Dim validFile As Boolean = False
            If Not IO.File.Exists(imgPath) Then
                Try
                    'via WebClient
                    validFile = WebClient.DownloadFile(urlPath, imgPath)
                Catch ex As Exception
                    validFile = False
                End Try
            Else
                validFile = True
            End If

            tempStr = imgPath
            tryStr = imgFile
            ' A failed download points at "_thumb-sq.jpg" in the thumbnails folder; this function
            ' does not check that the file exists.
            If validFile = False Then
                Dim singleImg As String = "_thumb-sq.jpg"
                Dim singleImgPath As String = mainForm.appThumbsPath & "\" & "_thumb-sq.jpg"
                tempStr = singleImgPath
                tryStr = singleImg
            End If
        End If
        If returnType.Trim.Length > 0 Then
            If returnType.ToLower.Trim = "file" Then
                ansStr = tryStr
            End If
            If returnType.ToLower.Trim = "path" Then
                ansStr = tempStr
            End If
        End If
        Return ansStr
    End Function
#End Region
End Class
