''' <summary>
''' Turns ISO 2709 MARC data into line-based text, one "=TAG  value" line per field with a "=LDR"
''' line per record. It also guesses whether the data is CMARC or MARC21. b and iso2marc_type first
''' cut the input into records at each field-terminator-plus-record-terminator pair. b renders every
''' record through write_out. iso2marc_type renders records through get_marc until one shows the tag
''' pair typical of a format.
''' </summary>
Public Class iso2marc
    ''' <summary>
    ''' ISO 2709 record terminator, field terminator and subfield delimiter.
    ''' </summary>
    Public Const RECEND As Char = Chr(29)
    Public Const FLDEND As Char = Chr(30)
    Public Const SUBFLD As Char = Chr(31)
    ''' <summary>
    ''' Passed to Replace where a string is expected, the array acts as the two-character string
    ''' field terminator + record terminator, which ends each record.
    ''' </summary>
    Private searchLetters() As Char = New Char() {FLDEND, RECEND}
    Public Function b(ByVal iso_str As String) As String
        Dim newRECEND As String
        Dim sb As New System.Text.StringBuilder(iso_str.Length \ 1000)
        Dim found As Boolean
        Dim strr() As String = Nothing
        Dim str As String = ""
        found = False

        ' Escaping a literal "$" first means that, after the final "$$" to "$" step, a "$" in the
        ' output only marks a subfield.
        iso_str = iso_str.Replace("€", "{Dstrok}{grave}").Replace("$", "{dollar}").Replace("￡", "{Ostrok}G")
        iso_str = iso_str.Replace(SUBFLD, "$$")
        ' Each record boundary becomes CRLF, so splitting on CR yields one piece per record, and
        ' Trim later removes the leftover LF.
        iso_str = iso_str.Replace(searchLetters, vbCrLf)
        strr = iso_str.Split(vbCr)

        For i As Integer = 0 To strr.Length - 1
            If Trim(strr(i)) <> "" Then
                newRECEND = strr(i).ToString.Replace(vbCrLf, "").Trim()
                If found = False Then
                    sb.Append(write_out(newRECEND).ToString)
                    found = True
                Else
                    sb.Append(vbCrLf + write_out(newRECEND).ToString)
                End If
            End If
        Next
        ' Strips terminators that did not form a record boundary, then collapses the subfield
        ' marker to a single "$".
        sb = sb.Replace(FLDEND, "")
        sb = sb.Replace(RECEND, "")
        sb = sb.Replace("$$", "$")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Only input longer than 24 characters with a five-digit numeric base address is rendered;
    ''' anything else returns an empty string.
    ''' </summary>
    Public Function write_out(ByVal tag As String) As String
        Dim sb As New System.Text.StringBuilder(tag.Length \ 1000)
        If tag.Trim.Length > 24 Then
            Dim head As String = tag.Substring(0, 24)
            ' Leader positions 12 to 16 give the offset where field data starts; the directory
            ' sits between the leader and that offset.
            Dim base_address As String = head.Substring(12, 5).Trim

            If IsNumeric(base_address) AndAlso base_address.Length = 5 Then
                Dim iso_str1 As String = ""
                Dim str() As String
                Dim ret_index As Integer
                Dim dir_temp As String
                Dim i As Integer
                iso_str1 = tag.Substring(CInt(head.Substring(12, 5)))  '目次区fld

                str = iso_str1.Split(FLDEND)
                Dim directory As String = tag.Substring(24, CInt(head.Substring(12, 5)) - 24)

                If head.Length = 24 Then
                    sb.Append("=LDR  " & head & vbCrLf)
                End If

                i = 0
                ' Each directory entry is 12 characters, and its first 3 are the tag. The
                ' directory keeps its closing terminator, so "Length - 2" stops before it. E.g.
                ' base 49 gives a 25-character directory and entries at positions 0 and 12. Fields
                ' are paired with entries by order, not by offset.
                For pos As Integer = 0 To directory.Length - 2 Step 12
                    If i < str.Length Then
                        ret_index = str(i).IndexOf("$$")
                        ' Spaces in the indicators before the first subfield become "\"; fields
                        ' without "$$", or starting with it, have every space replaced.
                        If ret_index > 0 Then
                            sb.Append("=" + directory.Substring(pos, 3) + "  " + str(i).Substring(0, ret_index).Replace(" ", "\") + str(i).Substring(ret_index) + vbCrLf)
                        Else
                            sb.Append("=" + directory.Substring(pos, 3) + "  " + str(i).Replace(" ", "\") + vbCrLf)
                        End If
                        i = i + 1
                    End If
                Next

            End If


        End If
        Return sb.ToString
    End Function


    ''' <summary>
    ''' Returns the flag of the first record get_marc can classify, or "MARC21" when none matches.
    ''' </summary>
    Public Function iso2marc_type(ByVal iso_str As String) As String    '识别marc机读格式flag
        Dim strtag As String
        Dim strFlag As String = ""
        Dim found As Boolean
        Dim strr() As String = Nothing
        found = False
        iso_str = iso_str.Replace(SUBFLD, "$$")
        iso_str = iso_str.Replace(searchLetters, vbCrLf)
        strr = iso_str.Split(vbCr)
        For i As Integer = 0 To strr.Length - 1
            If Trim(strr(i)) <> "" Then
                strtag = strr(i).ToString.Replace(vbCrLf, "").Trim()
                strFlag = get_marc(strtag)
            End If
            If Not strFlag.Trim.Equals("") Then
                Exit For
            End If
        Next
        If strFlag.Trim = "" Then
            strFlag = "MARC21"
        End If
        Return strFlag.ToString
    End Function

    ''' <summary>
    ''' Renders the record the same way as write_out, without its numeric check or field-count
    ''' guard, and then labels it. Tags 200 and 210 together give "CMARC", 245 and 260 give
    ''' "MARC21", otherwise the result is empty.
    ''' </summary>
    Public Function get_marc(ByVal tag As String) As String
        Dim marc_flag As String  '识别marc机读格式flag
        Dim sb As New System.Text.StringBuilder(tag.Length \ 1000)
        marc_flag = ""
        If tag.Trim.Length > 24 Then
            Dim head As String = tag.Substring(0, 24)
            Dim iso_str1 As String = ""


            iso_str1 = tag.Substring(CInt(head.Substring(12, 5)))  '目次区fld
            Dim str() As String
            str = iso_str1.Split(FLDEND)
            Dim ret_index As Integer
            Dim directory As String = tag.Substring(24, CInt(head.Substring(12, 5)) - 24)

            If head.Length = 24 Then
                sb.Append("=LDR  " & head & vbCrLf)
            End If
            Dim i As Integer = 0
            For pos As Integer = 0 To directory.Length - 2 Step 12
                ret_index = str(i).IndexOf("$$")
                If ret_index > 0 Then
                    sb.Append("=" + directory.Substring(pos, 3) + "  " + str(i).Substring(0, ret_index).Replace(" ", "\") + str(i).Substring(ret_index) + vbCrLf)
                Else
                    sb.Append("=" + directory.Substring(pos, 3) + "  " + str(i).Replace(" ", "\") + vbCrLf)
                End If
                i = i + 1
            Next

        End If
        Dim out_tag As String = sb.ToString
        ' CMARC is tested first, so a record containing both tag pairs is labelled CMARC.
        If out_tag.IndexOf("=200  ") <> -1 AndAlso out_tag.IndexOf("=210  ") <> -1 Then
            marc_flag = "CMARC"
        ElseIf out_tag.IndexOf("=245  ") <> -1 AndAlso out_tag.IndexOf("=260  ") <> -1 Then
            marc_flag = "MARC21"
        End If

        Return marc_flag
    End Function


End Class
