' Converts a list of mnemonic text lines into ISO 2709 exchange format. Each record starts with a
' leader line and ends at a blank line or at the end of the list. Control and data fields are
' encoded with the given encoding and listed in a directory of tag, byte length and start offset.
' After the last record, the end-of-file character is appended. check_marc runs once over the
' whole text and decides whether backslashes inside three tags become spaces.
Imports System.Text

Public Class marc2iso
    ''' <summary>
    ''' These are the ISO 2709 delimiters: end of file, record terminator, field terminator and
    ''' subfield delimiter.
    ''' </summary>
    Public Const FILEEND As Char = ChrW(26)
    Public Const RECEND As Char = ChrW(29)
    Public Const FLDEND As Char = ChrW(30)
    Public Const SUBFLD As Char = ChrW(31)
    Public Function c(ByVal marc_str As String(), ByVal enc As System.Text.Encoding) As String
        Dim sb As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))
        Dim chk_fld As String = ""
        Dim tag As String = ""
        Dim datafield As String = ""
        Dim fldinfo As String = ""
        Dim no_of_bytes As String = ""
        Dim indicator As String = ""
        Dim leader_start As String = ""
        Dim leader_end As String = ""
        Dim leadline As String = ""
        Dim entrymap As String = ""
        Dim leader As String = ""
        Dim marc, chk_result As String
        Dim data_length As Integer = 0
        Dim marc_length As Long = 0
        Dim chk_end As Integer = 0
        Dim record_length As Integer = 0
        Dim total_byte As Integer = 0
        Dim first_look As Boolean = False
        Dim leader_look As Boolean = False
        marc = Join(marc_str, vbCrLf)
        chk_result = check_marc(marc)
        For row As Integer = 0 To marc_str.Length - 1
            tag = marc_str(row).ToString
            tag = tag.TrimEnd
            datafield = tag
            ' A blank line after a leader closes the record. A blank line with no open record is
            ' ignored.
            If Trim(datafield) = "" And leader_look Then
                entrymap += FLDEND
                ' Despite its name, this is the directory length plus the 24-character leader,
                ' that is, the base address of the data. total_byte is the full record length in
                ' bytes: directory, data, record terminator and leader.
                record_length = entrymap.Length + 24
                total_byte = enc.GetBytes(entrymap + leadline).Length + 1 + 24
                ' Line columns 11–17 and 23 onward are kept. Columns 18–22 are replaced by the
                ' base address, and the 5-digit total_byte is put in front to complete the leader.
                leader = leader_start + Format(record_length, "00000") & leader_end
                While leader.Length < 19
                    leader = leader & " "
                End While
                sb.Append(Format(total_byte, "00000") & leader.Replace("\", " ") & entrymap & leadline & RECEND)
                tag = ""
                fldinfo = ""
                indicator = ""
                entrymap = ""
                leadline = ""
                leader_start = ""
                leader_end = ""
                data_length = 0
                leader_look = False
                chk_end = 0
                record_length = 0
            Else
                If Not Trim(datafield) = "" Then
                    fldinfo = datafield.Substring(1, 3)
                    If Not leader_look Then
                        ' The first non-blank line of each record is always taken as the leader,
                        ' whatever its tag.
                        leader_start = datafield.Substring(11, 7)
                        leader_end = datafield.Substring(23)
                        leader_look = True
                    Else

                        If datafield.Length > 6 Then
                            ' Padding ensures Substring(8, 1) cannot run past the end of a short
                            ' line.
                            marc = datafield & "                 "
                            ' No "$" at column 8 marks a control field: everything from column 6
                            ' is kept, with "\" turned into spaces.
                            If Not marc.Substring(8, 1) = "$" Then
                                indicator = datafield.Substring(6).Replace("\", " ") & FLDEND
                            ElseIf chk_result = "OK" And (fldinfo = "100" Or fldinfo = "105" Or fldinfo = "110") Then
                                indicator = (datafield.Substring(6, 2).Replace("\", " ") & datafield.Substring(8)).Replace("\", " ").Replace("$", SUBFLD) & FLDEND
                                ' Replacing "$" with the subfield delimiter comes first, so
                                ' "{dollar}" can then restore a literal dollar sign without it
                                ' being read as a subfield mark.
                                indicator = indicator.Replace("{Ostrok}G", "￡").Replace("{dollar}", "$").Replace("{Dstrok}{grave}", "€")
                            Else
                                indicator = (datafield.Substring(6, 2).Replace("\", " ") & datafield.Substring(8)).Replace("$", SUBFLD) & FLDEND
                                indicator = indicator.Replace("{Ostrok}G", "￡").Replace("{dollar}", "$").Replace("{Dstrok}{grave}", "€")
                            End If
                            ' Each directory entry is tag, 4-digit byte length and 5-digit start.
                            ' For example, a first field of 20 bytes gives "001002000000", and the
                            ' next field starts at 00020.
                            entrymap = entrymap + fldinfo + Format(enc.GetBytes(indicator).Length, "0000") + Format(data_length, "00000")
                            data_length = data_length + enc.GetBytes(indicator).Length
                            leadline = leadline + no_of_bytes + indicator
                        End If
                    End If
                End If
            End If
        Next
        ' Emits the last record when the list does not end with a blank line.
        If leader_look Then
            entrymap += FLDEND
            record_length = entrymap.Length + 24
            total_byte = enc.GetBytes(entrymap + leadline).Length + 1 + 24
            leader = leader_start + Format(record_length, "00000") & leader_end
            While leader.Length < 19
                leader = leader & " "
            End While
            sb.Append(Format(total_byte, "00000") & leader.Replace("\", " ") & entrymap & leadline & RECEND)
        End If
        sb.Append(FILEEND)
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Returns "OK" only when both "=200  " and "=210  " occur in the text, and "" in every other
    ''' case.
    ''' </summary>
    Public Function check_marc(ByVal marc As String) As String
        Dim chk_result As String = ""
        If Not (marc.IndexOf("=200  ") = -1 Or marc.IndexOf("=210  ") = -1) Then
            chk_result = "OK"
        Else
            If Not (marc.IndexOf("=245  ") = -1 Or marc.IndexOf("=260  ") = -1) Then
                chk_result = ""
            End If
        End If
        Return chk_result
    End Function
End Class
