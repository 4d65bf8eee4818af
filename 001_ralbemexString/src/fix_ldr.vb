' Turns a text listing of MARC records into edited text and line arrays. The listing has one field
' per line, such as "=200  1\$aTitle", with a blank line between records. fix_marc walks the lines
' record by record, measures each field through iso_field as ISO 2709 would store it, and writes
' an =LDR line carrying the computed record length and base address. The other public methods take
' the line array, find fields with a "=TAG" pattern, split them on "$" into subfields and rebuild
' them, and most return a count of changes. No state is shared between calls apart from the three
' separator constants.
Imports System.Text
Imports System.Text.RegularExpressions

Public Class fix_ldr
    ''' <summary>
    ''' The ISO 2709 record terminator, field terminator and subfield delimiter. iso_field ends
    ''' every field with FLDEND and turns each "$" of a data field into SUBFLD, so the byte counts
    ''' in fix_marc include them.
    ''' </summary>
    Public Const RECEND As Char = Chr(29)
    Public Const FLDEND As Char = Chr(30)
    Public Const SUBFLD As Char = Chr(31)

    ''' <summary>
    ''' Returns all lines joined with CRLF, with each record given a computed =LDR line. An existing
    ''' =LDR line is rewritten; otherwise one is put before the record's first line. marc_str is
    ''' passed ByVal, but it is an array, so 100 lines rewritten in the first loop also change in
    ''' the caller's array. version_len is the length, counted from the "=", that those 100 lines
    ''' are cut to.
    ''' </summary>
    Public Function fix_marc(ByVal marc_str() As String _
                    , ByVal enc As System.Text.Encoding, ByVal version_len As Integer) As String
        Dim record As String = ""
        Dim cut_str As String = ""
        Dim chk_code As String = ""

        Dim rec_fld As String = ""
        Dim TagCode As String = ""
        Dim f_rdc As String = ""
        Dim rdc_len As Integer = 0
        Dim adr_index As Long = 0
        Dim c_num As Integer = 0
        Dim cut_rec_no As Integer = 0
        ' Where the current record begins in record.
        Dim rec_start As Integer = 0

        Dim LDR_new As Integer = 0
        Dim LDR As Integer = 0
        Dim rdc_no As Integer = 0
        Dim str_chk_ldr As String = ""

        Dim ldr_first As String = ""
        Dim ldr_end As String = ""
        Dim ldr_line As String = ""
        Dim fld_bef As String = ""

        Dim N_str As String = ""
        Dim S_rdc As String = ""
        Dim F_str As String = ""
        Dim fld_cmarc100_f8 As String = ""

        Dim LDR_find As Boolean = False
        Dim cmarc_chk As Boolean = False
        Dim ldr_exist As Boolean = False

        ' The joined text is used only for check_marc, so the 100 fix-up runs only when both "=200
        ' " and "=210  " occur somewhere in the input.
        Dim marc As String = Join(marc_str, vbCrLf)
        If marc.Trim <> "" Then
            If check_marc(marc) = "OK" Then
                For rec_n As Integer = 0 To marc_str.Length - 1
                    If marc_str(rec_n).Trim.Length > 5 Then
                        If marc_str(rec_n).Substring(1, 3) = "100" Then
                            ' Keeps the first 10 characters, pads the rest with 35 spaces and
                            ' turns every space after index 9 into "\", the blank placeholder that
                            ' iso_field turns back into a space. The padding lets the cut below
                            ' work as long as version_len is at most the line's length plus 35.
                            fld_cmarc100_f8 = marc_str(rec_n).Substring(0, 10) _
                                     & (marc_str(rec_n).Substring(10) + "                                   ").Replace(" ", "\")
                            marc_str(rec_n) = fld_cmarc100_f8.Substring(0, version_len)
                            If version_len = 46 Then
                                Dim F100_f8 As String = ""
                                ' Index version_len - 1 is the last character kept. With
                                ' version_len 46 that is index 45; if it is still a blank
                                ' placeholder it becomes "a".
                                F100_f8 = fld_cmarc100_f8.Substring(version_len - 1, 1)
                                If F100_f8 = "\" Then
                                    marc_str(rec_n) = fld_cmarc100_f8.Substring(0, version_len - 1) + "a"
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End If

        ' Second pass. It builds the output text line by line and, for each record, collects a
        ' directory (ldr_line), the concatenated field bytes (fld_bef) and the next field offset
        ' (rdc_len). A blank line, or the end of input, closes the record and triggers the leader
        ' write.
        For R_N As Integer = 0 To marc_str.Length - 1
            N_str = marc_str(R_N).ToString
            ' Trailing spaces are removed before anything is counted, so they never add to a field
            ' length, and record holds the trimmed line.
            N_str = N_str.TrimEnd()
            S_rdc = N_str
            record = record + N_str + vbCrLf
            ' Only a blank line that follows at least one non-blank line closes a record; further
            ' blank lines pass through unchanged.
            If Trim(S_rdc) = "" And cmarc_chk = True Then
                ldr_line += FLDEND
                LDR_new = ldr_line.Length + 24
                ' Directory entries are 12 characters each. Example: fields of 10 and 20 bytes
                ' give "001001000000" & "200002000010" plus FLDEND, which is 25 characters.
                ' LDR_new is then 49, and LDR is 25 + 30 + 1 + 24 = 80, adding one byte and the
                ' 24-character leader to the directory and data.
                LDR = enc.GetBytes(ldr_line + fld_bef).Length + 1 + 24
                ' The leader text after the length is ldr_first (seven characters), the five-digit
                ' base address and ldr_end. It is padded with spaces to 19 so that, with the
                ' five-digit length in front, the leader makes 24 characters.
                chk_code = ldr_first & Format(LDR_new, "00000") & ldr_end
                Do Until chk_code.Length >= 19
                    chk_code = chk_code + " "
                Loop

                ' ldr_exist is True when the record's first line was not an =LDR line. The new
                ' leader is then put in front of that line, which stays as the record's first
                ' field.
                If ldr_exist = True Then
                    ' Replace looks only at this record, from rec_start, so an earlier record with
                    ' the same line text is left as it is.
                    record = record.Substring(0, rec_start) & record.Substring(rec_start).Replace(str_chk_ldr & vbCrLf, "=LDR  " & (Format(LDR, "00000") & chk_code _
                    ).Replace("\", " ") & vbCrLf & str_chk_ldr & vbCrLf)
                Else
                    ' Here the first line was an =LDR line and is replaced outright. Any "\" in
                    ' the leader parts it kept becomes a space.
                    record = record.Substring(0, rec_start) & record.Substring(rec_start).Replace(str_chk_ldr & vbCrLf, "=LDR  " & (Format(LDR, "00000") & chk_code _
                    ).Replace("\", " ") & vbCrLf)
                End If

                ' Clears the per-record state. rdc_no is kept, so 001 numbering continues across
                ' records.
                N_str = ""
                TagCode = ""
                rec_fld = ""
                ldr_line = ""
                fld_bef = ""
                ldr_first = ""
                ldr_end = ""
                str_chk_ldr = ""
                rdc_len = 0
                cmarc_chk = False
                ldr_exist = False
                c_num = 0
                LDR_new = 0
            Else
                If Trim(S_rdc) <> "" Then
                    ' Characters 1 to 3 are the tag in "=TAG  ..." lines, so every non-blank line
                    ' must be at least four characters long.
                    TagCode = S_rdc.Substring(1, 3)

                    If cmarc_chk = False Then
                        If TagCode.ToUpper() = "LDR" Then
                            ' In "=LDR  " followed by the 24 leader characters, index 11 is leader
                            ' position 5 and index 23 is position 17. Positions 5 to 11 and 17
                            ' onward are kept, while the length and base address are recomputed.
                            ldr_first = S_rdc.Substring(11, 7)
                            ldr_end = S_rdc.Substring(23)
                            str_chk_ldr = S_rdc
                        Else
                            ' Leader parts used when a record starts without an =LDR line.
                            ldr_first = "nam  22"
                            ldr_end = " a 4500"
                            ' Example: the third 001 line met in this call, "=001  ABXXXX",
                            ' becomes "=001  AB0003". Four digits replace the four "X"s, so line
                            ' lengths, and rec_start below, do not shift while rdc_no stays under
                            ' 10000.
                            If TagCode = "001" Then
                                rdc_no = rdc_no + 1
                                record = record.Replace(N_str, N_str.Replace("XXXX", Format(rdc_no, "0000")))
                            End If
                            ldr_exist = True
                            str_chk_ldr = N_str.Replace("XXXX", Format(rdc_no, "0000"))
                            ' The line stays a field of the record, so it is counted like the others below.
                            If S_rdc.Length > 6 Then
                                rec_fld = iso_field(S_rdc)
                                ' Each directory entry is the tag, the 4-digit byte length and the
                                ' 5-digit start offset from the first field; rdc_len then moves
                                ' past this field.
                                ldr_line += TagCode & Format(enc.GetBytes(rec_fld).Length, "0000") & Format(rdc_len, "00000")
                                rdc_len = rdc_len + enc.GetBytes(rec_fld).Length
                                fld_bef = fld_bef & F_str & rec_fld
                            End If
                        End If
                        cut_rec_no = R_N
                        ' record already ends with this line and CRLF, so this is the index where
                        ' the line begins, and the later Replace searches only from here.
                        rec_start = record.Length - N_str.Length - vbCrLf.Length
                        cmarc_chk = True
                    Else
                        ' Non-blank lines of six characters or fewer, such as a bare "=TAG  ",
                        ' stay in the text but add no field to the directory.
                        If S_rdc.Length > 6 Then
                            ' The padding lets Substring(8, 1) run on 7- or 8-character lines.
                            ' Only a line without "$" at index 8, a control field, has its 001
                            ' "XXXX" renumbered.
                            f_rdc = S_rdc & "                 "
                            If Not f_rdc.Substring(8, 1) = "$" Then
                                If TagCode = "001" Then
                                    rdc_no = rdc_no + 1
                                    record = record.Replace(N_str, N_str.Replace("XXXX", Format(rdc_no, "0000")))
                                End If
                            End If
                            rec_fld = iso_field(S_rdc)
                            ldr_line += TagCode & Format(enc.GetBytes(rec_fld).Length, "0000") & Format(rdc_len, "00000")
                            rdc_len = rdc_len + enc.GetBytes(rec_fld).Length

                            fld_bef = fld_bef & F_str & rec_fld
                        End If
                    End If

                End If
            End If
        Next

        ' The last record may end without a blank line, so the same leader computation runs once
        ' more after the loop.
        If cmarc_chk = True Then
            ldr_line += FLDEND
            LDR_new = ldr_line.Length + 24
            LDR = enc.GetBytes(ldr_line + fld_bef).Length + 1 + 24
            chk_code = ldr_first & Format(LDR_new, "00000") & ldr_end
            Do Until chk_code.Length >= 19
                chk_code = chk_code + " "
            Loop

            If ldr_exist = True Then
                record = record.Substring(0, rec_start) & record.Substring(rec_start).Replace(str_chk_ldr & vbCrLf, "=LDR  " & (Format(LDR, "00000") & chk_code).Replace("\", " ") & vbCrLf & str_chk_ldr & vbCrLf)
            Else
                record = record.Substring(0, rec_start) & record.Substring(rec_start).Replace(str_chk_ldr & vbCrLf, "=LDR  " & (Format(LDR, "00000") & chk_code).Replace("\", " ") & vbCrLf)
            End If
        End If

        ' Each input line was appended with a CRLF, so the result ends with CRLF whenever marc_str
        ' has any element.
        Return record
    End Function
    ''' <summary>A field line of more than 6 characters as marc2iso.c writes it, ended by FLDEND.</summary>
    Private Function iso_field(ByVal S_rdc As String) As String
        ' In a data field "$" stands at index 8, after the tag, two spaces and two indicators; the
        ' three padding spaces keep Substring working on short lines. A line without "$" there is
        ' a control field, and everything from index 6 is its data.
        If Not (S_rdc & "   ").Substring(8, 1) = "$" Then
            Return S_rdc.Substring(6).Replace("\", " ") & FLDEND
        End If
        ' Example: "=245  10$aTitle" gives "10" & SUBFLD & "aTitle" & FLDEND. "$" becomes SUBFLD
        ' before "{dollar}" becomes "$", so an escaped dollar stays as data instead of opening a
        ' subfield.
        Dim rec_fld As String = (S_rdc.Substring(6, 2).Replace("\", " ") & S_rdc.Substring(8)).Replace("$", SUBFLD) & FLDEND
        ' Counted as the one character marc2iso.c writes for each, in data fields only.
        Return rec_fld.Replace("{Ostrok}G", "￡").Replace("{dollar}", "$").Replace("{Dstrok}{grave}", "€")
    End Function
    ''' <summary>
    ''' Adds "$h[electronic resource]" to each $a subfield of lines that match "=" &amp; title_line
    ''' and have no "$h" yet, placing it before a trailing ":" or "/". Lines are changed in place,
    ''' and the result is the number of $a subfields changed.
    ''' </summary>
    Public Function add_title_h(ByRef marc_str() As String, ByVal title_line As String) As Integer

        Dim cut_str As String = ""
        Dim c As Integer = 0
        Dim h As String = "$h[electronic resource]"
        ' title_line goes into the pattern unescaped, and IsMatch finds it anywhere in the line,
        ' not only at its start.
        Dim title_rg As New Regex("=" & title_line)
        Dim a_fld() As String
        Dim n_fld As String
        Dim change_fld As Boolean = False

        For R_N As Integer = 0 To marc_str.Length - 1
            change_fld = title_rg.IsMatch(marc_str(R_N))
            If change_fld = True Then
                If marc_str(R_N).IndexOf("$h") = -1 Then
                    cut_str = ""
                    ' Splitting on "$" leaves the tag and indicators in the first piece and one
                    ' subfield per later piece, each starting with its code.
                    a_fld = marc_str(R_N).Split("$")
                    For Each n_fld In a_fld
                        If n_fld.Length > 1 Then
                            If n_fld.Substring(0, 1) = "a" Then
                                ' Example: "aTitle :" ends in ":" and becomes "aTitle$h[electronic
                                ' resource] :". "aTitle" ends in neither mark and becomes
                                ' "aTitle$h[electronic resource]".
                                change_fld = n_fld.Trim().Substring(n_fld.Trim().Length - 1) = ":" Or n_fld.Trim().Substring(n_fld.Trim().Length - 1) = "/"
                                If change_fld = True Then
                                    n_fld = n_fld.Trim().Substring(0, n_fld.Trim().Length - 1).Trim() + h + " " + n_fld.Trim().Substring(n_fld.Trim().Length - 1).Trim()
                                Else
                                    n_fld = n_fld + h
                                End If
                                c = c + 1
                            End If
                        End If
                        ' Pieces are rejoined with "$" in their original order, one-character
                        ' pieces included, and the first piece gets no leading "$".
                        cut_str += IIf(cut_str = "", n_fld, "$" + n_fld)
                    Next
                    marc_str(R_N) = cut_str
                End If
            End If
        Next
        Return c
    End Function

    ''' <summary>
    ''' Edits subfield subcode in every line where "=" &amp; tag matches; the pattern is unescaped
    ''' and may occur anywhere in the line. type ADD, REMOVE or REPLACE picks the edit, and any
    ''' other value leaves lines unchanged and returns 0. The count is of subfields added, removed
    ''' or replaced.
    ''' </summary>
    Public Function edit_subcode(ByRef marc_str() As String, ByVal tag As String, ByVal subcode As String, ByVal context As String, ByVal type As String) As Integer
        ' type =  ADD / REMOVE / REPLACE
        Dim cut_str As String = ""
        Dim c As Integer = 0
        Dim title_rg As New Regex("=" & tag)
        Dim a_fld() As String
        Dim n_fld As String
        Dim change_fld As Boolean = False
        Dim s_fld() As String
        Dim s_str As String

        For R_N As Integer = 0 To marc_str.Length - 1
            change_fld = title_rg.IsMatch(marc_str(R_N))
            If change_fld = True Then
                If type = "ADD" Then
                    ' ADD appends one new subfield to the end of each matching line, even when one
                    ' with that code is already there.
                    marc_str(R_N) += "$" & subcode & context
                    c = c + 1
                ElseIf type = "REMOVE" Then
                    a_fld = marc_str(R_N).Split("$")
                    cut_str = ""
                    For Each n_fld In a_fld
                        ' Empty pieces, such as those from "$$" or a leading "$", are dropped, so
                        ' the rebuilt line loses those "$" characters.
                        If Not n_fld = "" Then
                            change_fld = Not n_fld.Substring(0, 1) = subcode
                            If change_fld = True Then
                                cut_str += IIf(cut_str = "", n_fld, "$" & n_fld)
                            Else
                                ' A subfield with the code is kept only when context is non-blank
                                ' and the subfield's trimmed value differs from the trimmed
                                ' context. Example: context "x" removes "$ax" but keeps "$ay"; a
                                ' blank context removes every $a.
                                change_fld = (Not n_fld.Substring(1).Trim() = context.Trim()) And Not context.Trim() = ""
                                If change_fld = True Then
                                    cut_str += IIf(cut_str = "", n_fld, "$" & n_fld)
                                Else
                                    c = c + 1
                                End If
                            End If
                        End If
                    Next
                    marc_str(R_N) = cut_str
                ElseIf type = "REPLACE" Then
                    s_fld = marc_str(R_N).Split("$")
                    cut_str = ""
                    For Each n_fld In s_fld
                        If Not n_fld = "" Then
                            ' Every subfield with the code gets context as its value. The first
                            ' piece starts with "=", so it is never taken for a subfield unless
                            ' subcode is "=".
                            change_fld = Not n_fld.Substring(0, 1) = subcode
                            If change_fld = True Then
                                cut_str = cut_str + IIf(cut_str = "", n_fld, "$" & n_fld)
                            Else
                                s_str = subcode & context
                                cut_str = cut_str + IIf(cut_str = "", s_str, "$" & s_str)
                                c = c + 1
                            End If
                        End If
                    Next
                    marc_str(R_N) = cut_str
                End If
            End If
        Next
        Return c
    End Function

    ''' <summary>
    ''' Inserts a "=tag  context" line into records of marc_str and writes the whole result to
    ''' marc_data; the array is not changed, and the result is the number of lines inserted. BEFORE
    ''' puts the line ahead of the first field whose numeric tag is at least tag, and BEHIND ahead
    ''' of the first field above tag. LAST puts it just before the blank line that ends a record.
    ''' With present_model True, a record already holding tag is left alone.
    ''' </summary>
    Function add_utility(ByVal marc_str() As String, _
           ByRef marc_data As String, ByVal tag As String, ByVal context As String, ByVal model As String, ByVal present_model As Boolean) As Integer

        Dim add_bef As Boolean = False
        Dim chk_end As Boolean = False
        Dim cut_str As String = ""
        Dim c As Integer = 0
        Dim data_new As String = ""
        Dim a_str As String = ""
        Dim first_data As String = ""
        Dim filter_large As Boolean = False
        Dim rg_ldr As New Regex("=LDR ")
        Dim rg_tag As New Regex("=" & tag & "  ")
        Dim marc_n As Integer = 0
        ' 9999 is above every three-digit tag, so with a non-numeric tag such as "LDR" no field
        ' triggers BEFORE or BEHIND.
        Dim chk_tag As Integer = 9999
        Dim chk_small As Integer = 9999
        Dim chk_str As String = ""
        Dim cut_chk As String = ""
        If IsNumeric(tag) = True Then chk_tag = tag

        For R_N As Integer = 0 To marc_str.Length - 1
            ' For every model except LAST, each record is buffered twice. a_str holds it as read,
            ' and first_data holds the same lines with the new field spliced in by the scan below;
            ' at the closing blank line one of the two is written.
            If Not model = "LAST" Then
                add_bef = IIf(marc_str(R_N).Trim() = "", True, False)
                If add_bef = True And Not first_data.Trim() = "" Then
                    If rg_tag.IsMatch(a_str) = True Then
                        If present_model = True Then
                            data_new = data_new + a_str
                            ' The record already has tag, so the unchanged copy is written and any
                            ' insertion counted by the scan is taken back.
                            c = IIf(c > 0 And filter_large = True, c - 1, c)
                        ElseIf rg_ldr.IsMatch(a_str) = True Then
                            ' filter_large False means the scan found no later tag to insert
                            ' before, so the line goes at the end of the record.
                            data_new = data_new + first_data
                            If filter_large = False Then
                                data_new = data_new + "=" & tag & "  " & context & vbCrLf
                                c = c + 1
                            End If
                        ElseIf tag = "LDR" Then
                            ' Reached only for tag "LDR" on records without one. For a later
                            ' record a_str starts with the previous blank line, so the output is
                            ' the blank line, the new leader, then the record's fields; the first
                            ' record gets "=LDR  context" and CRLF ahead of a_str.
                            data_new = data_new + IIf(data_new.Trim() = "", "=LDR  " & context & vbCrLf + a_str, vbCrLf + "=LDR  " + context + a_str)

                            c = c + 1
                        Else
                            ' A record without LDR is written as it was, its insertion uncounted.
                            data_new = data_new + a_str
                            c = IIf(filter_large = True, c - 1, c)
                        End If
                    Else
                        If rg_ldr.IsMatch(a_str) = True Then
                            data_new = data_new + first_data
                            If filter_large = False Then
                                data_new = data_new + "=" & tag & "  " & context & vbCrLf
                                c = c + 1
                            End If
                        ElseIf tag = "LDR" Then
                            data_new = data_new + IIf(data_new.Trim() = "", "=LDR  " + context + vbCrLf + a_str, vbCrLf + "=LDR  " & context & a_str)
                            c = c + 1
                        Else
                            data_new = data_new + a_str
                            c = IIf(filter_large = True, c - 1, c)
                        End If
                    End If

                    ' Per-record reset. The blank line itself is appended after this, so it opens
                    ' the next record's buffers.
                    filter_large = False
                    a_str = ""
                    first_data = ""
                Else
                    ' Only lines longer than four characters after trimming with a numeric tag
                    ' take part, so =LDR and blank lines never trigger an insertion.
                    If marc_str(R_N).Trim().Length > 4 Then
                        chk_str = marc_str(R_N).Substring(1, 3)
                        If IsNumeric(chk_str) = True Then
                            chk_small = chk_str
                            If model = "BEFORE" Then
                                ' Example: with tag "300" and fields 001, 200, 300, 700, BEFORE
                                ' puts the new line ahead of 300 and BEHIND ahead of 700.
                                ' filter_large limits this to one insertion per record.
                                If chk_small = chk_tag And filter_large = False Then
                                    first_data = first_data + "=" & tag _
                                    & "  " & context & vbCrLf
                                    filter_large = True
                                    c = c + 1
                                Else
                                    If chk_small > chk_tag And filter_large = False Then
                                        first_data = first_data + "=" & tag _
                                        & "  " & context & vbCrLf
                                        filter_large = True
                                        c = c + 1
                                    End If
                                End If
                            ElseIf model = "BEHIND" Then
                                If chk_small > chk_tag And filter_large = False Then
                                    first_data = first_data + "=" & tag _
                                    & "  " & context & vbCrLf
                                    filter_large = True
                                    c = c + 1
                                End If
                            End If
                        End If
                    End If
                End If
                ' Every line, including the closing blank one, goes into both buffers after the
                ' decision above.
                first_data = first_data + marc_str(R_N) & vbCrLf
                a_str = a_str + marc_str(R_N) & vbCrLf
            ElseIf model = "LAST" Then
                ' Under LAST, lines are copied straight to data_new. An =LDR line opens a record
                ' by clearing chk_end, and a tag line sets filter_large for present_model.
                If rg_ldr.IsMatch(marc_str(R_N)) Then
                    chk_end = False
                End If
                If rg_tag.IsMatch(marc_str(R_N)) Then
                    filter_large = True
                End If
                add_bef = IIf(marc_str(R_N).Trim() = "", True, False)
                ' At the first blank line while a record is open, the new line is written before
                ' that blank line. chk_end then blocks any further insertion until the next =LDR;
                ' because chk_end starts False, the first record gets the line even without =LDR.
                If chk_end = False And add_bef = True Then
                    If present_model = False Then
                        data_new = data_new + "=" & tag _
                    & "  " & context & vbCrLf
                        c = c + 1
                    ElseIf filter_large = False Then
                        data_new = data_new + "=" & tag _
                    & "  " & context & vbCrLf
                        c = c + 1
                    End If
                    chk_end = True
                    filter_large = False
                End If
                data_new = data_new + marc_str(R_N) & vbCrLf
            End If
        Next
        ' A last record not closed by a blank line is decided here by the same rules. Under LAST,
        ' first_data stays empty, so one of the later branches applies.
        If Not first_data.Trim() = "" Then
            If rg_tag.IsMatch(a_str) = True Then
                If present_model = True Then
                    data_new = data_new + a_str
                    c = IIf(c > 0 And filter_large = True, c - 1, c)
                Else
                    If rg_ldr.IsMatch(a_str) = True Then
                        data_new = data_new + first_data
                        If filter_large = False Then
                            data_new = data_new + "=" & tag & "  " & context & vbCrLf
                            c = c + 1
                        End If
                    ElseIf tag = "LDR" Then
                        data_new = data_new + IIf(data_new.Trim() = "", "=LDR  " & context & vbCrLf + a_str, vbCrLf + "=LDR  " & context & a_str)
                        c = c + 1
                    Else
                        data_new = data_new + a_str
                        c = IIf(filter_large = True, c - 1, c)
                    End If
                End If
            Else
                If rg_ldr.IsMatch(a_str) = True Then
                    data_new = data_new + first_data
                    If filter_large = False Then
                        data_new = data_new + "=" & tag & "  " & context & vbCrLf
                        c = c + 1
                    End If
                ElseIf tag = "LDR" Then
                    data_new = data_new + IIf(data_new.Trim() = "", "=LDR  " & context & vbCrLf + a_str, vbCrLf + "=LDR  " & context & a_str)
                    c = c + 1
                Else
                    data_new = data_new + a_str
                    c = IIf(filter_large = True, c - 1, c)
                End If
            End If

            marc_data = data_new

        ElseIf (Not add_bef = True) And model = "LAST" Then
            If chk_end = False Then
                If present_model = False Then
                    data_new = data_new + "=" & tag & "  " & context & vbCrLf
                    c = c + 1
                    chk_end = True
                    filter_large = False
                Else
                    If filter_large = False Then
                        data_new = data_new + "=" & tag & "  " & context & vbCrLf
                        c = c + 1
                        chk_end = True
                        filter_large = False
                    Else
                        chk_end = True
                        filter_large = False
                    End If
                End If

                marc_data = data_new
            Else
                marc_data = data_new
            End If
        Else
            marc_data = data_new
        End If

        Return c

    End Function

    ''' <summary>
    ''' Deletes each line matching "=" &amp; tag &amp; "  " whose content from index 6, trimmed,
    ''' equals the trimmed context, or every such line when context is blank. With tag "LDR" and a
    ''' 24-character context, each =LDR line is instead replaced by "=LDR  " &amp; context. Returns
    ''' the number of lines deleted or replaced.
    ''' </summary>
    Public Function delete_utility(ByRef marc_str() As String _
       , ByRef marc_data As String, ByVal tag As String, ByVal context As String) As Integer

        Dim chk_end As Boolean = False
        Dim filter_small As Boolean = False
        Dim c As Integer = 0
        ' marc_new is a copy, so the caller's array changes only when a line is deleted.
        Dim marc_new() As String = marc_str.Clone()
        Dim l_c As Integer = 0
        Dim arr_tag As String
        Dim a_fld() As String
        Dim del_model As Boolean
        Dim del_str As String = ""
        Dim rg_tag As New Regex("=" & tag & "  ")

        For R_N As Integer = 0 To marc_str.Length - 1
            If rg_tag.IsMatch(marc_str(R_N)) Then

                If tag = "LDR" And context.Length = 24 Then
                    marc_new(l_c) = "=LDR  " & context
                    c = c + 1
                    l_c = l_c + 1
                    del_str = del_str + ","
                Else
                    arr_tag = marc_str(R_N).Substring(6)
                    ' Example: with tag "500", context "\\$aNote" deletes "=500  \\$aNote" but
                    ' keeps "=500  \\$aOther".
                    del_model = (arr_tag.Trim() = context.Trim()) Or (context.Trim() = "")
                    If del_model = True Then
                        c = c + 1
                    Else
                        marc_new(l_c) = marc_str(R_N)
                        l_c = l_c + 1
                        del_str = del_str + ","
                    End If
                End If
            Else
                ' A blank line directly after another blank input line is dropped, so runs of
                ' blank lines shrink to one. This shows only in the array written back when
                ' something was deleted or replaced.
                filter_small = IIf(marc_str(R_N).Trim() = "" And chk_end = True, True, False)
                If Not filter_small = True Then
                    marc_new(l_c) = marc_str(R_N)
                    l_c = l_c + 1
                    del_str = del_str + ","
                End If
            End If
            chk_end = IIf(marc_str(R_N).Trim() = "", True, False)
        Next
        If c > 0 Then
            ' del_str holds one comma per kept line. Splitting it after removing the first comma
            ' yields an array of exactly l_c slots. Example: ",,," gives 3. With every line deleted
            ' del_str is empty, and one empty line is left.
            Dim a_str As String = del_str.Substring(Math.Min(1, del_str.Length))
            a_fld = a_str.Split(",")
            Dim dele As Integer
            For dele = 0 To l_c - 1
                a_fld(dele) = marc_new(dele)

            Next
            marc_str = a_fld

        End If
        Return c
    End Function

    ''' <summary>
    ''' Removes every line longer than two characters whose second character is "4", meaning tags
    ''' beginning with 4 such as "=410  ". The array shrinks to the lines kept, and blank and short
    ''' lines stay. Always returns 1.
    ''' </summary>
    Public Function get_marc_version(ByRef marc_str() As String) As Integer
        ' marc_new refers to the same array as marc_str, so kept lines move down inside the
        ' caller's array itself. m_count never passes R_N, so each slot is read before it is
        ' overwritten.
        Dim marc_new() As String = marc_str
        Dim c As Integer = 1
        Dim m_count As Integer = 0
        Dim the_field As String = ""

        Dim del_str As String = ""

        Dim a_fld() As String
        For R_N As Integer = 0 To marc_str.Length - 1
            If marc_str(R_N).Trim() = "" Then
                marc_new(m_count) = marc_str(R_N)
                m_count = m_count + 1
                del_str = del_str + ","
            Else
                If marc_str(R_N).Length > 2 Then
                    the_field = marc_str(R_N).Substring(1, 1)

                    If the_field = "4" Then

                    Else
                        marc_new(m_count) = marc_str(R_N)
                        m_count = m_count + 1
                        del_str = del_str + ","
                    End If
                Else
                    marc_new(m_count) = marc_str(R_N)
                    m_count = m_count + 1
                    del_str = del_str + ","
                End If
            End If
        Next
        ' c is always 1, so the array is always rebuilt. del_str holds one comma per kept line;
        ' after the first comma is cut, three kept lines give ",," and three slots.
        If c > 0 Then
            Dim a_str As String = del_str.Substring(1)
            a_fld = a_str.Split(",")
            Dim dele As Integer
            For dele = 0 To m_count - 1
                a_fld(dele) = marc_new(dele)

            Next
            marc_str = a_fld
        End If
        Return c
    End Function

    ''' <summary>
    ''' Writes datetime over the start of the data in each 100 line longer than 18 characters, with
    ''' blanks turned into "\". Always returns 1.
    ''' </summary>
    Public Function process_cmarc100_f8(ByRef marc_str() As String, ByVal datetime As String) As Integer
        Dim cut_str As String = ""

        Dim c As Integer = 1
        Dim F_str As String = ""


        For R_N As Integer = 0 To marc_str.Length - 1
            If Not marc_str(R_N).Trim() = "" Then
                If marc_str(R_N).Length > 18 Then
                    F_str = marc_str(R_N).Substring(1, 3)
                    If F_str = "100" Then
                        cut_str = marc_str(R_N).Substring(0, 10) _
                        & (marc_str(R_N).Substring(10) + "                                  ").Replace(" ", "\")
                        ' The first 10 characters are kept, then datetime, then characters 18 to
                        ' 44 of the padded line. With an 8-character datetime this replaces
                        ' characters 10 to 17 and gives a 45-character line, so anything past
                        ' index 44 is dropped.
                        marc_str(R_N) = cut_str.Substring(0, 10) + datetime + cut_str.Substring(18, 27)
                    End If
                End If
            End If
        Next
        Return c
    End Function

    ''' <summary>
    ''' Sets subfields $a, $b and $f of every "=805  " line to d805a, d805b and d805f. A missing
    ''' code is added when its value is non-blank, and an existing one is overwritten with the given
    ''' value, blank or not. Subfields are then grouped by code in order of first appearance, with
    ''' the added ones first. Always returns 0.
    ''' </summary>
    Public Function process_cmarc805(ByRef marc_str() As String, ByVal d805a As String, ByVal d805b As String, ByVal d805f As String) As Integer
        Dim cut_str As String = ""
        Dim c As Integer = 0
        Dim e As String = ""
        Dim fld_rg As New Regex("=805  ")
        Dim rg_a As New Regex(Regex.Escape("$a"))
        Dim rg_b As New Regex(Regex.Escape("$b"))
        Dim rg_f As New Regex(Regex.Escape("$f"))
        Dim n_fld As String = ""

        Dim a_check As Boolean = False
        Dim b_check As Boolean = False
        Dim f_check As Boolean = False
        Dim fld_a() As String
        Dim subcode As String = ""

        Dim ct_str As String = ""
        For R_N As Integer = 0 To marc_str.Length - 1
            If fld_rg.IsMatch(marc_str(R_N)) = True Then
                e = ""
                n_fld = marc_str(R_N)
                If Not d805a.Trim() = "" Then
                    ' a_check is True only when a value is given and the line has no "$a". It is
                    ' reset after use, so the next line starts clean.
                    a_check = IIf(rg_a.IsMatch(marc_str(R_N)) = True, False, True)
                End If
                If Not d805b.Trim() = "" Then
                    b_check = IIf(rg_b.IsMatch(marc_str(R_N)) = True, False, True)
                End If
                If Not d805f.Trim() = "" Then
                    f_check = IIf(rg_f.IsMatch(marc_str(R_N)) = True, False, True)
                End If

                ' Substring(1) drops the leading "=", which is put back at the end, and fld_a(0)
                ' keeps the tag and indicators.
                fld_a = n_fld.Substring(1).Split("$")
                subcode = ""
                ct_str = ""
                e = fld_a(0)
                If a_check = True Then
                    e = e + "$a" + d805a
                    a_check = False
                    ct_str = "a"
                End If
                If b_check = True Then
                    e = e + "$b" + d805b
                    b_check = False
                    ct_str += ",b"
                End If
                If f_check = True Then
                    e = e + "$f" + d805f
                    f_check = False
                    ct_str += ",f"
                End If
                ' Existing a, b and f subfields take the given values, every other subfield is
                ' copied, and ct_str records each code in line order.
                For i As Integer = 1 To fld_a.Length - 1
                    subcode = fld_a(i).Substring(0, 1)
                    If subcode = "a" Then
                        e = e + "$a" + d805a
                        ct_str += ",a"
                    ElseIf subcode = "b" Then
                        e = e + "$b" + d805b
                        ct_str += ",b"
                    ElseIf subcode = "f" Then
                        e = e + "$f" + d805f
                        ct_str += ",f"
                    Else
                        e = e + "$" + fld_a(i)
                        ct_str = ct_str + "," + subcode
                    End If
                Next

                ' Example: "=805  \\$bX$cY" with d805a "A" and d805b "B" gives e "805
                ' \\$aA$bB$cY" and ct_str "a,b,c". For each code in a_cut, every remaining
                ' subfield with that code is taken, and cleared pieces stop a code listed twice
                ' from copying them again.
                Dim fld_cut() As String = e.Split("$")
                Dim a_cut() As String = ct_str.Split(",")
                e = fld_cut(0)
                For subcon As Integer = 0 To a_cut.Length - 1
                    For subcon_n As Integer = 1 To fld_cut.Length - 1
                        If fld_cut(subcon_n).Length > 0 Then
                            subcode = fld_cut(subcon_n).Substring(0, 1)
                            If subcode = a_cut(subcon) Then
                                e = e + "$" + fld_cut(subcon_n)
                                fld_cut(subcon_n) = ""
                            End If
                        End If
                    Next
                Next

                marc_str(R_N) = "=" + e
            End If
        Next
        Return c
    End Function


    ''' <summary>
    ''' Merges d805, a subfield list such as "aNew$fX", into every "=805  " line. A code already
    ''' present has every subfield of that code replaced by the new one, and the other codes are
    ''' appended at the end in d805's order. Always returns 0.
    ''' </summary>
    Public Function process_cmarc805(ByRef marc_str() As String, ByVal d805 As String) As Integer

        Dim cut_str As String = ""
        Dim c As Integer = 0
        Dim e As String = ""

        Dim fld_rg As New Regex("=805  ")
        Dim rg_a As New Regex(Regex.Escape("$a"))
        Dim n_fld As String = ""

        Dim a_check As Boolean = False
        Dim f_check As Boolean = False
        Dim b_check As Boolean = False
        Dim fld_d805() As String = d805.Split("$")
        Dim fld_a() As String
        Dim subcode As String

        Dim fld_code As String
        Dim fld_correct As String = ""
        Dim fld_atom As String
        Dim fld_code_only As String = ""
        For R_N As Integer = 0 To marc_str.Length - 1
            If fld_rg.IsMatch(marc_str(R_N)) = True Then
                e = marc_str(R_N)
                n_fld = marc_str(R_N)
                If Not n_fld.Trim() = "" Then
                    subcode = ""
                    fld_code = ""
                    fld_correct = ""
                    For Each fld_atom In fld_d805
                        fld_code = fld_atom.Substring(0, 1)
                        rg_a = New Regex(Regex.Escape("$" + fld_code))
                        ' Example: "=805  \\$aOld$cZ" with d805 "aNew$fX" becomes "=805
                        ' \\$aNew$cZ" after the first atom, then "$fX" is appended to give "=805
                        ' \\$aNew$cZ$fX". n_fld carries the rebuilt line on to the next atom.
                        If rg_a.IsMatch(n_fld) Then

                            fld_a = n_fld.Split("$")
                            e = fld_a(0)
                            For i As Integer = 1 To fld_a.Length - 1
                                subcode = fld_a(i).Substring(0, 1)
                                If subcode = fld_code Then
                                    e = e + "$" + fld_atom
                                    fld_code_only = fld_code_only + "," + fld_code
                                Else
                                    e = e + "$" + fld_a(i)
                                    fld_code_only = fld_code_only + "," + subcode
                                End If
                            Next
                            n_fld = e
                        Else
                            fld_correct = fld_correct + "$" + fld_atom
                        End If
                    Next
                    If Not fld_correct.Trim() = "" Then
                        e = e + fld_correct
                    End If
                    marc_str(R_N) = e
                End If
            End If
        Next
        Return c
    End Function

    ''' <summary>
    ''' Returns "OK" when the text contains both "=200  " and "=210  ", and an empty string
    ''' otherwise. Finding "=245  " and "=260  " gives the same empty result.
    ''' </summary>
    Public Function check_marc(ByVal marc As String) As String
        Dim e As String = ""
        If marc.IndexOf("=200  ") <> -1 And marc.IndexOf("=210  ") <> -1 Then
            e = "OK"
        ElseIf marc.IndexOf("=245  ") <> -1 And marc.IndexOf("=260  ") <> -1 Then
            e = ""
        End If
        Return e
    End Function
End Class
