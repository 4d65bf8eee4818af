' Converts three-character codes enclosed between escape sequences in record lines into Unicode
' text, using a lookup table parsed from a parameter string. convert first fills the shared
' dictionary through get_para_hashtable. For each line it then cuts out the coded segments, turns
' each group of three characters into a hex key, and decodes the hex value found for that key as
' UTF-8 through HexToByte. Lines with unknown codes are counted and collected in err_str, and
' lines without an end sequence are passed through with a trailing LF.
Imports System.Text


Public Class CCCII_2_UNI_file
    ''' <summary>
    ''' Escape sequence that opens a coded segment; each occurrence becomes a line break so the line
    ''' can be split into segments.
    ''' </summary>
    Dim cccii_start As Char() = {ChrW(&H1B), ChrW(&H24), ChrW(&H31)}
    Dim cccii_end As Char() = {ChrW(&H1B), ChrW(&H28), ChrW(&H42)}
    ''' <summary>
    ''' Shared by get_para_hashtable and convert, and never cleared, so entries persist across
    ''' calls.
    ''' </summary>
    Dim CCCII_hashTable As New Dictionary(Of String, String)


    Public Function convert(ByVal marc_record() As String, ByVal marc_type As String, ByRef count As Integer, ByRef err_str As String) As String
        Dim SBC As New StringBuilder(CInt((marc_record.ToString.Length / 1000) * 20))
        CCCII_hashTable = get_para_hashtable(marc_type)
        Dim tmp() As String = Nothing
        Dim word As String = ""
        Dim before As String = ""
        Dim left_part As String = ""
        Dim CCCII As String = ""
        Dim ori_line As String = ""
        Dim err_flag As String = ""

        Dim tmp_before As String = ""
        Dim Source_Encoding As Encoding = Encoding.ASCII
        Dim Destination_Encoding As Encoding = Encoding.UTF8
        Dim utf8str As String
        Dim Destination_Data() As Byte = Nothing
        Dim CCCII_hex() As Byte = Nothing

        For Each SS As String In marc_record
            err_flag = ""
            If SS.IndexOf(cccii_end) <> -1 Then '找到 EDT1BEDT28EDT42
                ori_line = SS
                SS = SS.Replace(cccii_start, vbCrLf)
                tmp = SS.Split(vbCrLf)

                For Each STR As String In tmp
                    word = STR

                    If word.IndexOf(cccii_end) <> -1 Then '找到 EDT1BEDT28EDT42
                        word = word.ToString
                        word = word.Replace(vbCr, "").Replace(vbLf, "")
                        ' before keeps the plain text after the end sequence, and word keeps only
                        ' the coded characters, with "{dollar}" turned back into "$".
                        before = word.Substring(word.IndexOf(cccii_end))


                        word = word.Substring(0, word.IndexOf(cccii_end))
                        word = word.Replace("{dollar}", "$")
                        before = before.Replace(cccii_end, "")

                        For i As Integer = 0 To word.Length - 1
                            CCCII_hex = Source_Encoding.GetBytes(word.Substring(i, 1))
                            For t As Integer = 0 To CCCII_hex.Length - 1
                                CCCII += Hex(CCCII_hex(t))
                            Next

                            ' Every third character completes a key: "!0D" gives ASCII bytes 21,
                            ' 30 and 44, so the key is "213044". Hex does not zero-pad, so bytes
                            ' below 10 hex give shorter keys.
                            If (i + 1) Mod 3 = 0 Then
                                If (CCCII_hashTable.ContainsKey(CCCII)) Then
                                    tmp_before = CCCII_hashTable(CCCII)
                                    Destination_Data = HexToByte(tmp_before)
                                    utf8str = Destination_Encoding.GetString(Destination_Data)
                                    left_part += utf8str
                                Else
                                    left_part += ""
                                    err_flag = "x"
                                    count += 1
                                End If
                                CCCII = ""
                            End If
                        Next

                        ' A line with no start sequence splits into one piece, and if a code in it
                        ' is unknown the whole line is copied unchanged.
                        If tmp.Length = 1 AndAlso Not (err_flag = "") Then
                            SBC.Append(SS)
                        Else
                            SBC.Append(left_part + before)
                        End If
                        left_part = ""
                        CCCII = ""
                    Else
                        ' Text before the first start sequence has no end sequence and is copied
                        ' as it is.
                        SBC.Append(word.ToString)
                    End If
                Next
                If Not (err_flag = "") Then
                    err_str &= ori_line & vbCrLf


                End If
                If marc_record.Length > 0 Then SBC.Append(vbLf)

            Else
                SBC.Append(SS.ToString & vbLf)
            End If
        Next
        Return SBC.ToString()


    End Function


    Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)
        ' Only text before the first "=" is used; entries are separated by "#" and written as
        ' key;value, and entries without ";" are skipped.
        Dim arr_tmp() As String = para.Split("=")
        para = arr_tmp(0).Replace("#", vbCrLf)
        Dim arr() As String = para.Split(vbCrLf)

        Dim kv_pair() As String = Nothing
        Dim cnt As Integer = 0
        Dim tmp_val As String = ""

        For Each SS As String In arr
            If Not SS.Trim = "" Then
                kv_pair = SS.Split(";")
                If kv_pair.Length > 1 Then
                    kv_pair(0) = kv_pair(0).Replace(vbCr, "").Replace(vbLf, "")
                    kv_pair(1) = kv_pair(1).Replace(vbCr, "").Replace(vbLf, "")
                    tmp_val = kv_pair(0)
                    ' The first value seen for a key wins, and later duplicates are ignored.
                    If CCCII_hashTable.ContainsKey(tmp_val) Then
                    Else
                        CCCII_hashTable.Add(tmp_val, kv_pair(1))
                    End If

                End If
            End If


        Next
        Return CCCII_hashTable


    End Function

    Public Function HexToByte(ByVal strHex As String) As Byte()
        Dim I As Integer
        Dim HexBound As Integer
        Dim HexByte() As Byte
        ' -Int(-x) rounds up, so the bound is ceil(len/2)-1: "E4B880" gives bound 2 and three
        ' bytes. An odd length leaves a one-digit final byte, and empty input gives an empty
        ' array.
        HexBound = CInt(-Int(-CDbl(Len(strHex)) / 2) - 1) 'How many bytes
        ReDim HexByte(HexBound) 'Set the size of hexbyte
        For I = 0 To HexBound 'Convert every byte
            HexByte(I) = CByte("&H" & CStr(Mid(strHex, I * 2 + 1, 2)))
        Next I
        Return HexByte 'Return Hex Value
    End Function


End Class
