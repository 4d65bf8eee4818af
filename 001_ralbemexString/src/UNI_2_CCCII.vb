' Rewrites text lines so that each run of characters whose UTF-8 form is longer than one byte is
' replaced by bytes looked up in a table and framed by a start and an end marker, while other
' characters pass through. convert must receive the table text in marc_type: it fills
' CCCII_hashTable through get_para_hashtable, then walks each line keeping a plain-text buffer and
' a pending run, and gives each finished run to byte_2_cccii. byte_2_cccii builds a hex key from a
' character's UTF-8 bytes, and HexToByte turns the mapped hex value back into bytes. The ByRef
' count totals characters that had no table entry.
Imports System.Text
Imports System.Text.Encoding

Public Class UNI_2_CCCII

    ''' <summary>
    ''' Written before each converted run; the table output sits between this marker and cccii_end.
    ''' </summary>
    Private cccii_start As Char() = {Chr(27), "{"c, "d"c, "o"c, "l"c, "l"c, "a"c, "r"c, "}"c, "1"c}
    Private cccii_end As Char() = {Chr(27), "("c, "B"c}

    ''' <summary>
    ''' Shared by convert and byte_2_cccii; get_para_hashtable only adds to it and never clears it,
    ''' so keys loaded by an earlier call stay.
    ''' </summary>
    Private CCCII_hashTable As New Dictionary(Of String, String)
    Private ascii As Encoding = System.Text.Encoding.ASCII '新增ASCII
    Dim utf8 As Encoding = System.Text.Encoding.UTF8 '新增UTF8

    Public Function convert(ByVal marc_record As String(), ByVal marc_type As String, ByRef count As Integer) As String()
        Dim marc_line As String
        Dim marcd_code_array As String()
        Dim cccii_marc As New StringBuilder(CInt(marc_record.ToString.Length / 1000 * 1.5))
        CCCII_hashTable = get_para_hashtable(marc_type)

        Dim temp_utf8 As String = ""
        Dim cccii_field As String = ""
        Dim cccii_str As String = ""

        Dim output_field As String = ""
        Dim output_str As String = ""
        Dim byte16_code As Byte() = Nothing
        Dim byte8_code As Byte() = Nothing
        Dim start_code As Boolean = False

        ' Per line, output_str holds pending plain text, cccii_field the pending multi-byte run,
        ' and start_code says which is open; output_field gathers finished pieces. For "ab", two
        ' multi-byte characters, then "c", the line becomes "ab", cccii_start, the converted pair,
        ' cccii_end, "c".
        For Each line As String In marc_record
            If Not line.Trim = "" Then

                Dim tempint As Integer
                For j As Integer = 0 To line.Length - 1
                    temp_utf8 = line.Substring(j, 1)
                    byte8_code = ascii.GetBytes(temp_utf8)
                    byte16_code = utf8.GetBytes(temp_utf8)
                    tempint = byte8_code(0)


                    ' A character whose UTF-8 form is one byte takes this branch; any longer form
                    ' opens or extends a run below.
                    If byte16_code.Length = 1 Then
                        If tempint > 128 Then
                            If start_code = True Then
                                cccii_field = cccii_field + temp_utf8
                            Else
                                output_field += output_str
                                cccii_field = temp_utf8
                                output_str = ""
                            End If
                            start_code = True
                        Else
                            If start_code = True Then
                                ' A plain character closes the open run: the run is converted and
                                ' framed, and this character starts a fresh plain buffer.
                                output_field = output_field + New String(cccii_start) + byte_2_cccii(cccii_field, count) + New String(cccii_end)
                                output_str = temp_utf8
                                cccii_field = ""
                            Else
                                output_str = output_str + temp_utf8
                            End If
                            start_code = False
                        End If
                    Else
                        If start_code = True Then
                            cccii_field = cccii_field + temp_utf8
                        Else
                            ' Starting a run flushes the pending plain text first, which keeps the
                            ' output in input order.
                            output_field = output_field + output_str
                            cccii_field = temp_utf8
                            output_str = ""
                        End If
                        start_code = True
                    End If
                Next
                ' A run still open at the end of the line is framed here, so a run never spans two
                ' lines.
                If Not cccii_field = "" Then
                    output_field = output_field + New String(cccii_start) + byte_2_cccii(cccii_field, count) + New String(cccii_end)
                    cccii_field = ""
                End If
                If Not output_str = "" Then
                    output_field += output_str
                    output_str = ""
                End If
                ' Reset so the next line starts in plain mode.
                start_code = False
                cccii_marc.Append(output_field.ToString + vbLf)
                output_field = ""
            Else
                ' Blank or whitespace-only lines are copied without conversion.
                cccii_marc.Append(line.ToString + vbLf)
            End If
        Next

        ' Each appended line ends in vbLf, so the split gives one more element than marc_record
        ' had, the last one empty.
        marcd_code_array = cccii_marc.ToString.Split(New Char() {vbLf})

        Return marcd_code_array

    End Function

    ''' <summary>
    ''' Characters with no table entry are left out of the result and each adds 1 to count, which is
    ''' never reset here and so keeps growing across calls that pass the same variable.
    ''' </summary>
    Public Function byte_2_cccii(ByVal line As String, ByRef count As Integer) As String
        Dim line_str As String = ""
        Dim line_hash As String = ""
        Dim char_temp As String = ""
        Dim char_big As String = ""
        Dim char_ascii As String = ""
        Dim char_8 As Byte() = Nothing
        Dim char_16 As Byte() = Nothing

        For Each char_temp In line
            char_16 = utf8.GetBytes(char_temp)
            char_ascii = ""
            ' Hex writes each byte in uppercase without padding; every byte of a multi-byte UTF-8
            ' character is 80 or above and gives two digits, so bytes E4 B8 AD make the key
            ' "E4B8AD". Table keys must have this exact form.
            For i As Integer = 0 To char_16.Length - 1
                char_ascii = char_ascii + Hex(char_16(i))
            Next
            If CCCII_hashTable.ContainsKey(char_ascii) Then
                line_hash = CCCII_hashTable(char_ascii)

                ' The mapped value is read two hex digits at a time, each pair becoming one byte
                ' and then one character through ASCII, so an odd-length value makes Substring
                ' throw on the last pair.
                For j As Integer = 0 To line_hash.Length - 1 Step 2
                    char_big = line_hash.Substring(j, 2)
                    char_8 = HexToByte(char_big)
                    line_str = line_str + ascii.GetString(char_8)
                Next
            Else
                line_hash = ""
                count += 1
            End If
        Next
        ' Every "$" produced by the mapping is replaced by the literal text "{dollar}" before the
        ' run is framed.
        line_str = line_str.Replace("$", "{dollar}")

        Return line_str

    End Function

    ''' <summary>
    ''' Only the text before the first "=" is read; "#" separates entries written "key;value", and
    ''' anything after a second ";" is ignored. For "K1;V1#K2;V2=X", K1 maps to V1 and K2 to V2.
    ''' Entries without ";" are skipped.
    ''' </summary>
    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)

        Dim para_array1 As String() = para.Split(New Char() {"="c})
        para = para_array1(0).Replace("#", vbCrLf)

        ' Turning "#" into CRLF and splitting on CR leaves a leading LF on every entry after the
        ' first, which the Replace calls below strip.
        Dim marc_para_lines As String() = para.Split(New Char() {vbCr})
        Dim table_pair As String()
        Dim i As Integer = 0
        Dim tmp As String = ""

        For Each table_line In marc_para_lines
            If Not table_line.Trim = "" Then
                table_pair = table_line.Split(New Char() {";"c})
                If table_pair.Length > 1 Then
                    table_pair(0) = table_pair(0).Replace(vbCr, "").Replace(vbLf, "")
                    table_pair(1) = table_pair(1).Replace(vbCr, "").Replace(vbLf, "")
                    tmp = table_pair(0)
                    ' A key already present, from this call or an earlier one, keeps its first
                    ' value.
                    If CCCII_hashTable.ContainsKey(tmp) Then
                    Else
                        CCCII_hashTable.Add(tmp, table_pair(1))
                    End If
                End If
            End If
        Next
        Return CCCII_hashTable
    End Function
    Public Function HexToByte(ByVal strHex As String) As Byte()
        Dim I As Integer, bytes() As Byte
        ' -Int(-x) rounds up, so the array holds ceiling(length / 2) bytes: a two-digit string
        ' gives one byte, a three-digit one gives two, the last from a single digit.
        ReDim bytes(CInt(-Int(-Len(strHex) / 2) - 1))

        For I = 0 To UBound(bytes)
            ' "&H" plus the pair makes CByte parse it as hexadecimal; non-hex text makes the
            ' conversion throw.
            bytes(I) = CByte("&H" & Mid(strHex, I * 2 + 1, 2))
        Next

        Return bytes

    End Function

End Class
