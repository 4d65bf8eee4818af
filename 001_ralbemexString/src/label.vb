' Turns mnemonic bibliographic records into an HTML table of labels. get_para_hashtable first
' parses a field list into the shared dictionaries and slot count. marc2label and marc2label_nctu
' then read each record's lines and keep the ones whose tag is listed. They sort each kept line's
' subfields into listed positions and spread the values over a fixed number of label lines. Each
' kept field line becomes one table cell, and cells are grouped max to a row. Both render methods
' depend on get_para_hashtable having run on the same instance, which they do by calling it first.
Imports System.Text

''' <summary>
''' Builds HTML label sheets from mnemonic text records. The four dictionaries and null_array
''' are filled by get_para_hashtable, which clears them first, so each call uses its own field
''' list.
''' </summary>
Public Class label
    ''' <summary>
    ''' Keys are tag plus subfield code, one for each listed field-list line with a code.
    ''' get_para_hashtable returns this same object, so assigning its result back here changes
    ''' nothing.
    ''' </summary>
    Private tag_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Maps tag plus code to the zero-based field-list line it came from. The Integer is stored as
    ''' text and converted back to Integer wherever it is used as an array index.
    ''' </summary>
    Private seq_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Used as a set of wanted tags: only record lines whose tag is a key here reach the subfield
    ''' stage.
    ''' </summary>
    Private repair_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Holds tag plus code mapped to subfield text that is dropped when a subfield's trimmed text
    ''' equals it exactly.
    ''' </summary>
    Private no_show_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Holds one comma per field-list line that has a code. Dropping the last comma and splitting
    ''' gives one empty string per slot: ",,," gives three. With an empty field list the Substring
    ''' length is -1 and it throws.
    ''' </summary>
    Private null_array As String = ""

    ''' <summary>
    ''' Produces a cell for every kept field line, not one per record. Each cell is a nested table
    ''' with one row per slot. line_enter = "False" places whole values; any other value breaks
    ''' values at dots. show = "Y" copies the last slot's value up into the first blank slot.
    ''' </summary>
    Public Function marc2label(ByVal marc_str As String, ByVal marc_type As String, ByVal max As Integer, ByVal show As String, ByVal line_enter As String) As String
        ' Only a starting capacity, since the builder grows as needed. For a 200,000-character
        ' input this is 300; short inputs give 0.
        Dim sb As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))
        Dim RN As String() = {"=LDR "}
        Dim rnary() As String
        Dim a_rec As String
        Dim subcode As String = ""
        Dim tag001 As String = ""
        Dim first_line_null As String = ""
        Dim rowno As Integer = 0
        Dim total_rec As Integer = 0
        tag_hashTable = get_para_hashtable(marc_type, first_line_null)

        sb.Append("<table border = 0>" & vbCrLf)
        ' Records are the text between "=LDR " markers. RemoveEmptyEntries drops the empty piece
        ' before a leading marker, but text before the first marker still counts as a record.
        rnary = marc_str.Split(RN, StringSplitOptions.RemoveEmptyEntries)
        For Each a_rec In rnary
            Dim itemarr() As String = a_rec.Split(vbLf)
            Dim tag As String = ""
            Dim idata As String = ""
            Dim key As String = ""
            Dim tagfield As String = ""
            Dim datafield As String = ""
            Dim rec_tag As String = ""
            ' appendary starts as the same array object as appendart, so the write to appendary(0)
            ' below changes the template itself.
            Dim appendart() As String = null_array.Substring(0, null_array.Length - 1).Split(",")
            Dim appendary() As String = appendart
            Dim pt As New ArrayList
            Dim line_no As Integer = 0
            Dim tagrow As Integer = 0
            Dim rowend As Boolean = True
            Dim holdervar() As String
            Dim subfields() As String
            Dim holder As String
            ' Tag is taken from columns 1–3, after the leading "=". Lines of 8 characters or fewer
            ' are skipped, and CR is stripped so CRLF input behaves like LF.
            For Each sa As String In itemarr
                sa = sa.Replace(vbCr, "")
                If sa.Length > 8 Then
                    tag = sa.Substring(1, 3)
                    idata = sa.Substring(8)
                    If repair_hashTable.ContainsKey(tag) Then
                        pt.Add(sa)
                    End If
                End If
            Next
            If Not first_line_null.Trim = "" Then
                ' This writes into the shared template, so every field line of this record starts
                ' with "&nbsp;" in slot 0.
                appendary(0) = first_line_null
            End If
            For ay As Integer = 0 To pt.Count - 1
                rowend = True
                ' Takes a fresh copy of the template per field line, so values from one cell never
                ' leak into the next.
                appendary = appendart.ToArray
                total_rec = appendary.Length
                ' Subfield keys are built from this line's own tag.
                rec_tag = pt(ay).Substring(1, 3)
                ' The first piece is the "=tag  ind" prefix. Its key becomes tag plus "=", which
                ' only matches if the field list has "=" as a code.
                holdervar = pt(ay).Split("$"c)
                subfields = holdervar
                ' holdervar is then reused as one bucket per listed position, all empty, sized
                ' from null_array rather than from the subfield count.
                holdervar = null_array.Substring(0, null_array.Length - 1).Split(",")
                For Each sa As String In subfields
                    If Not sa.Trim = "" Then
                        subcode = sa.Substring(0, 1)
                        key = rec_tag & subcode
                        ' A subfield is skipped only when its code has a suppress value and its
                        ' trimmed text equals it; any other text is kept as usual.
                        If no_show_hashTable.ContainsKey(key) Then
                            If no_show_hashTable(key) = sa.Substring(1).Trim Then
                            Else
                                If tag_hashTable.ContainsKey(key) Then
                                    ' A repeated code merges into one bucket: "$aA$aB" under 650;a
                                    ' at position 0 gives holdervar(0) = "aA$B". The code letter
                                    ' is kept only once, at the front.
                                    If Not holdervar(seq_hashTable(key)).Trim = "" Then
                                        holdervar(seq_hashTable(key)) = holdervar(seq_hashTable(key)) + "$" + sa.Substring(1)
                                    Else
                                        holdervar(seq_hashTable(key)) = sa
                                    End If
                                End If
                            End If
                        Else
                            If tag_hashTable.ContainsKey(key) Then
                                If Not holdervar(seq_hashTable(key)).Trim = "" Then
                                    holdervar(seq_hashTable(key)) = holdervar(seq_hashTable(key)) + "$" + sa.Substring(1)
                                Else
                                    holdervar(seq_hashTable(key)) = sa
                                End If
                            End If
                        End If

                    End If
                Next
                datafield = ""
                ' This is the fallback for the show = "Y" search below. It is kept only when no
                ' slot before the last is blank.
                tagrow = total_rec - 2
                For Each sa As String In holdervar
                    If Not sa.Trim = "" Then
                        subcode = sa.Substring(0, 1)
                        tagfield = sa.Substring(1)
                        key = rec_tag & subcode
                        ' Splits the merged bucket back into its separate values. The key is
                        ' rebuilt from the bucket's leading code letter.
                        Dim brr() As String = tagfield.Split("$")
                        For Each br As String In brr
                            If tag_hashTable.ContainsKey(key) Then
                                If line_enter = "False" Then
                                    ' The last listed position goes straight to the last slot, so
                                    ' a later repeat replaces an earlier one. Other positions take
                                    ' the first empty slot from 0 to total_rec - 2, in value order
                                    ' rather than position order. With every such slot full, the
                                    ' value is dropped.
                                    If seq_hashTable(key) = total_rec - 1 Then
                                        appendary(seq_hashTable(key)) = br
                                    Else
                                        For i As Integer = 0 To total_rec - 2
                                            If appendary(i) = "" Then
                                                appendary(i) = br
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Else

                                    ' Breaks a value at dots, but keeps a dot followed by a
                                    ' digit inside the line: "813.4.C45" gives "813.4" then
                                    ' ".C45". An empty piece, from two dots in a row or a
                                    ' trailing dot, keeps its dot in the line too.
                                    Dim data_tag As String() = br.Split(".")
                                    holder = ""
                                    Dim titleread As Boolean = False
                                    For i As Integer = 0 To data_tag.Length - 1
                                        If i = 0 Then
                                            holder = data_tag(i)
                                        Else
                                            If data_tag(i) = "" OrElse IsNumeric(data_tag(i).Substring(0, 1)) Then
                                                holder = holder & "." & data_tag(i)
                                            Else

                                                For ayno As Integer = 0 To total_rec - 2
                                                    If appendary(ayno) = "" Then
                                                        appendary(ayno) = holder
                                                        Exit For
                                                    End If
                                                Next
                                                holder = "." & data_tag(i)
                                            End If
                                        End If
                                    Next
                                    If Not holder.Trim = "" Then
                                        ' The final dot piece follows the same rule as whole
                                        ' values: it goes to the last slot for the last position,
                                        ' otherwise to the first empty earlier slot.
                                        If seq_hashTable(key) = total_rec - 1 Then
                                            appendary(seq_hashTable(key)) = holder
                                        Else
                                            For ayno As Integer = 0 To total_rec - 2
                                                If appendary(ayno) = "" Then
                                                    appendary(ayno) = holder
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        holder = ""
                                    End If

                                End If
                                ' Writes a trace line to the console for every placed value: the
                                ' key, the bucket and the single value.
                                Console.WriteLine("tag = {0};data = {1}=== {2};", key, sa, br)
                            End If
                        Next
                    End If
                Next
                If rowend Then
                    ' Example with 5 slots ["Smith","Title","","","QA76"]: the first blank is slot
                    ' 2, so it becomes "QA76". The last slot keeps its value, since it is copied
                    ' rather than moved.
                    If show = "Y" Then
                        For i As Integer = 0 To appendary.Length - 1

                            If appendary(i).Trim = "" Then
                                tagrow = i
                                Exit For
                            End If
                        Next
                        If tagrow < total_rec - 1 Then
                            appendary(tagrow) = appendary(total_rec - 1)
                        End If
                    End If

                    line_no = 0
                    ' Every slot becomes one inner row, even a blank one, so all cells have
                    ' total_rec rows and line up in height. Each text is followed by "&nbsp;".
                    For Each sa As String In appendary
                        If sa.Trim = "" Then
                            sa = "&nbsp;"
                        End If
                        If line_no = 0 Then
                            datafield = "<TD><TABLE><TR><TD>" & vbCrLf & sa & "&nbsp;</TD></TR>"
                        Else
                            datafield = datafield & "<TR><TD>" & sa & "&nbsp;</TD></TR>"
                        End If
                        line_no = line_no + 1
                    Next
                    If Not datafield = "" Then
                        datafield = datafield + "</TABLE></TD>" & vbCrLf
                    End If
                    ' rowno counts cells in the open row. Cell 0 opens a <TR>, and cell max -
                    ' 1 closes it and resets the count; with max = 1 one cell does both.
                    If rowno = 0 Then
                        datafield = "<TR>" + datafield & vbCrLf
                    End If
                    If (rowno + 1) = max Then
                        rowno = -1
                        datafield = datafield & "</TR>" & vbCrLf
                    End If
                    rowno = rowno + 1
                    sb.Append(datafield)
                End If
            Next
        Next
        ' Closes a last row that is not full.
        If Not rowno = 0 Then
            sb.Append("</TR>" & vbCrLf)
        End If
        sb.Append("</table>")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Same selection and bucketing as marc2label, but with a fixed 8-line label. Values fill from
    ''' slot 1, and lines are joined with &lt;BR&gt; inside a single &lt;TD&gt;. Short labels are
    ''' padded at the top, so every cell renders 8 lines. first_line_null and show do not affect the
    ''' output here.
    ''' </summary>
    Public Function marc2label_nctu(ByVal marc_str As String, ByVal marc_type As String, ByVal max As Integer, ByVal show As String, ByVal line_enter As String) As String
        Dim sb As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))
        Dim RN As String() = {"=LDR "}
        Dim rnary() As String
        Dim a_rec As String
        Dim subcode As String = ""
        Dim tag001 As String = ""
        Dim first_line_null As String = ""
        Dim rowno As Integer = 0
        Dim total_rec As Integer = 0
        tag_hashTable = get_para_hashtable(marc_type, first_line_null)

        sb.Append("<table border = 0>" & vbCrLf)
        rnary = marc_str.Split(RN, StringSplitOptions.RemoveEmptyEntries)
        For Each a_rec In rnary
            Dim itemarr() As String = a_rec.Split(vbLf)
            Dim tag As String = ""
            Dim idata As String = ""
            Dim key As String = ""
            Dim tagfield As String = ""
            Dim datafield As String = ""
            Dim rec_tag As String = ""
            Dim addtional_br As String = ""
            ' Seven commas give eight empty strings, so total_rec is 8 here whatever the field
            ' list holds.
            Dim appendart() As String = ",,,,,,,".Split(",")
            Dim appendary() As String = appendart
            Dim pt As New ArrayList
            Dim line_no As Integer = 0
            Dim no_of_lines As Integer = 0
            Dim rowend As Boolean = True
            Dim holdervar() As String
            Dim subfields() As String
            Dim holder As String
            For Each sa As String In itemarr
                sa = sa.Replace(vbCr, "")
                If sa.Length > 8 Then
                    tag = sa.Substring(1, 3)
                    idata = sa.Substring(8)
                    If repair_hashTable.ContainsKey(tag) Then
                        pt.Add(sa)
                    End If
                End If
            Next
            For ay As Integer = 0 To pt.Count - 1
                rowend = True
                appendary = appendart.ToArray
                total_rec = appendary.Length
                rec_tag = pt(ay).Substring(1, 3)
                holdervar = pt(ay).Split("$"c)
                subfields = holdervar
                holdervar = null_array.Substring(0, null_array.Length - 1).Split(",")
                For Each sa As String In subfields
                    If Not sa.Trim = "" Then
                        subcode = sa.Substring(0, 1)
                        key = rec_tag & subcode
                        If no_show_hashTable.ContainsKey(key) Then
                            If no_show_hashTable(key) = sa.Substring(1).Trim Then
                            Else
                                If tag_hashTable.ContainsKey(key) Then
                                    If Not holdervar(seq_hashTable(key)).Trim = "" Then
                                        holdervar(seq_hashTable(key)) = holdervar(seq_hashTable(key)) + "$" + sa.Substring(1)
                                    Else
                                        holdervar(seq_hashTable(key)) = sa
                                    End If
                                End If
                            End If
                        Else
                            If tag_hashTable.ContainsKey(key) Then
                                If Not holdervar(seq_hashTable(key)).Trim = "" Then
                                    holdervar(seq_hashTable(key)) = holdervar(seq_hashTable(key)) + "$" + sa.Substring(1)
                                Else
                                    holdervar(seq_hashTable(key)) = sa
                                End If
                            End If
                        End If

                    End If
                Next
                datafield = ""
                For Each sa As String In holdervar
                    If Not sa.Trim = "" Then
                        subcode = sa.Substring(0, 1)
                        tagfield = sa.Substring(1)
                        key = rec_tag & subcode
                        Dim brr() As String = tagfield.Split("$")
                        For Each br As String In brr
                            If tag_hashTable.ContainsKey(key) Then
                                If line_enter = "False" Then
                                    ' Slot 0 is skipped for whole values, so the first value lands
                                    ' on slot 1. Values beyond slot 7 are dropped.
                                    For i As Integer = 1 To total_rec - 1
                                        If appendary(i) = "" Then
                                            appendary(i) = br
                                            Exit For
                                        End If
                                    Next
                                Else

                                    Dim data_tag As String() = br.Split(".")
                                    holder = ""
                                    Dim titleread As Boolean = False
                                    For i As Integer = 0 To data_tag.Length - 1
                                        If i = 0 Then
                                            holder = data_tag(i)
                                        Else
                                            If data_tag(i) = "" OrElse IsNumeric(data_tag(i).Substring(0, 1)) Then
                                                holder = holder & "." & data_tag(i)
                                            Else

                                                ' Same dot-breaking as marc2label, except that every
                                                ' piece, the last included, takes the first empty
                                                ' line from 0 to total_rec - 1.
                                                For ayno As Integer = 0 To total_rec - 1
                                                    If appendary(ayno) = "" Then
                                                        appendary(ayno) = holder
                                                        Exit For
                                                    End If
                                                Next
                                                holder = "." & data_tag(i)
                                            End If
                                        End If
                                    Next
                                    If Not holder.Trim = "" Then
                                        For ayno As Integer = 0 To total_rec - 1
                                            If appendary(ayno) = "" Then
                                                appendary(ayno) = holder
                                                Exit For
                                            End If
                                        Next
                                        holder = ""
                                    End If

                                End If
                                Console.WriteLine("tag = {0};data = {1}=== {2};", key, sa, br)
                            End If
                        Next
                    End If
                Next
                If rowend Then
                    line_no = 0
                    no_of_lines = 0
                    addtional_br = ""
                    ' Keeps the line count at 8. With slot 5 blank, slots 0–5 (6 lines) print
                    ' after two <BR>s. With slot 5 filled and slot 6 blank, slots 0–6 (7 lines)
                    ' print after one <BR>. Otherwise all 8 print.
                    If appendary(5).Trim = "" Then
                        addtional_br = "<BR><BR>"
                        no_of_lines += 2
                    Else
                        If appendary(6).Trim = "" Then
                            addtional_br = "<BR>"
                            no_of_lines += 1
                        End If
                    End If
                    Dim det As String
                    For i As Integer = 0 To appendary.Length - 1 - no_of_lines
                        det = appendary(i)
                        If det.Trim = "" Then
                            det = "&nbsp;"
                        Else
                            det = det & "&nbsp;"
                        End If
                        If line_no = 0 Then
                            datafield = addtional_br & det
                        Else
                            datafield = datafield & "<BR>" & det
                        End If
                        line_no = line_no + 1
                    Next
                    If Not datafield = "" Then
                        datafield = "<TD>" + datafield & "</TD>" & vbCrLf
                    End If
                    ' Same row grouping as in marc2label: cell 0 opens a <TR> and cell max - 1
                    ' closes it.
                    If rowno = 0 Then
                        datafield = "<TR>" + datafield & vbCrLf
                    End If
                    If (rowno + 1) = max Then
                        rowno = -1
                        datafield = datafield & "</TR>" & vbCrLf
                    End If
                    rowno = rowno + 1
                    sb.Append(datafield)
                End If
            Next
        Next
        sb.Append("</table>")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Parses the field list. Lines are separated by CR or the "!!#=#!!" marker, each
    ''' "tag;code[;value]". The tag is recorded as wanted, tag+code gets its line's position,
    ''' and value is subfield text to suppress. Add throws on a tag+code pair listed twice.
    ''' </summary>
    Public Function get_para_hashtable(ByVal para As String, ByRef first_line_null As String) As Dictionary(Of String, String)
        Dim tmpary() As String
        Dim tmp() As String
        Dim tag As String
        Dim key As String
        Dim item As String
        Dim tmp_seq As Integer
        ' The marker becomes CRLF, so splitting on CR leaves each later line starting with LF.
        ' That is why tag, key and value strip LF below.
        para = para.Replace("!!#=#!!", vbCrLf)
        tmpary = para.Split(vbCr)
        tmp_seq = 0
        tag = ""
        key = "'"
        item = ""
        null_array = ""
        tag_hashTable.Clear()
        seq_hashTable.Clear()
        repair_hashTable.Clear()
        no_show_hashTable.Clear()
        For Each sa As String In tmpary
            If Not sa.Trim = "" Then
                ' Each line has the form "tag;code;value": field 0 is the tag, field 1 the code,
                ' field 2 the suppress value. Fields after the third are ignored.
                tmp = sa.Split(";")
                For cx As Integer = 0 To tmp.Length - 1
                    If cx = 0 Then
                        tag = tmp(cx).Replace(vbLf, "")
                        If Not repair_hashTable.ContainsKey(tag) Then
                            repair_hashTable.Add(tag, tag)
                        End If
                    Else
                        If cx = 1 Then
                            item = tmp(cx)
                            key = (tag & item).Replace(vbLf, "")
                            key = key.Replace(vbCr, "")
                            tag_hashTable.Add(key, key)
                            ' Adds one comma per line with a code, giving the slot count used by
                            ' the render methods.
                            null_array = null_array & ","
                            seq_hashTable.Add(key, tmp_seq)
                            Console.WriteLine("{0};", key)
                        Else
                            If cx = 2 Then
                                item = tmp(cx)
                                Dim add_null As Integer
                                ' Only the first line can set first_line_null, and only when its
                                ' code is "!" and its value is exactly "#". That line's value "#"
                                ' is also stored as a suppress value.
                                If tmp_seq = 0 Then
                                    If tmp(1) = "!" Then
                                        If item = "#" Then
                                            add_null = 1
                                        Else
                                            add_null = 0
                                        End If
                                    Else
                                        add_null = 0

                                    End If
                                Else
                                    add_null = 0

                                End If
                                If add_null Then
                                    first_line_null = "&nbsp;"
                                End If
                                item = item.Replace(vbLf, "")
                                item = item.Replace(vbCr, "")
                                no_show_hashTable.Add(key, item)
                            End If
                        End If
                    End If
                Next
                ' Counts every non-blank line, so a line with only a tag advances positions
                ' without adding a comma to null_array.
                tmp_seq = tmp_seq + 1
            End If
        Next
        Return tag_hashTable
    End Function
End Class
