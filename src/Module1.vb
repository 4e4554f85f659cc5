''' <summary>
''' Shared helpers keep program-wide state in public arrays and build binary tag records byte by
''' byte. The MakeTagData routines each resize and refill the shared gbiData buffer with an
''' eight-byte header (four tag bytes, four length bytes) followed by the value, and AddByte joins
''' two arrays into gAddByte, so a caller must read or copy either buffer before the next call
''' overwrites it. GetVR searches TagItem, which nothing in this module fills, and TableSet fills
''' the paired kana and romaji tables. The text helpers count and slice strings by Shift_JIS bytes
''' and convert characters to and from JIS, Shift_JIS or Unicode codes.
''' </summary>
Module Module1
    ''' <summary>
    ''' GetVR searches indexes 0 to 2000; nothing in this module writes to them.
    ''' </summary>
    Public TagItem(2000) As TagType
    ''' <summary>
    ''' TableSet leaves index 0 unset, fills rows 1 to 16 and sets row Arraymax1 (17) to an empty
    ''' string.
    ''' </summary>
    Public Table1(Arraymax1) As String
    Public Table2(Arraymax1) As String

    Public gstrPriterName As String
    Public gstrPrintMode As String
    ''' <summary>
    ''' Output of every MakeTagData routine; each call resizes and overwrites it.
    ''' </summary>
    Public gbiData() As Byte
    ''' <summary>
    ''' Output of AddByte; replaced on each call.
    ''' </summary>
    Public gAddByte() As Byte
    Public gstrPath As String
    ''' <summary>
    ''' 作業フォルダー toa の下のフォルダー（末尾に区切り文字付き）を作って返す。
    ''' Windows は C:\toa、ドライブ文字の無い所はホームフォルダーの toa。
    ''' </summary>
    Public Function ToaFolder(ByVal strName As String) As String
        ' On a platform whose separator is not a backslash, the fixed drive path gives way to a
        ' toa folder in the user's home. CreateDirectory also creates missing parents and does
        ' nothing when the folder already exists, so repeated calls succeed.
        Dim strRoot As String = "C:\toa"
        If IO.Path.DirectorySeparatorChar <> "\"c Then
            strRoot = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "toa")
        End If
        ToaFolder = IO.Path.Combine(strRoot, strName) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(ToaFolder)
    End Function

    Public Structure TagType
        Public TagCode As String
        Public TagVR As String
    End Structure

    Public Structure AtomSchema
        Dim Name As String
        Dim Drs As Long
        Dim Aux As String
    End Structure

    Public Atom() As AtomSchema
    Private Const Arraymax1 = 17

    Public Sub TableSet()
        ' In rows 1 to 15 each kana is followed by a full-width space, so kana n starts at
        ' character 2n-1, the same position as its two-letter slot in the matching Table2 row (row
        ' 1 has nine kana and nine slots).
        Table1(1) = "ア　イ　ウ　エ　オ　ァ　ィ　ェ　ォ"
        Table1(2) = "カ　キ　ク　ケ　コ"
        Table1(3) = "ガ　ギ　グ　ゲ　ゴ"
        Table1(4) = "サ　シ　ス　セ　ソ"
        Table1(5) = "ザ　ジ　ズ　ゼ　ゾ"
        Table1(6) = "タ　チ　ツ　テ　ト"
        Table1(7) = "ダ　ヂ　ヅ　デ　ド"
        Table1(8) = "ナ　ニ　ヌ　ネ　ノ"
        Table1(9) = "ハ　ヒ　フ　ヘ　ホ"
        Table1(10) = "バ　ビ　ブ　ベ　ボ"
        Table1(11) = "パ　ピ　プ　ペ　ポ"
        Table1(12) = "マ　ミ　ム　メ　モ"
        Table1(13) = "ヤ　ユ　ヨ　ャ　ュ　ョ"
        Table1(14) = "ラ　リ　ル　レ　ロ"
        Table1(15) = "ワ　ヲ　ン"
        ' Row 16 has no spaces, because each entry is already a two-kana syllable two characters
        ' wide.
        Table1(16) = "キヤキユキヨシヤシユシヨチヤチユチヨニヤニユニヨヒヤヒユヒヨミヤミユミヨリヤリユリヨギヤギユギヨジヤジユジヨヂヤヂユヂヨビヤビユビヨピヤピユピヨ"
        Table1(Arraymax1) = ""

        Table2(1) = "a i u e o wawiwewo"
        Table2(2) = "kakikukeko"
        Table2(3) = "gagigugego"
        Table2(4) = "sasisuseso"
        Table2(5) = "zajizuzezo"
        Table2(6) = "tatituteto"
        Table2(7) = "dajizudedo"
        Table2(8) = "naninuneno"
        Table2(9) = "hahifuheho"
        Table2(10) = "babibubebo"
        Table2(11) = "papipupepo"
        Table2(12) = "mamimumemo"
        Table2(13) = "yayuyoyayuyo"
        Table2(14) = "rarirurero"
        Table2(15) = "wawonn"
        Table2(16) = "yayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyoyayuyo"
        Table2(Arraymax1) = ""
    End Sub

    Public Function GetVR(ByVal strTag As String) As String
        Dim i As Integer
        ' A linear scan where the first matching entry wins; "XX" is returned when no code
        ' matches. An empty strTag matches the first entry whose TagCode was never set, because VB
        ' compares Nothing as equal to "".
        GetVR = "XX"
        For i = 0 To 2000
            If TagItem(i).TagCode = strTag Then
                GetVR = TagItem(i).TagVR
                Exit For
            End If
        Next

    End Function

    Public Function GetNum(ByVal Key() As Byte) As String
        Dim intSize As Long
        Dim lngVal As Long
        Dim strNum As String
        ' Bytes are read little-endian, low byte first. An array holding a single byte (UBound 0)
        ' returns "".
        intSize = UBound(Key)
        GetNum = ""
        If intSize >= 1 Then
            strNum = ""
            Select Case intSize
                Case 1
                    ' Example: bytes {&H10, &H02} give 2*256+16 = 528, returned as "528".
                    lngVal = CLng(Key(1)) * 256 + Key(0)
                Case 2

                Case 3
                    lngVal = CLng(Key(3)) * 256 * 256 * 256 + CLng(Key(2)) * 256 * 256 + CLng(Key(1)) * 256 + Key(0)
            End Select
            strNum = CStr(lngVal)
            GetNum = strNum
        End If
    End Function
    Public Function GetString(ByVal Key() As Byte, ByVal Mode As Byte) As String
        Dim i As Long
        Dim intSize As Long
        Dim strNum As String
        ' Mode 0 gives hex digits and mode 1 gives one character per byte. Any other mode, or an
        ' array with one byte, returns "".
        intSize = UBound(Key)
        GetString = ""
        If intSize >= 1 Then
            strNum = ""
            For i = 0 To intSize
                Select Case Mode
                    Case 0
                        ' Hex does not pad, so bytes &H05 and &H10 give "510", not "0510".
                        strNum = strNum & Hex(Key(i))
                    Case 1
                        strNum = strNum & Chr(Key(i))
                End Select
            Next i
            GetString = strNum
        End If
    End Function

    ''' <summary>
    ''' Mode A reads two-character chunks, taking each character's code as a JIS row and cell. Modes
    ''' J, S and U read four-hex-digit chunks as a JIS code, a Shift_JIS code or a Unicode code
    ''' point. Only the first letter of strMode counts, in either case.
    ''' </summary>
    Public Function A2K(ByVal strkey As String, ByVal strMode As String) As String

        Dim i, j, k, m, l, n, p As Integer
        Dim code1, code2, str_, strHead As String
        A2K = ""
        If strkey = "" Then Exit Function
        strHead = UCase(Left(strMode, 1))
        If strHead Like "[!AJSU]" Then Exit Function
        ' Full-width hex digits are narrowed first, so the length check counts each of them as one
        ' character.
        strkey = StrConv(strkey, VbStrConv.Narrow)
        j = Len(strkey)
        If strHead = "A" Then
            l = 2
        Else
            l = 4
        End If
        ' A length that is not a whole number of chunks returns "" instead of converting part of
        ' the input.
        If (j Mod l) = 0 Then
            str_ = ""
            For i = 1 To j \ l
                code1 = Mid(strkey, (i - 1) * l + 1, l)
                Select Case strHead
                    Case "U"
                        str_ = str_ & ChrW(CInt(Val("&H" & code1)))
                    Case "S"
                        str_ = str_ & Chr(CInt(Val("&H" & code1)))
                    Case Else
                        Select Case strHead
                            Case "A"
                                k = Asc(Left(code1, 1))
                                n = Asc(Right(code1, 1))
                            Case "J"
                                k = CInt(Val("&H" & Left(code1, 2)))
                                n = CInt(Val("&H" & Right(code1, 2)))
                            Case Else
                                str_ = ""
                        End Select

                        ' This is the JIS to Shift_JIS step. Example: JIS &H3021 gives k=48 and
                        ' n=33. Since k<95, the lead byte is (49\2)+&H70 = &H88. Since k is even,
                        ' the trail byte is 33+&H7E = &H9F, giving &H889F.
                        If k < 95 Then
                            m = &H70
                        Else
                            m = &HB0
                        End If
                        code2 = Hex((k + 1) \ 2 + m)
                        If k Mod 2 = 0 Then
                            p = &H7E
                        ElseIf n < 96 Then
                            p = &H1F
                        Else
                            p = &H20
                        End If
                        code1 = Hex(n + p)
                        ' The two hex pairs are joined and passed to Chr as a single two-byte
                        ' character code.
                        str_ = str_ & Chr(CInt("&H" & code2 & code1))
                End Select
            Next
            A2K = str_
        End If
    End Function

    ''' <summary>
    ''' This is the inverse of A2K. The input is widened first, so half-width characters are
    ''' converted as their full-width forms. U and S give unpadded hex per character; A and J turn
    ''' each Shift_JIS code back into a JIS row and cell.
    ''' </summary>
    Public Function K2A(ByVal strkey As String, ByVal strMode As String) As String
        Dim i, j, k, m, l, n, p As Integer
        Dim code1, code2, str_, strHead As String
        K2A = ""
        strHead = UCase(Left(strMode, 1))
        If strHead Like "[!AJSU]" Then Exit Function
        If strkey = "" Then Exit Function
        strkey = StrConv(strkey, VbStrConv.Wide)
        j = Len(strkey)

        str_ = ""
        For i = 1 To j
            code1 = Mid(strkey, i, 1)
            Select Case strHead
                Case "U"
                    str_ = str_ & Hex(AscW(code1))
                Case "S"
                    str_ = str_ & Hex(Asc(code1))
                Case Else
                    ' A two-byte code gives four hex digits, split into lead byte k and trail byte
                    ' n.
                    code1 = Hex(Asc(code1))
                    k = CInt(Val("&H" & Left(code1, 2)))
                    n = CInt(Val("&H" & Right(code1, 2)))
                    ' Example: &H889F gives k=136 and n=159, so m=&H70, l=0 and p=&H7E. The row is
                    ' (136-112)*2 = 48 (&H30) and the cell is 159-126 = 33 (&H21), so J mode
                    ' returns "3021", the input of the A2K example.
                    If k < 160 Then m = &H70 Else m = &HB0
                    If n < 159 Then
                        l = 1
                        If n < 128 Then
                            p = &H1F
                        Else
                            p = &H20
                        End If
                    Else
                        l = 0
                        p = &H7E
                    End If
                    code2 = Hex((k - m) * 2 - l)
                    code1 = Hex(n - p)
                    Select Case strHead
                        Case "A"
                            ' Mode A emits the row and the cell as two characters, which is the
                            ' form A2K reads back.
                            str_ = str_ & Chr(CInt("&H" & code2)) & Chr(CInt("&H" & code1))
                        Case "J"
                            str_ = str_ & code2 & code1
                    End Select
            End Select
        Next
        K2A = str_
    End Function

    Function GetRightString(ByVal strText As String, ByVal intCount As Integer) As String
        Dim intLen As Integer
        Dim intPoint As Integer

        intLen = Len(strText)
        ' Example: "ABCDE" with a count of 3 starts at position 3 and gives "CDE". A count larger
        ' than the length starts at 1 and returns the whole string.
        intPoint = intLen - intCount + 1
        If intPoint <= 0 Then
            intPoint = 1
        End If
        GetRightString = Mid(strText, intPoint, intCount)
    End Function

    Function GetLeftString(ByVal strText As String, ByVal intCount As Integer) As String
        Dim intLen As Integer
        Dim intPoint As Integer

        intLen = Len(strText)
        ' The count is clamped to the length, so "AB" with a count of 5 returns "AB", and a count
        ' of 0 returns "".
        intPoint = intCount
        If intLen <= intCount Then
            intPoint = intLen
        End If
        GetLeftString = Mid(strText, 1, intPoint)
    End Function

    '＝＝＝ＭｉｄＢ＝＝＝=
    Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String

        '文字コードを指定してEncodingオブジェクトを取得
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' iStart is a 1-based byte position in the Shift_JIS bytes, not a character index. A range
        ' that starts or ends inside a two-byte character decodes that half through the encoding's
        ' fallback. A range past the end throws.
        Dim Bin() As Byte = enc.GetBytes(stTarget)   'encの文字コードでstTargetをバイト配列化し、Binにセット

        MidB = enc.GetString(Bin, iStart - 1, iByteSize)   'バイト配列BinをEncの文字コードで再度文字列化

    End Function


    '＝＝＝ＲｉｇｈｔＢ＝＝＝=
    Function RightB(ByVal stTarget As String, ByVal iByteSize As Integer) As String

        '文字コードを指定してEncodingオブジェクトを取得
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Dim Bin() As Byte = enc.GetBytes(stTarget)   'encの文字コードでstTargetをバイト配列化し、Binにセット

        ' Takes the last iByteSize bytes; a size larger than the byte count throws.
        RightB = enc.GetString(Bin, Bin.Length - iByteSize, iByteSize)   'バイト配列BinをEncの文字コードで再度文字列化

    End Function

    '＝＝＝ＭｉｄＢ(２)＝＝＝=
    Function MidB(ByVal stTarget As String, ByVal iStart As Integer) As String

        '文字コードを指定してEncodingオブジェクトを取得
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Dim Bin() As Byte = enc.GetBytes(stTarget)   'encの文字コードでstTargetをバイト配列化し、Binにセット

        ' Takes every byte from iStart to the end.
        MidB = enc.GetString(Bin, iStart - 1, Bin.Length - iStart + 1)   'バイト配列BinをEncの文字コードで再度文字列化

    End Function

    '＝＝＝ＬｅｆｔＢ＝＝＝=
    Function LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        ' The byte range starts at 1, so the same split-character rule as MidB applies.
        LeftB = MidB(stTarget, 1, iByteSize)
    End Function

    Public Sub AddByte(ByRef PrimByte() As Byte, ByRef SecnByte() As Byte)
        Dim i As Integer
        Dim dbyte1 As Integer
        Dim dbyte2 As Integer
        Dim AddByte0() As Byte
        ' UBound of a zero-length array is -1, so an empty side adds nothing. Example: UBounds 2
        ' and 1 give five bytes, copied into gAddByte with UBound 4. The inputs are left unchanged
        ' even though they are passed ByRef.
        dbyte1 = UBound(PrimByte)
        dbyte2 = UBound(SecnByte)
        ReDim AddByte0(dbyte1 + dbyte2 + 1)
        For i = 0 To dbyte1
            AddByte0(i) = PrimByte(i)
        Next i
        For i = 0 To dbyte2
            AddByte0(dbyte1 + 1 + i) = SecnByte(i)
        Next i
        ReDim gAddByte(dbyte1 + dbyte2 + 1)
        Array.Copy(AddByte0, gAddByte, dbyte1 + dbyte2 + 2)
    End Sub

    Public Sub MakeTagData(ByVal strTag1 As String, ByVal strTag2 As String, ByVal strData As String)
        Dim i As Integer
        Dim dbyte As Integer
        ' The length is the Shift_JIS byte count, so a double-byte character counts as 2.
        dbyte = LenB(strData)
        If dbyte Mod 2 = 1 Then
            ' An odd length is padded to even: values starting "1.2." get a null character,
            ' anything else gets a space.
            If GetLeftString(strData, 4) = "1.2." Then
                strData = strData & vbNullChar
                dbyte = dbyte + 1
            Else
                strData = strData & Space(1)
                dbyte = dbyte + 1
            End If
        End If
        ReDim gbiData(dbyte + 7)
        ' Each tag is four hex digits, stored low pair first; "0010" gives &H10 then &H00. The
        ' "&H" string is converted as a hex literal when it is stored in the byte.
        gbiData(0) = "&H" & Mid(strTag1, 3, 2)
        gbiData(1) = "&H" & Mid(strTag1, 1, 2)
        gbiData(2) = "&H" & Mid(strTag2, 3, 2)
        gbiData(3) = "&H" & Mid(strTag2, 1, 2)
        ' The length is stored little-endian. Example: 300 gives bytes 4 to 7 = 44, 1, 0, 0.
        gbiData(7) = Int(dbyte / 256 / 256 / 256)
        gbiData(6) = Int((dbyte - gbiData(7) * 256 * 256 * 256) / 256 / 256)
        gbiData(5) = Int((dbyte - gbiData(7) * 256 * 256 * 256 - gbiData(6) * 256 * 256) / 256)
        gbiData(4) = dbyte Mod 256
        If dbyte > 0 Then
            ' The data is copied as the Shift-JIS bytes that LenB counted, so a double-byte
            ' character fills two of them.
            Dim Bin() As Byte = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(strData)
            For i = 1 To dbyte
                gbiData(7 + i) = Bin(i - 1)
            Next
        End If
    End Sub

    Public Sub MakeTagDataUS(ByVal strTag1 As String, ByVal strTag2 As String, ByVal strData As String)
        Dim i As Integer
        Dim dbyte As Integer
        dbyte = 2
        ReDim gbiData(9)
        gbiData(0) = "&H" & Mid(strTag1, 3, 2)
        gbiData(1) = "&H" & Mid(strTag1, 1, 2)
        gbiData(2) = "&H" & Mid(strTag2, 3, 2)
        gbiData(3) = "&H" & Mid(strTag2, 1, 2)
        gbiData(7) = 0
        gbiData(6) = 0
        gbiData(5) = 0
        gbiData(4) = 2
        ' The value is stored little-endian with a fixed length of 2. Example: "1000" gives byte 8
        ' = 232 and byte 9 = 3. A value outside 0 to 65535 does not fit a byte and raises an
        ' overflow.
        i = Val(strData)
        gbiData(8) = i Mod 256
        gbiData(9) = Int(Val(strData) / 256)
    End Sub

    Public Sub MakeTagDataBig(ByVal strTag1 As String, ByVal strTag2 As String, ByVal strData As String)
        Dim i As Integer
        Dim dbyte As Integer
        dbyte = LenB(strData)
        If dbyte Mod 2 = 1 Then
            strData = strData & vbNullChar
            dbyte = dbyte + 1
        End If
        ReDim gbiData(dbyte + 7)
        ' The whole header is the byte-reversal of MakeTagData's: bytes 0 to 3 are the tag bytes
        ' in the opposite order, and bytes 4 to 7 hold the length high byte first. An odd length
        ' is always padded with a null character.
        gbiData(3) = "&H" & Mid(strTag1, 3, 2)
        gbiData(2) = "&H" & Mid(strTag1, 1, 2)
        gbiData(1) = "&H" & Mid(strTag2, 3, 2)
        gbiData(0) = "&H" & Mid(strTag2, 1, 2)
        gbiData(4) = Int(dbyte / 256 / 256 / 256)
        gbiData(5) = Int((dbyte - gbiData(4) * 256 * 256 * 256) / 256 / 256)
        gbiData(6) = Int((dbyte - gbiData(4) * 256 * 256 * 256 - gbiData(5) * 256 * 256) / 256)
        gbiData(7) = dbyte Mod 256
        If dbyte > 0 Then
            ' The data is copied as the Shift-JIS bytes that LenB counted, so a double-byte
            ' character fills two of them.
            Dim Bin() As Byte = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(strData)
            For i = 1 To dbyte
                gbiData(7 + i) = Bin(i - 1)
            Next
        End If
    End Sub

    Public Sub MakeTagDataUSBig(ByVal strTag1 As String, ByVal strTag2 As String, ByVal strData As String)
        Dim i As Integer
        Dim dbyte As Integer
        dbyte = 2
        ReDim gbiData(9)
        ' Same header layout as MakeTagDataBig, with the two-byte value stored high byte first in
        ' byte 8.
        gbiData(3) = "&H" & Mid(strTag1, 3, 2)
        gbiData(2) = "&H" & Mid(strTag1, 1, 2)
        gbiData(1) = "&H" & Mid(strTag2, 3, 2)
        gbiData(0) = "&H" & Mid(strTag2, 1, 2)
        gbiData(4) = 0
        gbiData(5) = 0
        gbiData(6) = 0
        gbiData(7) = 2
        i = Val(strData)
        gbiData(9) = i Mod 256
        gbiData(8) = Int(Val(strData) / 256)
    End Sub

    Public Sub MakeTagDataUL(ByVal strTag1 As String, ByVal strTag2 As String, ByVal strData As String)
        Dim i As Integer
        ' The four-byte value is stored little-endian. Example: "70000" gives bytes 8 to 11 = 112,
        ' 17, 1, 0, since 65536+17*256+112 = 70000.
        i = Val(strData)
        ReDim gbiData(11)
        gbiData(0) = "&H" & Mid(strTag1, 3, 2)
        gbiData(1) = "&H" & Mid(strTag1, 1, 2)
        gbiData(2) = "&H" & Mid(strTag2, 3, 2)
        gbiData(3) = "&H" & Mid(strTag2, 1, 2)
        gbiData(7) = 0
        gbiData(6) = 0
        gbiData(5) = 0
        gbiData(4) = 4
        gbiData(11) = Int(i / 256 / 256 / 256)
        gbiData(10) = Int((i - gbiData(11) * 256 * 256 * 256) / 256 / 256)
        gbiData(9) = Int((i - gbiData(11) * 256 * 256 * 256 - gbiData(10) * 256 * 256) / 256)
        gbiData(8) = i Mod 256
    End Sub

    Public Sub MakeTagDataHex(ByVal strTag1 As String, ByVal strTag2 As String, ByVal strData As String)
        ReDim gbiData(9)
        gbiData(0) = "&H" & Mid(strTag1, 3, 2)
        gbiData(1) = "&H" & Mid(strTag1, 1, 2)
        gbiData(2) = "&H" & Mid(strTag2, 3, 2)
        gbiData(3) = "&H" & Mid(strTag2, 1, 2)
        gbiData(4) = 2
        gbiData(5) = 0
        gbiData(6) = 0
        gbiData(7) = 0
        ' strData is four hex digits stored low pair first: "0102" gives byte 8 = &H02 and byte 9
        ' = &H01.
        gbiData(8) = "&H" & Mid(strData, 3, 2)
        gbiData(9) = "&H" & Mid(strData, 1, 2)
    End Sub

    Public Function LenB(ByVal stTarget As String) As Integer '	byte数を得る

        ' Counts Shift_JIS bytes: one per half-width character and two per double-byte character,
        ' so "A" followed by a full-width kana counts 3. On .NET Core and later, this encoding
        ' name resolves only after CodePagesEncodingProvider has been registered.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim Bin() As Byte = enc.GetBytes(stTarget)

        LenB = Bin.Length

    End Function

End Module
