' Reads and writes INI values through the Windows ANSI profile API, and guesses a text encoding
' from raw bytes. GetCode makes passes over one array. A control-byte scan and an escape-sequence
' scan can each return early. After them, three counting passes total the bytes that fit each
' multibyte pattern, and the totals are compared at the end.
Imports System.Text

Module IniFile
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias _
        "WritePrivateProfileStringA" (ByVal lpAppName As String, _
        ByVal lpKeyName As String, ByVal lpString As String, _
        ByVal lpFileName As String) As Integer

    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias _
        "GetPrivateProfileStringA" (ByVal lpAppName As String, _
        ByVal lpKeyName As String, ByVal lpDefault As String, _
        ByVal lpReturnedString As String, _
        ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, _
            ByVal Defaults As String, ByVal Filename As String) As String
        ' Makes a 255-character buffer for the API to write into; the value and its ending null
        ' must fit, because nSize is this length.
        GetIni = Space$(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, GetIni, Len(GetIni), Filename)
        ' Cuts the buffer at the first null: for the value abc the buffer holds abc then a null,
        ' InStr returns 4, and Left keeps 3 characters.
        GetIni = Left$(GetIni, InStr(GetIni, vbNullChar) - 1)
    End Function

    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, _
            ByVal Param As String, ByVal Filename As String)
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

    ''' <summary>
    ''' Returns Nothing when nothing settles on an encoding, including empty or one-byte input,
    ''' where no counting pass runs.
    ''' </summary>
    Public Function GetCode(ByVal byts() As Byte) As System.Text.Encoding

        Dim b1 As Byte
        Dim b2 As Byte

        Dim i As Integer
        Dim sjisLen As Integer, eucLen As Integer, utf8Len As Integer
        Dim cntBinary As Integer, cntUTF16 As Integer
        Dim len As Integer = byts.Length

        cntBinary = 0
        For i = 0 To len - 1
            If byts(i) <= &H6 OrElse byts(i) = &H7F OrElse
                byts(i) = &HFF Then
                ' 0x00-0x06, 0x7F, 0xFF をバイナリとして数える
                cntBinary = cntBinary + 1
                ' A zero byte that is neither first nor last and follows a byte of 127 or less
                ' counts as UTF-16 evidence; for 41 00 42 00 only index 1 qualifies because index
                ' 3 is last, so the result is Unicode.
                If i < len - 1 AndAlso byts(i) = 0 AndAlso
                    0 < i AndAlso byts(i - 1) <= 127 Then
                    cntUTF16 = cntUTF16 + 1
                End If
            End If
        Next
        ' Any binary byte ends detection here, with Unicode if a UTF-16 zero was seen and Nothing
        ' otherwise, so later passes only see input without these byte values.
        If cntBinary > 0 Then
            If cntUTF16 > 0 Then
                Return System.Text.Encoding.Unicode
            Else
                Return Nothing
            End If
        End If

        '各種文字コードの集計
        For i = 0 To len - 2
            b1 = byts(i)
            b2 = byts(i + 1)

            If b1 = &H1B Then ' Escape

                ' An escape followed by a byte of 0x80 or more returns ASCII before any sequence
                ' is tested.
                If b2 >= &H80 Then
                    Return System.Text.Encoding.ASCII
                End If

                ' Each i < len - n guard keeps the look-ahead index inside the array; every listed
                ' escape sequence returns code page 50220.
                If i < len - 2 AndAlso b2 = Asc("$"c) AndAlso byts(i + 2) = Asc("@"c) Then
                    'ESC $ @
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                If i < len - 2 AndAlso b2 = Asc("$"c) AndAlso byts(i + 2) = Asc("B"c) Then
                    'ESC $ B
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                If i < len - 5 AndAlso b2 = Asc("&"c) AndAlso byts(i + 2) = Asc("@"c) AndAlso
                    byts(i + 3) = &H1B AndAlso byts(i + 4) = Asc("$"c) AndAlso byts(i + 5) = Asc("B"c) Then
                    'ESC & @ ESC $ B
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                If i < len - 3 AndAlso b2 = Asc("$"c) AndAlso byts(i + 2) = Asc("("c) AndAlso byts(i + 3) = Asc("D"c) Then
                    'ESC $ ( D
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                If i < len - 2 AndAlso b2 = Asc("("c) AndAlso (byts(i + 2) = Asc("B"c) OrElse byts(i + 2) = Asc("J"c)) Then
                    'ESC ( B
                    'ESC ( J
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                If i < len - 2 AndAlso b2 = Asc("("c) AndAlso byts(i + 2) = Asc("I"c) Then
                    'ESC ( I
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

            End If

        Next

        sjisLen = 0
        For i = 0 To len - 2
            b1 = byts(i)
            b2 = byts(i + 1)

            If ((&H81 <= b1 AndAlso b1 <= &H9F) OrElse (&HE0 <= b1 AndAlso b1 <= &HFC)) AndAlso
                ((&H40 <= b2 AndAlso b2 <= &H7E) OrElse (&H80 <= b2 AndAlso b2 <= &HFC)) Then
                ' Range(SJIS) 81-9F,E0-FC 40-7E,80-FC

                sjisLen = sjisLen + 2
                ' Changing the For variable skips the trail byte, so Next moves past the pair and
                ' a trail byte is never read as a lead byte.
                i = i + 1

            End If
        Next

        eucLen = 0
        For i = 0 To len - 2
            b1 = byts(i)
            b2 = byts(i + 1)

            If (&HA1 <= b1 AndAlso b1 <= &HFE AndAlso &HA1 <= b2 AndAlso b2 <= &HFE) OrElse
                        (b1 = &H8E AndAlso &HA1 <= b2 AndAlso b2 <= &HDF) Then
                ' Range(EUC) A1-FE A1-FE(Kanji)
                '            8E    A1-DF(Half-Katakana)

                eucLen = eucLen + 2
                i = i + 1

            ElseIf i < len - 2 AndAlso b1 = &H8F AndAlso &HA1 <= b2 AndAlso b2 <= &HFE AndAlso
                    &HA1 <= byts(i + 2) AndAlso byts(i + 2) <= &HFE Then
                ' Range(3-Bytes) 8F   A1-FE A1-FE(Kanji(JIS X0212))

                eucLen = eucLen + 3
                ' The three-byte form that starts with 0x8F is tried only when the two-byte test
                ' fails, and it skips both following bytes.
                i = i + 2
            End If
        Next

        utf8Len = 0
        For i = 0 To len - 2
            b1 = byts(i)
            b2 = byts(i + 1)

            ' Only two-byte and three-byte sequences are counted; four-byte forms add nothing to
            ' utf8Len.
            If &HC0 <= b1 AndAlso b1 <= &HDF AndAlso &H80 <= b2 AndAlso b2 <= &HBF Then
                ' U+00080-U+0007FF
                '   110x xxxx 10xx xxxx

                utf8Len = utf8Len + 2
                i = i + 1

            ElseIf i < len - 2 AndAlso &HE0 <= b1 AndAlso b1 <= &HEF AndAlso
                                    &H80 <= b2 AndAlso b2 <= &HBF AndAlso
                                    &H80 <= byts(i + 2) AndAlso byts(i + 2) <= &HBF Then
                ' U+00800-U+00FFFF
                '   1110 xxxx 10xx xxxx 10xx xxxx

                utf8Len = utf8Len + 3
                i = i + 2
            End If
        Next
        ' The winner must be strictly larger than both other counts, and any tie for the top
        ' returns Nothing; plain ASCII gives all zeros, and sjisLen 4, eucLen 4, utf8Len 2 also
        ' match no branch.
        If eucLen > sjisLen AndAlso eucLen > utf8Len Then
            Return System.Text.Encoding.GetEncoding(51932)
        ElseIf sjisLen > eucLen AndAlso sjisLen > utf8Len Then
            Return System.Text.Encoding.GetEncoding(932)
        ElseIf utf8Len > eucLen AndAlso utf8Len > sjisLen Then
            Return System.Text.Encoding.UTF8
        Else
            Return Nothing
        End If

    End Function
End Module
