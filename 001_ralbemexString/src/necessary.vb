' Counts records that fail at least one required-field rule. f first calls get_para_hashtable,
' which turns the rule text into tag_hashTable, subcode_hashTable, seq_hashTable and null_array,
' one rule per line. f then splits the input into records at "=LDR ", gives each record one slot
' per rule, blanks a slot when some row satisfies its rule, and counts the record if any slot
' stays filled. The count is returned as a string.
Imports System.Text
Public Class necessary
    ''' <summary>
    ''' Every tag named in a rule, as both key and value; a tag is either exact, like "200", or a
    ''' digit plus "XX", matching any tag with that first digit.
    ''' </summary>
    Private tag_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Tag to the subfield codes a matching row must all contain; tags absent here are satisfied by
    ''' presence alone.
    ''' </summary>
    Private subcode_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Tag to the index of the first rule line naming it, stored as text and converted back when
    ''' used to index temp_array.
    ''' </summary>
    Private seq_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Each rule line's tag group followed by a comma, in rule order; f splits it into one slot per
    ''' rule.
    ''' </summary>
    Private null_array As String = ""

    Public Function f(ByVal marc_str As String, ByVal marc_type As String) As String
        Dim count As Integer = 0
        Dim marc_lines As String()
        Dim marc_temp As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))
        Dim marc_hashTable As String()
        Dim return_marc As String = ""
        Dim cccii As String = ""
        marc_hashTable = {"=LDR "}
        tag_hashTable = get_para_hashtable(marc_type)
        ' Splitting removes the "=LDR " marker, so it is put back on each piece; with a single
        ' piece the whole input is used as is. With several pieces, text before the first marker
        ' becomes a record of its own. Input yielding no pieces returns "0".
        marc_lines = marc_str.Split(marc_hashTable, StringSplitOptions.RemoveEmptyEntries)

        For Each marc_line In marc_lines
            If marc_lines.Count = 1 Then
                marc_line = marc_str
            Else
                marc_line = "=LDR " + marc_line
            End If
            Dim tag_array As String() = marc_line.Split(New Char() {vbLf})
            Dim temp_row As String = ""
            Dim tag As String = ""
            Dim tag_point As String = ""
            Dim ctrl_code As String = ""
            Dim removed As Boolean = True

            ' A fresh slot array per record: slot k holds rule k's tag group and is blanked once
            ' met. With no rules null_array is empty and Substring throws.
            Dim temp_array As String() = null_array.Substring(0, null_array.Length - 1).Split(New Char() {","c})
            Dim delete_array As New ArrayList
            Dim seq_array As New ArrayList
            For Each tag_row As String In tag_array
                tag_row = tag_row.Replace(vbCr, "")
                ' Rows of 8 characters or fewer are ignored; the tag is the three characters after
                ' the first.
                If tag_row.Length > 8 Then
                    tag = tag_row.Substring(1, 3)
                    tag_point = tag_row.Substring(1, 1) + "XX"

                    ' The exact tag is tried before its first-digit "XX" form, so a row counts
                    ' toward one rule only.
                    If tag_hashTable.ContainsKey(tag) Then
                        If subcode_hashTable.ContainsKey(tag) Then
                            delete_array.Add(tag_row)
                            seq_array.Add(tag)
                        Else
                            ' Without a subfield requirement, the row's presence alone satisfies
                            ' its rule.
                            temp_array(seq_hashTable(tag)) = ""
                        End If

                    ElseIf tag_hashTable.ContainsKey(tag_point) Then
                        If subcode_hashTable.ContainsKey(tag_point) Then
                            delete_array.Add(tag_row)
                            seq_array.Add(tag_point)
                        Else
                            temp_array(seq_hashTable(tag_point)) = ""
                        End If
                    End If
                End If
            Next

            For i As Integer = 0 To delete_array.Count - 1
                ' Rows needing subfields are checked only while their rule is unmet; one row
                ' holding "$" plus every required code is enough. Under rule "200;ab", a 200 row
                ' with "$a" and "$b" clears the slot, one with only "$a" does not.
                If Not temp_array(seq_hashTable(seq_array(i))) = "" Then
                    Dim found As Boolean = True
                    temp_row = subcode_hashTable(seq_array(i))

                    For j As Integer = 0 To temp_row.Length - 1
                        ctrl_code = "$" + temp_row.Substring(j, 1)
                        If delete_array(i).IndexOf(ctrl_code) = -1 Then
                            found = False
                        End If
                    Next
                    If found = True Then
                        temp_array(seq_hashTable(seq_array(i))) = ""
                    End If
                End If
            Next

            ' Any slot still non-empty means a rule failed, so the record is counted once however
            ' many rules failed.
            For Each element As String In temp_array
                If Not element = "" Then
                    removed = False
                End If
            Next

            If Not removed Then
                count += 1
            End If

        Next

        Return count.ToString

    End Function

    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)
        ' Rule lines are separated by "!!#=#!!"; each reads "tags;codes", where tags lists
        ' alternatives joined by "|", any one of which satisfies the rule, and codes is optional.
        para = para.Replace("!!#=#!!", vbCrLf)
        ' null_array and the dictionaries are reset here, so each call applies its own rules.
        ' Within one call, existing keys are never overwritten.
        null_array = ""
        tag_hashTable.Clear()
        subcode_hashTable.Clear()
        seq_hashTable.Clear()
        Dim marc_para_lines As String() = para.Split(New Char() {vbCr})

        Dim subcode_rows As String()
        Dim subcode_array As String()
        Dim cccii_tag_str As String 'every mark record is store in cccii_tag_str

        Dim row As Integer = 0
        Dim line As String = ""
        Dim line_big As String = ""
        Dim ctrlcode As String = "'"

        For Each cccii_tag_str In marc_para_lines
            If cccii_tag_str.Trim <> "" Then
                cccii_tag_str = cccii_tag_str.Replace(vbLf, "")
                cccii_tag_str = cccii_tag_str.Replace(vbCr, "")
                Dim tag_array As String() = cccii_tag_str.Split(New Char() {";"c})
                For i As Integer = 0 To tag_array.Length - 1
                    If i = 0 Then
                        subcode_rows = tag_array(i).Split(New Char() {"|"c})
                        ' Appended once per non-blank line, in step with row, so slot positions
                        ' and seq_hashTable values agree.
                        null_array = null_array + tag_array(i) + ","
                        For j As Integer = 0 To subcode_rows.Length - 1
                            line = subcode_rows(j)
                            ' A tag repeated in a later rule keeps the first rule's index, so a
                            ' row with that tag can satisfy only that first rule.
                            If Not tag_hashTable.ContainsKey(line) Then
                                tag_hashTable.Add(line, line)
                                If Not seq_hashTable.ContainsKey(line) Then
                                    seq_hashTable.Add(line, row)
                                End If
                                ' Each new tag, and below each tag with its codes, is written to
                                ' the console.
                                Console.WriteLine("{0}", line)
                            End If
                        Next
                    ElseIf i = 1 Then
                        line_big = tag_array(i)
                        subcode_array = tag_array(0).Split(New Char() {"|"c})
                        For j As Integer = 0 To subcode_array.Length - 1
                            line = subcode_array(j)
                            If Not subcode_hashTable.ContainsKey(line) Then
                                ' Every tag of the group gets the same required codes.
                                subcode_hashTable.Add(line, line_big)
                                Console.WriteLine("{0};{1};", line, line_big)
                            End If
                        Next
                    End If
                Next
                row += 1
            End If
        Next

        Return tag_hashTable

    End Function

End Class
