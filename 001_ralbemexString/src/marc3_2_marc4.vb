''' <summary>
''' Moves fields between the 4-tag and 5-tag ranges of tagged text lines in either direction, using
''' a table of tag pairs with replacement text for the two characters after the tag's spaces. d
''' reloads both dictionaries through get_para_hashtable, which fills tag_hashTable and, as a side
''' effect, point_hashTable, then rebuilds the text line by line. version chooses which range is
''' translated; the other range is copied and all other lines pass through unchanged.
''' </summary>
Public Class marc3_2_marc4
    Private tag_hashTable As New Dictionary(Of String, String)
    Private point_hashTable As New Dictionary(Of String, String)
    Private null_array As String = ""

    ''' <summary>
    ''' Returns how many fields had their tag swapped; the rewritten text comes back through
    ''' marc_data with CRLF line ends. Both tables are loaded again from para on every call.
    ''' </summary>
    Public Function d(ByVal marc_str As String(), ByRef marc_data As String, ByVal version As String, ByVal para As String) As Integer
        Dim line As String
        Dim row_num As Integer = 0
        Dim marc_temp As String = ""
        Dim tag As String = ""
        Dim subcode As String = ""
        Dim inter As String = ""

        tag_hashTable = get_para_hashtable(para)

        For Each line In marc_str
            If line.Trim <> "" Then
                If line.Trim.Length > 2 Then
                    ' The character after the leading "=" is the tag's first digit; only tags
                    ' starting with 4 or 5 go through translation.
                    subcode = line.Substring(1, 1)
                    If subcode = "4" Or subcode = "5" Then
                        ' With "MARC三版" 5-tags are translated and 4-tags copied, with "MARC四版" the
                        ' reverse; any other value drops every 4- and 5-tag line, since neither
                        ' branch appends it.
                        If version = "MARC三版" Then
                            tag = line.Substring(1, 3)
                            If subcode = "5" Then
                                ' A tag in the translated range with no table entry is dropped
                                ' from the output, not copied.
                                If tag_hashTable.ContainsKey(tag) Then
                                    ' The first 8 characters are rebuilt: with 510 mapped to 410
                                    ' and point "cd", "=510  ab$aX" becomes "=410  cd$aX". A
                                    ' shorter line reaching here makes Substring throw.
                                    marc_temp = marc_temp + "=" + tag_hashTable(tag) + "  " + point_hashTable(tag) + line.Substring(8) + vbCrLf
                                    row_num += 1
                                Else
                                End If
                            ElseIf subcode = "4" Then
                                marc_temp = marc_temp + line + vbCrLf
                            End If
                        ElseIf version = "MARC四版" Then
                            tag = line.Substring(1, 3)
                            If subcode = "4" Then
                                If tag_hashTable.ContainsKey(tag) Then
                                    marc_temp = marc_temp + "=" + tag_hashTable(tag) + "  " + point_hashTable(tag) + line.Substring(8) + vbCrLf
                                    row_num += 1
                                Else
                                End If
                            ElseIf subcode = "5" Then
                                marc_temp = marc_temp + line + vbCrLf
                            End If
                        End If
                    Else
                        marc_temp = marc_temp + line + vbCrLf
                    End If
                Else
                    marc_temp = marc_temp + line + vbCrLf
                End If
            Else
                ' Blank lines are kept as empty lines.
                marc_temp = marc_temp + vbCrLf
            End If
        Next

        marc_data = marc_temp

        Return row_num

    End Function

    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)
        ' Entries are split by "#" and written "A;B=X;Y": A maps to B with point Y, B maps to A
        ' with point X. For "510;410=ab;cd", 510 maps to 410 with "cd" and 410 to 510 with "ab".
        Dim marc_para_lines As String() = para.Split(New Char() {"#"c})
        Dim cccii_tag_str As String
        Dim tag_exchange_array As String()
        Dim tag_array As String()
        Dim exchange_array As String()
        tag_hashTable.Clear()
        point_hashTable.Clear()

        For Each cccii_tag_str In marc_para_lines
            ' An entry without "=", or with fewer than two ";" parts on either side, throws
            ' IndexOutOfRangeException.
            If cccii_tag_str.Trim <> "" Then
                tag_exchange_array = cccii_tag_str.Split(New Char() {"="c})
                tag_array = tag_exchange_array(0).ToString.Split(New Char() {";"c})
                exchange_array = tag_exchange_array(1).ToString.Split(New Char() {";"c})
                ' Keys enter both dictionaries together, so every tag found in tag_hashTable has a
                ' point; a tag seen again keeps its first pair.
                If Not tag_hashTable.ContainsKey(tag_array(0).ToString) Then
                    tag_hashTable.Add(tag_array(0).ToString, tag_array(1).ToString)
                    point_hashTable.Add(tag_array(0).ToString, exchange_array(1).ToString)
                End If
                If Not tag_hashTable.ContainsKey(tag_array(1).ToString) Then
                    tag_hashTable.Add(tag_array(1).ToString, tag_array(0).ToString)
                    point_hashTable.Add(tag_array(1).ToString, exchange_array(0).ToString)
                End If
            End If
        Next

        Return tag_hashTable

    End Function
End Class
