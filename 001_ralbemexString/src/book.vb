' Turns text records, each following an '=LDR ' marker and made of tagged lines with '$'-separated
' subfields, into tab-separated rows under a heading row. Each column is one tag-and-subfield pair
' listed in a configuration string. get_para_hashtable runs first and fills the instance
' dictionaries that both converters read: column keys, positions, headings and per-key flags. Each
' converter gathers a record's configured subfields into a slot array, while lines whose tag is
' flagged R are held back and each becomes its own row built on the record's other fields.
' marc2book2 also writes one row for a record with no held lines, while marc2book writes rows only
' for held lines.
Imports System
Imports System.Text

''' <summary>
''' Instance state is filled by get_para_hashtable, which clears it first, so each call lists
''' by its own configuration.
''' </summary>
Public Class book

    ''' <summary>
    ''' Maps every configured key (tag id plus subfield code, e.g. '245a') to itself and serves as
    ''' the set of keys that fill columns.
    ''' </summary>
    Private tag_hashTable As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Column index per key, stored as text and converted back to an integer wherever it indexes a
    ''' slot array.
    ''' </summary>
    Private seq_hashTable As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Heading per key, used for the first output row.
    ''' </summary>
    Private title_hashTable As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Flag per key (F keeps the first value of a repeat, S joins repeats with a tab); for an R
    ''' flag it also maps the bare tag id to itself, which marks whole lines of that tag to be held.
    ''' </summary>
    Private repair_hashTable As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Keys in config order, which sets the order of the heading row.
    ''' </summary>
    Private title_array As ArrayList = New ArrayList()
    '定义一个字符串数组,长度为String_LENGTH+总共需要分隔的“,”的个数
    Private null_array As String = ""

    ''' <summary>
    ''' Every key in title_array is looked up in title_hashTable, so each config line with a
    ''' subfield code needs a heading part or the heading row throws.
    ''' </summary>
    Public Function marc2book2(ByVal marc_str As String, ByVal marc_type As String) As String
        '得到转换后的_type_name是一个hashtable集合
        Dim str_builder As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))

        ' With empty entries removed, each record is the text after one marker; any text before
        ' the first marker also counts as a record.
        Dim delim1() As String = New String() {"=LDR "}
        Dim record_array() As String
        Dim tag_value As String
        tag_value = ""
        Dim full_title As String = ""
        tag_hashTable = get_para_hashtable(marc_type)

        Dim j As Integer = 0

        For j = 0 To title_array.Count - 1
            full_title += IIf(full_title = "", title_hashTable(title_array(j).ToString), vbTab & title_hashTable(title_array(j).ToString))
        Next

        str_builder.Append(full_title + vbCrLf)

        '通过对marc的拆分得到marc_rec数组，根据rec数组得到相应所有的TAG
        record_array = marc_str.Split(delim1, StringSplitOptions.RemoveEmptyEntries)

        For Each rec_line As String In record_array '对每笔工作单的循环
            ''''''''''''''''''管理数组清零

            Dim tag_array As String()
            Dim tag As String
            Dim data As String
            Dim tag_id As String
            Dim seq As String
            Dim indicator As String

            tag_id = ""
            tag = ""
            seq = ""
            data = ""
            indicator = ""
            Dim flag_tag As String = ""
            ' null_array has one comma per column, so this gives one more empty slot than there
            ' are columns, and the last slot stays empty. str_array is the same array, so the
            ' first pass fills tag_str_array itself.
            Dim tag_str_array() As String = null_array.Split(",")
            Dim str_array() As String = tag_str_array
            Dim null_list As New ArrayList
            tag_array = rec_line.Split(vbLf)

            For Each tag_line As String In tag_array '单行循环
                tag_line = tag_line.Replace(vbCr, "")
                ' For '=245  10$aTitle$bPart' the tag id is '245' (positions 1 to 3) and the value
                ' '$aTitle$bPart' starts at position 8.
                If tag_line.Length > 8 Then
                    tag_id = tag_line.Substring(1, 3)
                    tag_value = tag_line.Substring(8)
                    ' A tag registered with R is held whole in null_list instead of being parsed
                    ' here; it is parsed below under its own tag.
                    If repair_hashTable.ContainsKey(tag_id) Then
                        ' For such a tag the stored value is the tag id itself, and comparing it
                        ' with True converts it to Boolean; a numeric id such as '700' converts to
                        ' True.
                        If repair_hashTable(tag_id) = True Then
                            null_list.Add(tag_line)
                        End If
                    Else
                        ' The piece before the first '$' is empty here and fails the Trim test; in
                        ' each later piece the first character is the subfield code and the rest
                        ' is its data.
                        Dim tag_array1() As String = tag_value.Split("$")
                        For Each val As String In tag_array1  '每个$Char循环
                            If (val.Trim()) <> "" Then
                                seq = val.Substring(0, 1)
                                tag = tag_id & seq
                                If tag_hashTable.ContainsKey(tag) = True Then
                                    data = val.Substring(1)
                                    data = data.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                                    ' Repeats of a key in one record: with no flag, '$aFoo$aBar'
                                    ' gives 'Foo Bar'; S gives 'Foo', a tab, then 'Bar'; F or any
                                    ' other flag keeps 'Foo'.
                                    If str_array(seq_hashTable(tag)) = "" Then
                                        str_array(seq_hashTable(tag)) = data
                                    Else
                                        If repair_hashTable.ContainsKey(tag) Then
                                            If repair_hashTable(tag) = "F" Then
                                            ElseIf repair_hashTable(tag) = "S" Then
                                                str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & vbTab & data
                                            End If
                                        Else
                                            str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & " " & data
                                        End If
                                    End If
                                    ' Console trace only; it does not change the output.
                                    Console.WriteLine("tag = {0};data = {1}=== {2};", tag, val, data)
                                End If
                            End If
                        Next
                    End If
                End If
            Next

            If null_list.Count <> 0 Then '重复项业务

                ' The copy is taken from tag_str_array after the first pass has filled it, so each
                ' held row carries the record's other fields plus this line's subfields, and held
                ' lines never mix.
                For n As Integer = 0 To null_list.Count - 1
                    '用新的Array来承载新的值，递归遍历str_array
                    str_array = tag_str_array.ToArray
                    ' Each held line is read under its own tag.
                    flag_tag = null_list(n).Substring(1, 3)
                    ' The whole line is split, so the first piece holds the tag and indicators;
                    ' its leading '=' forms a key such as '700=' that matches only if configured.
                    Dim doub_array() As String = null_list(n).Split("$"c)
                    Dim data_line_double As String = ""
                    For Each val As String In doub_array
                        If (val.Trim()) <> "" Then
                            seq = val.Substring(0, 1)
                            tag = flag_tag + seq
                            If tag_hashTable.ContainsKey(tag) = True Then
                                data = val.Substring(1)
                                If str_array(seq_hashTable(tag)) = "" Then
                                    str_array(seq_hashTable(tag)) = data
                                Else
                                    If repair_hashTable.ContainsKey(tag) Then
                                        If repair_hashTable(tag) = "F" Then
                                        ElseIf repair_hashTable(tag) = "S" Then
                                            str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & vbTab & data
                                        End If
                                    Else
                                        str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & " " & data
                                    End If
                                End If
                                Console.WriteLine("tag = {0};data = {1}=== {2};", tag, val, data)
                            End If
                        End If
                    Next
                    ' Joining by index keeps empty columns in place; once a column exists there
                    ' are at least two slots, so the row holds a tab and is never skipped as
                    ' empty.
                    For i As Integer = 0 To str_array.Count - 1
                        data_line_double += IIf(i = 0, str_array(i).ToString, vbTab & str_array(i).ToString)
                    Next
                    If data_line_double <> "" Then
                        str_builder.Append(data_line_double & vbCrLf)
                    End If
                Next

            Else

                Dim data_line As String = ""

                ' A record with no held lines gives exactly one row, even when nothing matched.
                For i As Integer = 0 To str_array.Count - 1
                    data_line += IIf(i = 0, str_array(i).ToString, vbTab & str_array(i).ToString)
                Next
                If data_line <> "" Then
                    str_builder.Append(data_line & vbCrLf)
                End If
            End If


        Next

        Return str_builder.ToString

    End Function
    '保持之前的函数来工作
    Public Function marc2book(ByVal marc_str As String, ByVal marc_type As String) As String
        '得到转换后的_type_name是一个hashtable集合
        Dim str_builder As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))

        ' Same parsing as marc2book2; it differs in producing rows only from held lines and in how
        ' slots are joined.
        Dim delim1() As String = New String() {"=LDR "}
        Dim record_array() As String
        Dim tag_value As String
        tag_value = ""
        Dim full_title As String = ""
        tag_hashTable = get_para_hashtable(marc_type)

        Dim j As Integer = 0

        For j = 0 To title_array.Count - 1
            full_title += IIf(full_title = "", title_hashTable(title_array(j).ToString), vbTab & title_hashTable(title_array(j).ToString))
        Next

        str_builder.Append(full_title + vbCrLf)

        '通过对marc的拆分得到marc_rec数组，根据rec数组得到相应所有的TAG
        record_array = marc_str.Split(delim1, StringSplitOptions.RemoveEmptyEntries)

        ' Rows come only from held R lines: a record without one adds nothing. The CR of a CRLF
        ' is dropped from each line before parsing.
        For Each rec_line As String In record_array '对每笔工作单的循环
            Dim tag_array As String()
            Dim tag As String
            Dim data As String
            Dim tag_id As String
            Dim seq As String
            Dim indicator As String

            tag_id = ""
            tag = ""
            seq = ""
            data = ""
            indicator = ""
            Dim flag_tag As String = ""
            Dim tag_str_array() As String = null_array.Split(",")
            Dim str_array() As String = tag_str_array
            Dim null_list As New ArrayList
            tag_array = rec_line.Split(vbLf)

            For Each tag_line As String In tag_array '单行循环
                tag_line = tag_line.Replace(vbCr, "")
                If tag_line.Length > 8 Then
                    tag_id = tag_line.Substring(1, 3)
                    tag_value = tag_line.Substring(8)
                    If repair_hashTable.ContainsKey(tag_id) Then
                        If repair_hashTable(tag_id) = True Then
                            null_list.Add(tag_line)
                        End If
                    Else
                        Dim tag_array1() As String = tag_value.Split("$")
                        For Each val As String In tag_array1  '每个$Char循环
                            If (val.Trim()) <> "" Then
                                seq = val.Substring(0, 1)
                                tag = tag_id & seq
                                If tag_hashTable.ContainsKey(tag) = True Then
                                    data = val.Substring(1)
                                    data = data.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                                    If str_array(seq_hashTable(tag)) = "" Then
                                        str_array(seq_hashTable(tag)) = data
                                    Else
                                        If repair_hashTable.ContainsKey(tag) Then
                                            If repair_hashTable(tag) = "F" Then
                                            ElseIf repair_hashTable(tag) = "S" Then
                                                str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & vbTab & data
                                            End If
                                        Else
                                            str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & " " & data
                                        End If
                                    End If
                                    Console.WriteLine("tag = {0};data = {1}=== {2};", tag, val, data)
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            '每行末尾的循环，得到一个想要的字符
            For i As Integer = 0 To null_list.Count - 1
                '用新的Array来承载新的值，递归遍历str_array
                str_array = tag_str_array.ToArray
                ' The tag is read from the held line itself, so its subfields match that tag's
                ' keys rather than the last tag_id seen.
                flag_tag = null_list(i).Substring(1, 3)
                Dim doub_array() As String = null_list(i).Split("$"c)
                Dim data_line_double As String = ""
                For Each val As String In doub_array
                    If (val.Trim()) <> "" Then
                        seq = val.Substring(0, 1)
                        tag = flag_tag + seq
                        If tag_hashTable.ContainsKey(tag) = True Then
                            data = val.Substring(1)
                            If str_array(seq_hashTable(tag)) = "" Then
                                str_array(seq_hashTable(tag)) = data
                            Else
                                If repair_hashTable.ContainsKey(tag) Then
                                    If repair_hashTable(tag) = "F" Then
                                    ElseIf repair_hashTable(tag) = "S" Then
                                        str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & vbTab & data
                                    End If
                                Else
                                    str_array(seq_hashTable(tag)) = str_array(seq_hashTable(tag)) & " " & data
                                End If
                            End If
                            Console.WriteLine("tag = {0};data = {1}=== {2};", tag, val, data)
                        End If
                    End If
                Next
                ' Leading empty slots are dropped instead of kept: slots '', 'X', '' give 'X' and
                ' a tab, where marc2book2 gives a tab, 'X' and a tab, so columns shift left.
                For Each rpt As String In str_array
                    If data_line_double = "" Then
                        data_line_double = rpt
                    Else
                        data_line_double += vbTab & rpt
                    End If
                Next
                ' With this join, a row is skipped only when every slot is empty.
                If data_line_double <> "" Then
                    str_builder.Append(data_line_double & vbCrLf)
                End If
            Next


        Next

        Return str_builder.ToString

    End Function

    '得到参数配置的HashTable tag,tag_value,'title_name' is string 
    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)

        ' Lines are separated by '!!#=#!!', each 'tag;code;heading;flag'; '245;a;Title;S' makes
        ' '245a' the next column with heading 'Title' and flag S. A repeated key throws from
        ' Dictionary.Add.
        para = para.Replace("!!#=#!!", vbCrLf)

        ' LF is removed from the tag part, and CR and LF from the key, so line-break characters
        ' left around an item stay out of keys; heading and flag parts are used as split.
        Dim para_item() As String = para.Split(vbCrLf)
        Dim i As Integer = 0
        Dim str1 As String = ""
        Dim str2 As String = "'"
        Dim str3 As String = ""
        null_array = ""
        tag_hashTable.Clear()
        seq_hashTable.Clear()
        title_hashTable.Clear()
        repair_hashTable.Clear()
        title_array.Clear()
        For Each itm As String In para_item

            Dim para_list() As String = itm.Split(";")

            For j As Integer = 0 To para_list.Length - 1

                If j = 0 Then
                    str1 = para_list(j).Replace(vbLf, "")
                ElseIf j = 1 Then
                    str3 = para_list(j)
                    str2 = (str1 & str3).Replace(vbLf, "").Replace(vbCr, "")
                    tag_hashTable.Add(str2, str2)
                    title_array.Add(str2)
                    ' With n keys null_array has n commas, which the converters split into n+1
                    ' slots.
                    null_array += ","
                    ' i counts only the config lines that have a second item, as null_array does,
                    ' so a blank line leaves no column.
                    seq_hashTable.Add(str2, i)
                ElseIf j = 2 Then
                    title_hashTable.Add(str2, para_list(j))
                ElseIf j = 3 Then
                    If para_list(j).Trim() <> "" Then
                        ' The bare tag id is guarded against duplicates because several codes of
                        ' one tag may carry R.
                        If para_list(j) = "R" Then
                            If Not (repair_hashTable.ContainsKey(str1)) Then
                                repair_hashTable.Add(str1, str1)
                            End If
                        End If
                        repair_hashTable.Add(str2, para_list(j))
                    End If

                End If

            Next
            If para_list.Length > 1 Then i += 1
        Next

        ' This is the tag_hashTable object itself, which the converters assign back to that field.
        Return tag_hashTable

    End Function

End Class
