''' <summary>
''' Parses MARC records written one field per line ("=TAG  " then indicators and "$"-coded
''' subfields) into DataTable rows and validation messages. get_para_hashtable, get_len_hashtable
''' and get_necessary_hashtable load semicolon- and pipe-separated configuration into the shared
''' dictionaries, and Fill, Fill2 and get_check read those dictionaries for every record.
''' get_para_hashtable must run before get_necessary_hashtable, because it replaces tag_hashTable
''' and would drop the tags that get_necessary_hashtable adds to it. All three record methods read
''' necessary_hashTable. Fill and get_check also read len_hashTable, so get_len_hashtable must have
''' run; Fill2 never reads the length table.
''' </summary>
Public Class View_List

    ''' <summary>
    ''' Tags whose lines are split into subfields. Keys are exact tags such as "245" or wildcards
    ''' such as "6XX", plus the tags named by two-part required-field lines.
    ''' </summary>
    Public tag_hashTable As Dictionary(Of String, String)

    ''' <summary>
    ''' Keyed by tag plus subfield code, for example "245a", or by the bare tag when a configuration
    ''' line gives no code; a bare-tag key makes the record methods store the whole field text after
    ''' its six-character prefix.
    ''' </summary>
    Public subcode_hashTable As Dictionary(Of String, String)

    ''' <summary>
    ''' Maps the same keys as subcode_hashTable to an output column, which is the index of the first
    ''' configuration line that named the key. The integer is held as text and converted back when
    ''' used as an array index.
    ''' </summary>
    Public seq_hashTable As Dictionary(Of String, String)

    ''' <summary>
    ''' Used only to detect repeated titles while building view_title.
    ''' </summary>
    Public title_hashTable As Dictionary(Of String, String)

    ''' <summary>
    ''' Expected data length per tag; a length that was not numeric in the configuration is stored
    ''' as 0.
    ''' </summary>
    Public len_hashTable As Dictionary(Of String, Integer)

    ''' <summary>
    ''' Maps a tag, a wildcard or a tag-plus-code key to the label of its required-field group; that
    ''' label is what gets struck from each record's missing list.
    ''' </summary>
    Public necessary_hashTable As Dictionary(Of String, String)

    ''' <summary>
    ''' Holds one comma per non-blank display configuration line, so dropping one comma and
    ''' splitting gives that many empty strings, one per column; three lines give ",,," and three
    ''' columns. If it is empty, Substring gets a length of -1 and throws, so get_para_hashtable
    ''' must have read at least one line.
    ''' </summary>
    Public null_array As String = ""

    ''' <summary>
    ''' Column headers: a fixed first entry for the row-number column, then one title per
    ''' configuration line that has a third part.
    ''' </summary>
    Public view_title As ArrayList

    ''' <summary>
    ''' Start offset in the input of each record whose leader line is reached; the list is replaced
    ''' by every call of Fill, Fill2 or get_check.
    ''' </summary>
    Public view_pos As ArrayList

    ''' <summary>
    ''' Comma-terminated list of required-field labels, such as "100|110,245$a,". Each record starts
    ''' from a copy and strikes out what it finds, so what remains is missing.
    ''' </summary>
    Private neccssary_string As String = ""


    ''' <summary>
    ''' Adds one row per record to dt in place and returns the same table. Column 0 gets "1",
    ''' columns 1 to N get the configured values and column N+1 gets the check text, so dt needs at
    ''' least N+2 columns. An empty input gives no records and leaves dt unchanged.
    ''' </summary>
    Public Function Fill(ByVal marc_str As String, ByRef dt As DataTable) As DataTable
        Dim view_str As String

        Dim marc_array() As String = New String(0) {}

        marc_array(0) = "=LDR "


        Dim subcode As String = ""
        Dim subtitle As String = ""
        Dim check_str As String = ""
        Dim OK_str As String = ""

        Dim length_str As String = ""

        Dim necessary_str As String = ""

        ' Splitting on "=LDR " cuts the input into records; any text before the first leader
        ' becomes a record of its own once the leader text is put back.
        Dim str_array() As String = marc_str.Split(marc_array, StringSplitOptions.RemoveEmptyEntries)


        Dim i, i2, intTemp As Integer
        intTemp = 0
        i = 0
        view_pos = New ArrayList
        Dim judge As Boolean
        Dim tag_2 As String
        Dim origin_tag As String
        Dim mystring As String
        For Each str_LC In str_array
            ' With a single piece the whole input is used as it is, keeping its own "=LDR "
            ' prefix; with several pieces the separator removed by Split is restored.
            If str_array.Count = 1 Then
                str_LC = marc_str
            Else
                str_LC = "=LDR " & str_LC
            End If

            Dim array_long_str(), line_array() As String
            Dim line, data_line As String

            line = "" : data_line = "" : tag_2 = ""

            ' Each record gets a fresh array of empty strings, one per configured column.
            array_long_str = null_array.Substring(0, null_array.Length - 1).Split(",")

            judge = False
            OK_str = ""
            check_str = ""
            necessary_str = neccssary_string
            length_str = ""
            origin_tag = ""

            ' Each line is read as "=TAG  " followed by data. Characters 1 to 3 are the tag, and
            ' the first digit plus "XX" is its wildcard. Lines of three characters or fewer are
            ' skipped.
            For Each line In str_LC.Split(vbLf)
                line = line.Replace(vbCr, "")
                If line.Length > 3 Then
                    judge = False
                    tag_2 = line.Substring(1, 3)
                    subtitle = line.Substring(1, 1) & "XX"

                    ' judge marks lines whose subfields are extracted below. A leader line is only
                    ' recorded in view_pos when LDR is not itself a configured tag.
                    If tag_hashTable.ContainsKey(tag_2) Then
                        judge = True
                    Else
                        If tag_hashTable.ContainsKey(subtitle) Then
                            judge = True

                        Else
                            If tag_2 = "LDR" Then

                                ' IndexOf finds the first place the restored record text occurs;
                                ' the string "0" is stored when it is not found.
                                If marc_str.IndexOf(str_LC) <> -1 Then
                                    view_pos.Add(marc_str.IndexOf(str_LC))
                                Else
                                    view_pos.Add("0")
                                End If

                            End If
                        End If
                    End If

                    ' Non-numeric tags such as LDR count as 0, so they take the control-field path
                    ' along with 001 to 009.
                    If IsNumeric(tag_2) Then
                        i = CInt(tag_2)
                    Else
                        i = 0
                    End If


                    ' A data field (tag 010 or above) must contain "$", keep it out of the
                    ' indicator positions 6 and 7, and have it at position 8. The space padding
                    ' keeps those Substring calls in range for short lines. Each message is
                    ' comma-joined to the earlier ones.
                    If i > 9 Then
                        check_str += IIf(line.IndexOf("$"c) = -1, IIf(check_str.Trim = "", tag_2 & "沒有$", "," & tag_2 & "沒有$"), "")
                        check_str += IIf((line + "          ").Substring(6, 2).IndexOf("$"c) = -1, "", IIf(check_str.Trim = "", tag_2 & "指標中有$", "," & tag_2 & "指標中有$"))
                        check_str += IIf((line + "          ").Substring(8, 1).Equals("$"), "", IIf(check_str.Trim = "", tag_2 & "格式有問題", "," & tag_2 & "格式有問題"))
                    Else
                        check_str += IIf((line.IndexOf("$"c) <> -1), IIf(check_str.Trim = "", tag_2 & "有$", "," & tag_2 & "有$"), "")
                    End If

                    ' The configured length counts only the data. Six prefix characters ("=TAG"
                    ' and two spaces) are added for a line without "$", and ten (prefix, two
                    ' indicators, "$" and code) for a line with it. An 008 configured as 40 must
                    ' be exactly 46 characters long.
                    If len_hashTable.ContainsKey(tag_2) Then
                        If line.IndexOf("$") = -1 Then
                            If line.Length < len_hashTable(tag_2) + 6 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度小於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度小於" & len_hashTable(tag_2).ToString)
                            ElseIf line.Length > len_hashTable(tag_2) + 6 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度大於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度大於" & len_hashTable(tag_2).ToString)
                            End If
                        Else
                            If line.Length < len_hashTable(tag_2) + 10 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度小於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度小於" & len_hashTable(tag_2).ToString)
                            ElseIf line.Length > len_hashTable(tag_2) + 10 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度大於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度大於" & len_hashTable(tag_2).ToString)
                            End If

                        End If

                    End If

                    ' A line whose tag, or else its wildcard, is a required key strikes that group
                    ' label and its comma from the missing list; String.Replace removes every
                    ' occurrence.
                    If necessary_hashTable.ContainsKey(tag_2) Then
                        necessary_str = necessary_str.Replace(necessary_hashTable(tag_2) & ",", "")
                    Else
                        If necessary_hashTable.ContainsKey(subtitle) Then
                            necessary_str = necessary_str.Replace(necessary_hashTable(subtitle) & ",", "")
                        End If
                    End If

                    If judge = True Then

                        ' Data fields are read from position 8, where the first "$" sits. Control
                        ' fields are read from 6 unless they contain "$". The empty piece before a
                        ' data field's first "$" is skipped by the Trim test.
                        If i > 9 Then
                            mystring = IIf(line.IndexOf("$"c) = -1, (line + "         ").Substring(8), (line + "         ").Substring(8))
                        Else
                            mystring = IIf(line.IndexOf("$"c) = -1, (line + "         ").Substring(6), (line + "         ").Substring(8))
                        End If

                        For Each seq_line In mystring.Split("$"c)

                            If seq_line.Trim <> "" Then
                                ' The first character of each piece is the subfield code. A
                                ' subfield-level required key such as "245a" is struck here, which
                                ' is reached only because judge is true for that tag.
                                subcode = seq_line.Substring(0, 1)
                                subtitle = tag_2 & subcode
                                If necessary_hashTable.ContainsKey(subtitle) Then
                                    necessary_str = necessary_str.Replace(necessary_hashTable(subtitle) & ",", "")
                                End If
                                ' A tag configured only as a wildcard, such as 650 under "6XX", is looked up there.
                                If Not subcode_hashTable.ContainsKey(subtitle) Then subtitle = tag_2.Substring(0, 1) & "XX" & subcode

                                ' Only the first value found for a column within a record is kept;
                                ' later repeats of the same subfield are dropped.
                                If subcode_hashTable.ContainsKey(subtitle) Then
                                    data_line = seq_line.Substring(1)

                                    If array_long_str(seq_hashTable(subtitle)) = "" Then

                                        ' After a 700 $a has filled its column, origin_tag stops
                                        ' any later 702 $b in the same record from being stored. A
                                        ' 702 $b that comes before the 700 is still kept, and
                                        ' origin_tag resets for each record.
                                        If subtitle = "700a" Then
                                            origin_tag = "702b"
                                        End If

                                        If origin_tag <> subtitle Then
                                            array_long_str(seq_hashTable(subtitle)) = data_line
                                        End If

                                    End If

                                Else
                                    ' If the code is not configured but the bare tag is, the text
                                    ' after the six-character prefix goes into the tag's column,
                                    ' including indicators and subfield codes. "=001  12345" gives
                                    ' one piece with code "1"; neither "0011" nor "0XX1" is a key,
                                    ' so the bare key "001" stores "12345".
                                    If subcode_hashTable.ContainsKey(tag_2) Then
                                        data_line = line.Substring(6)
                                        If array_long_str(seq_hashTable(tag_2)) = "" Then
                                            array_long_str(seq_hashTable(tag_2)) = data_line
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next

            If array_long_str.ToString.Trim <> "" Then
                ' The trimmed values go into columns 1 to N. The messages are then joined with ";"
                ' only between non-empty parts, in the order format, length, missing fields.
                Dim dRow As DataRow = dt.NewRow
                dRow(0) = "1"
                For i2 = 0 To array_long_str.Length - 1
                    dRow(i2 + 1) = array_long_str(i2).Trim
                Next

                ' Leftover labels, if any, get the fixed missing-field suffix appended.
                necessary_str = IIf((necessary_str.Trim = ""), "", necessary_str & "有必欄位沒填")
                check_str = IIf((check_str.Trim = "" OrElse length_str.Trim = ""), check_str & length_str, check_str & ";" & length_str)
                check_str = IIf((check_str.Trim = "" OrElse necessary_str.Trim = ""), check_str & necessary_str, check_str & ";" & necessary_str)
                dRow(array_long_str.Length + 1) = check_str
                dt.Rows.Add(dRow)

            End If

        Next
        Fill = dt

    End Function

    ''' <summary>
    ''' Uses the same record parsing and row layout as Fill but has no length check. len_hashTable
    ''' is never read, and the check column holds only format and missing-field messages.
    ''' </summary>
    Public Function Fill2(ByVal marc_str As String, ByRef dt As DataTable) As DataTable
        Dim view_str As String


        Dim marc_array() As String = New String(0) {}

        marc_array(0) = "=LDR "


        Dim subcode As String = ""
        Dim subtitle As String = ""
        Dim check_str As String = ""
        Dim OK_str As String = ""

        Dim length_str As String = ""

        Dim necessary_str As String = ""

        Dim str_array() As String = marc_str.Split(marc_array, StringSplitOptions.RemoveEmptyEntries)


        Dim i, i2, intTemp As Integer
        intTemp = 0
        i = 0
        view_pos = New ArrayList
        Dim judge As Boolean
        Dim tag_2 As String
        Dim origin_tag As String
        Dim mystring As String

        For Each str_LC In str_array

            If str_array.Count = 1 Then
                str_LC = marc_str
            Else
                str_LC = "=LDR " & str_LC
            End If

            Dim array_long_str(), line_array() As String
            Dim line, data_line As String

            line = "" : data_line = "" : tag_2 = ""

            array_long_str = null_array.Substring(0, null_array.Length - 1).Split(",")

            judge = False
            OK_str = ""
            check_str = ""
            necessary_str = neccssary_string
            length_str = ""
            origin_tag = ""

            For Each line In str_LC.Split(vbLf)
                line = line.Replace(vbCr, "")
                If line.Length > 3 Then
                    judge = False
                    tag_2 = line.Substring(1, 3)
                    subtitle = line.Substring(1, 1) & "XX"

                    If tag_hashTable.ContainsKey(tag_2) Then
                        judge = True
                    Else
                        If tag_hashTable.ContainsKey(subtitle) Then
                            judge = True
                        Else
                            If tag_2 = "LDR" Then

                                If marc_str.IndexOf(str_LC) <> -1 Then
                                    view_pos.Add(marc_str.IndexOf(str_LC))
                                Else
                                    view_pos.Add("0")
                                End If

                            End If
                        End If
                    End If

                    If IsNumeric(tag_2) Then
                        i = CInt(tag_2)
                    Else
                        i = 0
                    End If


                    If i > 9 Then
                        check_str += IIf(line.IndexOf("$"c) = -1, IIf(check_str.Trim = "", tag_2 & "沒有$", "," & tag_2 & "沒有$"), "")
                        check_str += IIf((line + "          ").Substring(6, 2).IndexOf("$"c) = -1, "", IIf(check_str.Trim = "", tag_2 & "指標中有$", "," & tag_2 & "指標中有$"))
                        check_str += IIf((line + "          ").Substring(8, 1).Equals("$"), "", IIf(check_str.Trim = "", tag_2 & "格式有問題", "," & tag_2 & "格式有問題"))

                    Else
                        check_str += IIf((line.IndexOf("$"c) <> -1), IIf(check_str.Trim = "", tag_2 & "有$", "," & tag_2 & "有$"), "")
                    End If


                    ' The required-field step follows the format checks directly; the length
                    ' comparison that Fill makes at this point is absent.
                    If necessary_hashTable.ContainsKey(tag_2) Then
                        necessary_str = necessary_str.Replace(necessary_hashTable(tag_2) & ",", "")
                    Else
                        If necessary_hashTable.ContainsKey(subtitle) Then
                            necessary_str = necessary_str.Replace(necessary_hashTable(subtitle) & ",", "")
                        End If
                    End If

                    If judge = True Then

                        If i > 9 Then
                            mystring = IIf(line.IndexOf("$"c) = -1, (line + "         ").Substring(8), (line + "         ").Substring(8))
                        Else
                            mystring = IIf(line.IndexOf("$"c) = -1, (line + "         ").Substring(6), (line + "         ").Substring(8))
                        End If

                        For Each seq_line In mystring.Split("$"c)

                            If seq_line.Trim <> "" Then
                                subcode = seq_line.Substring(0, 1)
                                subtitle = tag_2 & subcode
                                If necessary_hashTable.ContainsKey(subtitle) Then
                                    necessary_str = necessary_str.Replace(necessary_hashTable(subtitle) & ",", "")
                                End If
                                ' A tag configured only as a wildcard, such as 650 under "6XX", is looked up there.
                                If Not subcode_hashTable.ContainsKey(subtitle) Then subtitle = tag_2.Substring(0, 1) & "XX" & subcode

                                If subcode_hashTable.ContainsKey(subtitle) Then
                                    data_line = seq_line.Substring(1)
                                    If array_long_str(seq_hashTable(subtitle)) = "" Then

                                        If subtitle = "700a" Then
                                            origin_tag = "702b"
                                        End If

                                        If origin_tag <> subtitle Then
                                            array_long_str(seq_hashTable(subtitle)) = data_line
                                        End If

                                    End If

                                Else
                                    If subcode_hashTable.ContainsKey(tag_2) Then
                                        data_line = line.Substring(6)
                                        If array_long_str(seq_hashTable(tag_2)) = "" Then
                                            array_long_str(seq_hashTable(tag_2)) = data_line
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next

            If array_long_str.ToString.Trim <> "" Then
                Dim dRow As DataRow = dt.NewRow
                dRow(0) = "1"
                For i2 = 0 To array_long_str.Length - 1
                    dRow(i2 + 1) = array_long_str(i2).Trim
                Next
                necessary_str = IIf((necessary_str.Trim = ""), "", necessary_str & "有必欄位沒填")
                ' Only the missing-field part is appended, since this method builds no length
                ' messages.
                check_str = IIf((check_str.Trim = "" OrElse necessary_str.Trim = ""), check_str & necessary_str, check_str & ";" & necessary_str)
                dRow(array_long_str.Length + 1) = check_str
                dt.Rows.Add(dRow)

            End If

        Next
        Fill2 = dt

    End Function

    ''' <summary>
    ''' Reads display configuration with one line per output column, in the form "tags;code;title";
    ''' tags may list alternatives separated by "|", as in "245|246;a;Title". The index of each
    ''' non-blank line is its column number, so line order sets column order and the width used by
    ''' the record methods. Only the tag, code, column and title tables are reset; len_hashTable and
    ''' necessary_hashTable are kept.
    ''' </summary>
    Public Sub get_para_hashtable(ByVal para As String)
        tag_hashTable = Nothing ' 重新設定為失效
        subcode_hashTable = Nothing
        seq_hashTable = Nothing
        title_hashTable = Nothing

        tag_hashTable = New Dictionary(Of String, String)
        subcode_hashTable = New Dictionary(Of String, String)
        seq_hashTable = New Dictionary(Of String, String)
        title_hashTable = New Dictionary(Of String, String)
        Dim j, m, n As Integer
        Dim para_search_str As String
        ' The "!!#=#!!" marker becomes a line break, so the configuration can arrive as one
        ' string. Lines are split on CR, and any LF left at their start is removed below.
        para = para.Replace("!!#=#!!", vbCrLf)

        Dim para_array() As String = para.Split(vbCr)

        Dim subtitle, para_str, para_line As String
        Dim i As Integer


        i = 0
        j = 0

        para_line = ""
        para_search_str = "'"
        para_str = ""
        null_array = ""
        view_title = New ArrayList
        view_title.Add("序號")
        For Each x In para_array
            If x.Trim <> "" Then
                x = x.Replace(vbLf, "")
                x = x.Replace(vbCr, "")

                Dim para_split_array() As String = x.Split(";")
                For m = 0 To para_split_array.Length - 1
                    ' The tag-list part runs for every non-blank line, so each line adds one comma
                    ' to null_array and takes a column even when it has no code.
                    If m = 0 Then
                        Dim para_split_array_subtitles() As String = para_split_array(m).Split("|")
                        null_array += ","
                        For n = 0 To para_split_array_subtitles.Length - 1
                            para_line = para_split_array_subtitles(n).Trim
                            If Not tag_hashTable.ContainsKey(para_line) Then
                                tag_hashTable.Add(para_line, para_line)
                                System.Console.WriteLine("{0}", para_line)
                            End If
                        Next

                    ElseIf (m = 1) Then
                        ' Each listed tag joined with the code becomes a key for column i, and an
                        ' empty code gives a bare-tag key. When two lines name the same key, the
                        ' first line's column wins.
                        para_str = para_split_array(m).Trim
                        Dim para_split_array_subtitles() As String = para_split_array(0).Split("|")
                        For n = 0 To para_split_array_subtitles.Length - 1
                            para_line = para_split_array_subtitles(n) & para_str.Trim
                            If Not subcode_hashTable.ContainsKey(para_line) Then
                                subcode_hashTable.Add(para_line, para_str)
                                System.Console.WriteLine("{0};{1};", para_line, para_str)
                            End If

                            If Not seq_hashTable.ContainsKey(para_line) Then
                                seq_hashTable.Add(para_line, i)
                            End If
                        Next

                    ElseIf (m = 2) Then
                        ' Repeated titles get the shared counter j appended: titles A, A, B, B
                        ' give headers A, A1, B, B2.
                        If Not title_hashTable.ContainsKey(para_split_array(m)) Then
                            title_hashTable.Add(para_split_array(m), para_split_array(m))
                            view_title.Add(para_split_array(m))
                        Else
                            j = j + 1
                            view_title.Add(para_split_array(m) & j.ToString)
                        End If
                    End If

                Next
                ' i counts only non-blank lines, matching the comma count in null_array.
                i = i + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads "tag;length" lines into len_hashTable. Lines without ";" are skipped, the first entry
    ''' for a tag wins, and a non-numeric length becomes 0.
    ''' </summary>
    Public Sub get_len_hashtable(ByVal para As String)
        len_hashTable = Nothing ' 重新設定為失效

        len_hashTable = New Dictionary(Of String, Integer)
        Dim i As Integer

        Dim para_str As String
        Dim para_array(), para_line_array() As String
        para = para.Replace("!!#=#!!", vbCrLf)

        para_array = para.Split(vbCr)

        i = 0

        For Each para_line In para_array
            If para_line.Trim <> "" Then
                para_line_array = para_line.Split(";")
                If para_line_array.Length > 1 Then
                    para_line_array(0) = para_line_array(0).Replace(vbCr, "").Replace(vbLf, "").Trim
                    para_line_array(1) = para_line_array(1).Replace(vbCr, "").Replace(vbLf, "").Trim

                    If len_hashTable.ContainsKey(para_line_array(0)) Then
                    Else
                        If IsNumeric(para_line_array(1)) Then
                            i = CInt(para_line_array(1))
                        Else
                            i = 0
                        End If
                        len_hashTable.Add(para_line_array(0), i)
                    End If
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads required-field lines. A one-part line such as "100|110|111" maps each alternative to
    ''' the whole group text, so any one of them present satisfies the group. A two-part line such
    ''' as "245;a" maps the key "245a" to the label "245$a".
    ''' </summary>
    Public Sub get_necessary_hashtable(ByVal para As String)
        neccssary_string = ""
        necessary_hashTable = Nothing ' 重新設定為失效
        necessary_hashTable = New Dictionary(Of String, String)

        Dim i As Integer

        Dim para_str As String = ""
        Dim para_array() As String
        Dim para_line_array() As String
        Dim para_line_pre_array() As String
        Dim i2 As Integer
        para = para.Replace("!!#=#!!", vbCrLf)

        para_array = para.Split(vbCr)

        i = 0


        For Each para_line In para_array

            If para_line.Trim <> "" Then
                para_line = para_line.Replace(vbLf, "").Replace(vbCr, "")
                para_line_array = para_line.Split(";")
                If para_line_array.Length > 0 Then

                    If para_line_array.Length = 1 Then
                        para_line_pre_array = para_line_array(0).Split("|")
                        For i2 = 0 To para_line_pre_array.Length - 1
                            para_str = para_line_pre_array(i2).Trim
                            If Not necessary_hashTable.ContainsKey(para_str) Then

                                necessary_hashTable.Add(para_str, para_line_array(0).Trim)

                            End If
                        Next
                        ' A repeated one-part line appends its label twice; the Replace in the
                        ' record methods clears both copies at once.
                        neccssary_string += para_line_array(0).Trim & ","
                    ElseIf para_line_array.Length = 2 Then
                        para_str = para_line_array(0).Trim & para_line_array(1).Trim
                        If Not necessary_hashTable.ContainsKey(para_str) Then

                            necessary_hashTable.Add(para_str, para_line_array(0).Trim & "$" & para_line_array(1).Trim)

                            neccssary_string += para_line_array(0).Trim & "$" & para_line_array(1).Trim & ","
                        End If
                        ' Adding the tag makes the record methods split that tag's subfields,
                        ' which is the only path that tests a tag-plus-code key.
                        If Not tag_hashTable.ContainsKey(para_line_array(0).Trim) Then
                            tag_hashTable.Add(para_line_array(0).Trim, para_line_array(0).Trim)
                        End If


                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs the same record parsing without building rows and returns the check text. check_str is
    ''' reset for each record, so with several records only the last record's messages come back; an
    ''' empty input returns an empty string.
    ''' </summary>
    Public Function get_check(ByVal marc_str As String) As String

        Dim marc_array() As String = New String(0) {}

        marc_array(0) = "=LDR "


        Dim subcode As String = ""
        Dim subtitle As String = ""
        Dim check_str As String = ""
        Dim OK_str As String = ""

        Dim length_str As String = ""

        Dim necessary_str As String = ""

        Dim str_array() As String = marc_str.Split(marc_array, StringSplitOptions.RemoveEmptyEntries)

        Dim i, i2, intTemp As Integer
        intTemp = 0
        i = 0
        view_pos = New ArrayList
        Dim judge As Boolean
        Dim tag_2 As String
        Dim origin_tag As String
        Dim mystring As String
        For Each str_LC In str_array

            If str_array.Count = 1 Then
                str_LC = marc_str
            Else
                str_LC = "=LDR " & str_LC
            End If

            Dim array_long_str(), line_array() As String
            Dim line, data_line As String

            line = "" : data_line = "" : tag_2 = "" : origin_tag = ""

            array_long_str = null_array.Substring(0, null_array.Length - 1).Split(",")

            judge = False
            OK_str = ""
            check_str = ""
            necessary_str = neccssary_string
            length_str = ""

            For Each line In str_LC.Split(vbLf)
                line = line.Replace(vbCr, "")
                If line.Length > 3 Then
                    judge = False
                    tag_2 = line.Substring(1, 3)
                    subtitle = line.Substring(1, 1) & "XX"

                    If tag_hashTable.ContainsKey(tag_2) Then
                        judge = True
                    Else
                        If tag_hashTable.ContainsKey(subtitle) Then
                            judge = True
                        Else
                            If tag_2 = "LDR" Then

                                If marc_str.IndexOf(str_LC) <> -1 Then
                                    view_pos.Add(marc_str.IndexOf(str_LC))
                                Else
                                    view_pos.Add("0")
                                End If

                            End If
                        End If
                    End If

                    If IsNumeric(tag_2) Then
                        i = CInt(tag_2)
                    Else
                        i = 0
                    End If


                    ' Only the presence or absence of "$" is checked here; the indicator and
                    ' position-8 checks made by Fill and Fill2 are not.
                    If i > 9 Then
                        check_str += IIf(line.IndexOf("$"c) = -1, IIf(check_str.Trim = "", tag_2 & "沒有$", "," & tag_2 & "沒有$"), "")
                    Else
                        check_str += IIf((line.IndexOf("$"c) <> -1), IIf(check_str.Trim = "", tag_2 & "有$", "," & tag_2 & "有$"), "")
                    End If

                    If len_hashTable.ContainsKey(tag_2) Then
                        If line.IndexOf("$") = -1 Then
                            If line.Length < len_hashTable(tag_2) + 6 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度小於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度小於" & len_hashTable(tag_2).ToString)
                            ElseIf line.Length > len_hashTable(tag_2) + 6 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度大於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度大於" & len_hashTable(tag_2).ToString)
                            End If
                        Else
                            If line.Length < len_hashTable(tag_2) + 10 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度小於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度小於" & len_hashTable(tag_2).ToString)
                            ElseIf line.Length > len_hashTable(tag_2) + 10 Then
                                length_str += IIf(length_str.Trim = "", tag_2 & "長度大於" & len_hashTable(tag_2).ToString, "," & tag_2 & "長度大於" & len_hashTable(tag_2).ToString)
                            End If

                        End If

                    End If

                    If necessary_hashTable.ContainsKey(tag_2) Then
                        necessary_str = necessary_str.Replace(necessary_hashTable(tag_2) & ",", "")
                    Else
                        If necessary_hashTable.ContainsKey(subtitle) Then
                            necessary_str = necessary_str.Replace(necessary_hashTable(subtitle) & ",", "")
                        End If
                    End If

                    If judge = True Then

                        If i > 9 Then
                            mystring = IIf(line.IndexOf("$"c) = -1, (line + "         ").Substring(8), (line + "         ").Substring(8))
                        Else
                            mystring = IIf(line.IndexOf("$"c) = -1, (line + "         ").Substring(6), (line + "         ").Substring(8))
                        End If

                        For Each seq_line In mystring.Split("$"c)

                            If seq_line.Trim <> "" Then
                                subcode = seq_line.Substring(0, 1)
                                subtitle = tag_2 & subcode
                                If necessary_hashTable.ContainsKey(subtitle) Then
                                    necessary_str = necessary_str.Replace(necessary_hashTable(subtitle) & ",", "")
                                End If
                                ' A tag configured only as a wildcard, such as 650 under "6XX", is looked up there.
                                If Not subcode_hashTable.ContainsKey(subtitle) Then subtitle = tag_2.Substring(0, 1) & "XX" & subcode

                                If subcode_hashTable.ContainsKey(subtitle) Then
                                    data_line = seq_line.Substring(1)

                                    ' Values are still collected into the column array, but
                                    ' nothing reads them after the loop and the 700/702 rule is
                                    ' not applied.
                                    If array_long_str(seq_hashTable(subtitle)) = "" Then
                                        array_long_str(seq_hashTable(subtitle)) = data_line
                                    End If

                                Else
                                    If subcode_hashTable.ContainsKey(tag_2) Then
                                        data_line = line.Substring(6)
                                        If array_long_str(seq_hashTable(tag_2)) = "" Then
                                            array_long_str(seq_hashTable(tag_2)) = data_line
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next

            If array_long_str.ToString.Trim <> "" Then

                ' Builds the final message for this record in the same order as Fill: format,
                ' length, then missing fields.
                necessary_str = IIf((necessary_str.Trim = ""), "", necessary_str & "有必欄位沒填")
                check_str = IIf((check_str.Trim = "" OrElse length_str.Trim = ""), check_str & length_str, check_str & ";" & length_str)
                check_str = IIf((check_str.Trim = "" OrElse necessary_str.Trim = ""), check_str & necessary_str, check_str & ";" & necessary_str)


            End If

        Next
        get_check = check_str

    End Function
End Class
