Imports System.Text
Public Class batch_modify
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so InitializeComponent has already created the
        ' components container before this instance joins the given container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            ' Joining the container lets the container dispose this component when the container
            ' itself is disposed.
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base class is disposed even if disposing the components
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer. Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region

    ''' <summary>
    ''' Maps a key to a prefix value for get_author_five; get_para_hashtable_author replaces it with
    ''' a new dictionary, while get_para_hashtable adds to the existing one, so a repeated key there
    ''' makes Add throw.
    ''' </summary>
    Dim tag_hashTable As New Dictionary(Of String, String)
    Dim seq_hashTable As New Dictionary(Of String, String)
    Dim title_hashTable As New Dictionary(Of String, String)
    Dim repair_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Maps one character to its code string; it stays Nothing until get_para_hashtable_author
    ''' runs, so get_author depends on that call happening first.
    ''' </summary>
    Dim Cutter_hashTable As Dictionary(Of String, String)
    Dim no_show_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set by batch and read by get_subcode_data to choose between the 四角號碼 rule and the prefix
    ''' rule when building a code.
    ''' </summary>
    Public model As String = ""

    Dim title_array As New ArrayList
    Dim null_array As String = ""
    ''' <summary>
    ''' Splits the input into records on "=LDR ", rewrites each record with the modify rules, and
    ''' returns every output line; records are separated by an empty element and the array ends with
    ''' one.
    ''' </summary>
    Public Function batch(ByVal marc_str As String, ByVal marc_type As String, ByVal modify As String, ByVal modelx As String) As String()
        ' This is only an initial capacity, for example 10000 characters gives 15, and the builder
        ' grows as needed.
        Dim sb As New StringBuilder(CInt(marc_str.ToString.Length / 1000 * 1.5))
        Dim marc_line() As String = New String() {"=LDR "}
        Dim str_array() As String
        ' marc_type has to be parsed before any record is processed, because get_author and
        ' get_author_five read the tables this call fills.
        tag_hashTable = get_para_hashtable_author(marc_type)
        model = modelx
        For Each str As String In marc_str.Split(marc_line, StringSplitOptions.RemoveEmptyEntries)
            str = str.Replace(Chr(13), "")
            Dim tmp_array() As String = str.Split(Chr(10))
            ' Splitting on "=LDR " strips that marker, so it is put back on the record's first
            ' line before the rules search the record.
            tmp_array(0) = "=LDR " + tmp_array(0)
            str_array = get_data(modify, tmp_array, tmp_array)
            For Each i_str As String In str_array
                ' Blank lines are dropped here, so an output record contains only non-empty lines
                ' followed by one separator line.
                If i_str.Trim = "" Then Continue For
                sb.Append(i_str.ToString() + vbLf)
            Next
            sb.Append(Chr(10))
        Next
        Dim tmp_array1() As String = sb.ToString.Split(Chr(10))
        Return tmp_array1
    End Function
    ''' <summary>
    ''' para holds rules separated by "#", each written as "sources=targets"; sources are
    ''' "tag-tag;code" and targets are "tag;code-tag;code". For each rule, the first source tag
    ''' whose line gives non-blank subfield text wins, and that text is written into every target.
    ''' </summary>
    Public Function get_data(ByVal para As String, ByVal data() As String, ByVal tmp_data As String()) As String()
        Dim start_pos As Integer
        Dim ret_str, tmp_ret_str As String
        start_pos = 0
        Dim para_s As String = ""
        For Each line As String In data
            ' para_s is a CRLF-joined copy of the record, and add_utility works on it when a
            ' target tag has to be inserted.
            para_s &= line & Chr(13) & Chr(10)
        Next

        tmp_ret_str = ""
        ret_str = ""
        For Each h_str As String In para.Split("#")
            tmp_ret_str = ""
            Dim h_array() As String = h_str.Split("=")
            Dim sub_array() As String = h_array(0).Split(";")
            For Each str2 As String In sub_array(0).Split("-")
                For Each tmp As String In data
                    ' A line only matches when it begins with "=", the tag and two spaces, for
                    ' example "=245  " for tag 245.
                    If tmp.IndexOf("=" + str2 + "  ") <> 0 Then Continue For
                    Dim tmp_str As String = ""
                    tmp_str = get_subcode_data(tmp, sub_array(1).ToString)
                    If tmp_str.Trim <> "" Then
                        ret_str += tmp_str
                        For Each h_str2 As String In h_array(1).Split("-")
                            Dim tag_array() As String = h_str2.Split(";")
                            ' A positive result from add_utility leads to tmp_data being rebuilt
                            ' from para_s, so the following edit_subcode call sees the inserted
                            ' field.
                            start_pos = New fix_ldr().add_utility(tmp_data, para_s, tag_array(0), "\\", "BEHIND", True)

                            If start_pos > 0 Then
                                ' Collapsing doubled CRLF pairs and then dropping CR leaves a text
                                ' that splits on LF into one element per line.
                                para_s = para_s.Replace(vbCrLf + vbCrLf, vbCrLf)
                                para_s = para_s.Replace(Chr(13), "")
                                tmp_data = para_s.Split(Chr(10))
                            End If
                            start_pos = New fix_ldr().edit_subcode(tmp_data, tag_array(0), tag_array(1), tmp_str, "REPLACE")
                            ' A zero result means there was no existing subfield to replace, so
                            ' the value is added instead.
                            If start_pos = 0 Then
                                start_pos = New fix_ldr().edit_subcode(tmp_data, tag_array(0), tag_array(1), tmp_str, "ADD")
                            End If

                        Next
                        tmp_ret_str = "ok"
                        Exit For
                    End If
                Next
                ' Once a source tag has produced a value, the remaining source tags of that rule
                ' are skipped.
                If tmp_ret_str = "" Then
                    Continue For
                Else
                    Exit For
                End If
            Next
        Next

        Return tmp_data
    End Function
    ''' <summary>
    ''' Without "+", it returns the untrimmed text of the first "$" segment whose code equals
    ''' subcode. With "+", for example "a+b", it collects the trimmed text of the first occurrence
    ''' of each code, in order, and turns the collected texts into a code of at most four
    ''' characters.
    ''' </summary>
    Public Function get_subcode_data(ByVal data As String, ByVal subcode As String) As String
        Dim ret_str As String = ""
        Dim ret_no_array As New System.Collections.ArrayList
        Dim tmp As String = ""
        Dim tmp_flag As String = ""
        tmp_flag = IIf(subcode.IndexOf("+"c) = -1, "", "YES")

        For Each str2 As String In subcode.Split("+")
            For Each str As String In data.Split("$")
                If str.Trim = "" Then
                    Continue For
                End If
                ' Each segment's first character is its subfield code; the segment before the
                ' first "$" holds the tag and indicators, and starts with "=".
                tmp = str.Substring(0, 1)
                If tmp = str2 Then
                    If tmp_flag = "YES" Then
                        ' A code that is missing adds nothing, so the entries after it move down
                        ' one place.
                        ret_no_array.Add(str.Substring(1).Trim)
                        Exit For
                    Else
                        ret_str += str.Substring(1)
                        Exit For
                    End If
                End If
            Next
        Next
        If tmp_flag = "YES" Then
            ' Under this model the code is built from single characters: one word of length 3, say
            ' XYZ, gives two characters from X's code and one each from Y and Z. Zero entries, or
            ' more than two, leave the result empty.
            If model = "四角號碼" Then
                If ret_no_array.Count = 1 Then
                    If ret_no_array(0).ToString.Length = 1 Then
                        ret_str = get_author(ret_no_array(0).ToString, 4)
                    ElseIf ret_no_array(0).ToString.Length = 2 Then
                        ret_str = get_author(ret_no_array(0).ToString, 2)
                    ElseIf ret_no_array(0).ToString.Length = 3 Then
                        ret_str = get_author(ret_no_array(0).ToString.Substring(0, 1), 2)
                        ret_str &= get_author(ret_no_array(0).ToString.Substring(1), 1)
                    ElseIf ret_no_array(0).ToString.Length = 4 Then
                        ret_str = get_author(ret_no_array(0).ToString, 1)
                    Else
                        ' Words longer than four characters take one code character each, and the
                        ' final cut below keeps only the first four.
                        ret_str = get_author(ret_no_array(0).ToString, 1) + "    "
                    End If
                ElseIf ret_no_array.Count = 2 Then
                    If ret_no_array(0).ToString.Length = 1 AndAlso ret_no_array(1).ToString.Length = 1 Then
                        ret_str = get_author(ret_no_array(0).ToString, 2) + get_author(ret_no_array(1).ToString, 2)
                    ElseIf ret_no_array(0).ToString.Length = 1 AndAlso ret_no_array(1).ToString.Length = 2 Then
                        ret_str = get_author(ret_no_array(0).ToString, 2) + get_author(ret_no_array(1).ToString, 1)

                    ElseIf ret_no_array(0).ToString.Length = 2 AndAlso ret_no_array(1).ToString.Length = 1 Then
                        ret_str = get_author(ret_no_array(0).ToString, 1) + get_author(ret_no_array(1).ToString, 2)
                    ElseIf ret_no_array(0).ToString.Length = 2 AndAlso ret_no_array(1).ToString.Length = 2 Then
                        ret_str = get_author(ret_no_array(0).ToString, 1) + get_author(ret_no_array(1).ToString, 1)
                    Else
                        ret_str = get_author(ret_no_array(0).ToString + ret_no_array(1).ToString, 1)
                    End If
                End If
                ret_str = ret_str.Replace(vbLf, "").Replace(vbCr, "")
                ' Padding to four spaces before Substring keeps a short result from throwing, and
                ' Trim then removes the padding.
                ret_str = (ret_str + "    ").Substring(0, 4).Trim
            Else
                ' The list is padded to three entries, so entries 0 to 2 can be indexed safely
                ' whichever codes were missing.
                If ret_no_array.Count < 3 Then
                    If ret_no_array.Count = 0 Then
                        ret_no_array.Add("")
                        ret_no_array.Add("")
                        ret_no_array.Add("")
                    ElseIf ret_no_array.Count = 1 Then
                        ret_no_array.Add("")
                        ret_no_array.Add("")
                    ElseIf ret_no_array.Count = 2 Then
                        ret_no_array.Add("")
                    End If
                End If
                ' The third entry picks the prefix, and the first two entries together supply one
                ' code character per character.
                ret_str = get_author_five(ret_no_array(2).ToString) + get_author(ret_no_array(0).ToString + ret_no_array(1).ToString, 1)
                ret_str = ret_str.Replace(vbLf, "").Replace(vbCr, "")
                ret_str = (ret_str + "    ").Substring(0, 4).Trim
            End If
        End If
        Return ret_str
    End Function
    ''' <summary>
    ''' For each character of the trimmed input, it appends the first len characters of its code, or
    ''' len spaces if there is no code. A code shorter than len makes Substring throw, and len above
    ''' 4 does the same for the spaces.
    ''' </summary>
    Public Function get_author(ByVal para As String, ByVal len As Integer) As String
        get_author = ""
        Dim ret_str As String = ""
        Dim tmp_str As String = ""
        Dim tmp As String = ""
        tmp_str = para.Trim
        Do While tmp_str.Length > 0
            tmp = tmp_str.Substring(0, 1)
            tmp_str = tmp_str.Substring(1)
            If Cutter_hashTable.ContainsKey(tmp) Then
                ret_str = Cutter_hashTable(tmp)
                get_author &= ret_str.Substring(0, len)
            Else
                get_author &= "    ".Substring(0, len)
            End If
        Loop
    End Function
    Public Function get_author_five(ByVal para As String) As String
        Dim ret_str As String = ""
        para = para.Trim
        If tag_hashTable.ContainsKey(para) Then
            ret_str = tag_hashTable(para)
        Else
            ' Any value that is not in the table gets the prefix "8".
            ret_str = "8"
        End If
        Return ret_str
    End Function
    ''' <summary>
    ''' Reads lines written as "title;seq;flag", with "!!#=#!!" standing for a line break. Each
    ''' line's title+seq key goes into tag_hashTable, its line index into seq_hashTable and its
    ''' third field into no_show_hashTable.
    ''' </summary>
    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)
        para = para.Replace("!!#=#!!", Chr(13) & Chr(10))
        ' Splitting on CR alone leaves a leading LF on every line after the first, and that LF is
        ' stripped from the key and the third field.
        Dim para_array() As String = para.Split(Chr(13))

        Dim j As Integer = 0
        Dim title As String = ""
        Dim tag As String = "'"
        Dim seq As String = ""
        null_array = ""
        For Each str As String In para_array
            If str.Trim <> "" Then
                Dim tmp_array() As String = str.Split(";")
                For i As Integer = 0 To tmp_array.Length - 1
                    If i = 0 Then
                        title = tmp_array(i)
                        If repair_hashTable.ContainsKey(title) <> True Then
                            repair_hashTable.Add(title, title)
                        End If

                    ElseIf i = 1 Then
                        seq = tmp_array(i)
                        tag = title + seq
                        tag = tag.Replace(vbLf, "")
                        tag = tag.Replace(vbCr, "")
                        tag_hashTable.Add(tag, tag)
                        null_array &= ","
                        ' j counts only non-blank lines, so the stored value is the line's
                        ' position among the entries that count.
                        seq_hashTable.Add(tag, j)
                        Console.WriteLine("{0};", tag)
                    ElseIf i = 2 Then
                        seq = tmp_array(i)
                        seq = seq.Replace(vbLf, "")
                        seq = seq.Replace(vbCr, "")
                        no_show_hashTable.Add(tag, seq)
                    End If
                Next
                j += 1
            End If
        Next
        Return tag_hashTable
    End Function
    ''' <summary>
    ''' Rebuilds both tables from "cutter=prefix", where "#" separates the "key;value" pairs; the
    ''' part before "=" fills Cutter_hashTable and the part after fills tag_hashTable. In both
    ''' tables the first value for a key wins.
    ''' </summary>
    Public Function get_para_hashtable_author(ByVal para As String) As Dictionary(Of String, String)
        tag_hashTable = Nothing
        Cutter_hashTable = Nothing
        tag_hashTable = New Dictionary(Of String, String)
        Cutter_hashTable = New Dictionary(Of String, String)
        Dim h_str() As String = para.Split("=")
        para = h_str(0).Replace("#", vbCrLf)
        Dim para_array() As String = para.Split(Chr(13))
        Dim j As Integer = 0
        Dim title As String = ""
        For Each str As String In para_array
            If str.Trim <> "" Then
                Dim tmp_array() As String = str.Split(";")
                If tmp_array.Length > 1 Then
                    tmp_array(0) = tmp_array(0).Replace(vbCr, "").Replace(vbLf, "")
                    tmp_array(1) = tmp_array(1).Replace(vbCr, "").Replace(vbLf, "")
                    title = tmp_array(0)
                    If Cutter_hashTable.ContainsKey(title) Then
                    Else
                        Cutter_hashTable.Add(title, tmp_array(1))
                    End If
                End If
            End If
        Next
        ' With no "=", or with more than one, the prefix table is left empty, so get_author_five
        ' falls back to "8".
        If h_str.Length = 2 Then
            para = h_str(1).Replace("#", vbCrLf)
            Dim para_array1() As String = para.Split(Chr(13))
            j = 0
            title = ""
            For Each str As String In para_array1
                If str.Trim <> "" Then
                    Dim tmp_array() As String = str.Split(";")
                    If tmp_array.Length > 1 Then
                        tmp_array(0) = tmp_array(0).Replace(vbCr, "").Replace(vbLf, "")
                        tmp_array(1) = tmp_array(1).Replace(vbCr, "").Replace(vbLf, "")
                        title = tmp_array(0)
                        If tag_hashTable.ContainsKey(title) Then
                        Else
                            tag_hashTable.Add(title, tmp_array(1))
                        End If
                    End If
                End If
            Next
        End If
        Return tag_hashTable
    End Function
End Class
