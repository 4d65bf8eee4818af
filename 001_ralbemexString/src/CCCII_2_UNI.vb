' Replaces escape-delimited runs inside text lines with UTF-8 text, looking up each
' three-character group of a run in a table parsed from a configuration string. convert first
' loads the table through get_para_hashtable. It then cuts each run out of a line, builds a hex
' key from every three characters and decodes the mapped hex value with HexToByte. CCCII_hashTable
' is shared by both methods and is never cleared, so entries from earlier calls remain and the
' first value seen for a key wins.
Imports System.Text

Public Class CCCII_2_UNI

    ''' <summary>
    ''' A run opens with ESC followed by the text shown; convert turns each occurrence into a line
    ''' break so a line can be split at run starts.
    ''' </summary>
    Private cccii_start() As Char = Chr(27) & "{dollar}1"
    ''' <summary>
    ''' Ends a run: text before it in a piece is decoded, and text after it is copied unchanged with
    ''' any further markers removed.
    ''' </summary>
    Private cccii_end() As Char = Chr(27) & "(B"
    Private CCCII_hashTable As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' count is passed by reference and only increased, once per unmapped group, so it keeps a
    ''' running total across calls. Each input line ends with LF in the builder, so the returned
    ''' array has an empty last element, and an empty input gives a single empty string.
    ''' </summary>
    Public Function convert(ByVal marc_record() As String, ByVal marc_type As String, ByRef count As Integer) As String()
        '得到转换后的_type_name是一个hashtable集合
        Dim str_builder As New StringBuilder(CInt(marc_record.ToString.Length / 1000 * 1.5))
        CCCII_hashTable = get_para_hashtable(marc_type)
        Dim marc_line() As String = Nothing
        Dim marc_str_line As String = ""
        Dim temp_line As String = ""
        Dim converted_str As String = ""
        Dim f_1 As Integer
        Dim char_bytes As Byte()
        Dim newunicode As String = ""
        Dim newhexcode As String = ""
        Dim ed1 As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim ed2 As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim ret3 As Byte() = Nothing
        For Each marc_str_line In marc_record '对每一行行的循环,得到一行

            If marc_str_line.IndexOf(cccii_end) <> -1 Then '首先判断是否存在CCCII编码

                ' After this replace, splitting on CR leaves every piece after the first starting
                ' with LF; a piece copied unchanged keeps that LF, which becomes a line break in
                ' the result.
                marc_str_line = marc_str_line.Replace(cccii_start, vbCrLf)
                marc_line = marc_str_line.Split(vbCr)

                For Each marc_str_line_data As String In marc_line   '对每一行内容的循环

                    If marc_str_line_data.IndexOf(cccii_end) <> -1 Then

                        marc_str_line_data = marc_str_line_data.ToString
                        marc_str_line_data = marc_str_line_data.Replace(vbCr, "").Replace(vbLf, "")
                        ' Only the first end marker splits the piece: for 'ABC', end marker,
                        ' 'xyz', the run is 'ABC' and 'xyz' is appended after the decoded text.
                        temp_line = marc_str_line_data.Substring(marc_str_line_data.IndexOf(cccii_end))
                        marc_str_line_data = marc_str_line_data.Substring(0, marc_str_line_data.IndexOf(cccii_end))
                        marc_str_line_data = marc_str_line_data.Replace("{dollar}", "$")
                        temp_line = temp_line.Replace(cccii_end, "")

                        For f_1 = 0 To marc_str_line_data.Length - 1

                            ' ASCII encoding turns a character outside ASCII into '?'. Hex writes
                            ' a byte without padding, so '!', '0' and 'A' give the key '213041',
                            ' while a byte below 16 adds a single digit.
                            char_bytes = ed1.GetBytes(marc_str_line_data.Substring(f_1, 1))
                            For j As Integer = 0 To char_bytes.Length - 1
                                newunicode += Hex(char_bytes(j))
                            Next
                            ' A trailing group of one or two characters never reaches the lookup
                            ' and is discarded when newunicode is reset after the loop.
                            If ((f_1 + 1) Mod 3) = 0 Then
                                If CCCII_hashTable.ContainsKey(newunicode) Then

                                    newhexcode = CCCII_hashTable(newunicode)

                                    ret3 = HexToByte(newhexcode)
                                    converted_str += ed2.GetString(ret3)

                                Else

                                    ' An unmapped group adds no text and is only counted.
                                    converted_str += ""
                                    count += 1

                                End If

                                newunicode = ""
                            End If

                        Next
                        str_builder.Append(converted_str + temp_line)
                        converted_str = ""
                        newunicode = ""

                    Else

                        str_builder.Append(marc_str_line_data.ToString())

                    End If

                Next
                ' Always true inside the loop, so a line that held a run also ends with LF.
                If marc_record.Length > 0 Then
                    str_builder.Append(vbLf)
                End If

            Else

                str_builder.Append(marc_str_line.ToString() & vbLf)

            End If

        Next

        Dim str2() As String = str_builder.ToString().Split(vbLf)

        Return str2

    End Function
    '得到参数配置的HashTable tag,tag_value,'title_name' is string 
    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)

        ' Only the text before the first '=' is read. '#' separates entries of the form
        ' 'key;value', where the key is a hex key as built in convert and the value is hex UTF-8
        ' bytes; blank items and items without ';' are skipped.
        Dim temp_para() As String = para.Split("=")
        para = temp_para(0).Replace("#", vbCrLf)

        ' Because '#' became CRLF, every later item starts with LF, which is removed from both
        ' parts below.
        Dim para_item() As String = para.Split(vbCr)
        Dim i As Integer = 0
        Dim str1 As String = ""

        For Each itm As String In para_item

            If itm.Trim() <> "" Then
                Dim para_list() As String = itm.Split(";")

                If para_list.Length > 1 Then

                    para_list(0) = para_list(0).Replace(vbCr, "").Replace(vbLf, "")
                    para_list(1) = para_list(1).Replace(vbCr, "").Replace(vbLf, "")
                    str1 = para_list(0)

                    If CCCII_hashTable.ContainsKey(str1) Then
                    Else

                        CCCII_hashTable.Add(str1, para_list(1))

                    End If

                End If
            End If
        Next

        Return CCCII_hashTable

    End Function
    '用VB自己的函数进行Hex2Byte的转换
    Function HexToByte(ByVal strHex As String) As Byte()
        ' -Int(-n/2) rounds n/2 up, so six hex digits give three bytes and five digits also give
        ' three, the last read from the single digit that Mid returns at the end.
        Dim vReturn(-Int(-Len(strHex) / 2) - 1) As Byte
        For i As Integer = 0 To UBound(vReturn)
            vReturn(i) = CByte("&H" & Mid(strHex, i * 2 + 1, 2))
        Next
        HexToByte = vReturn
    End Function

End Class
