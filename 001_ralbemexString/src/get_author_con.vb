''' <summary>
''' Builds a short author code for a name string, using lookup tables parsed from one specification
''' string. batch is the entry point. It rebuilds the character table and the prefix table from its
''' spec, sets model and clears msg. It then calls get_subcode_data, which decides how many code
''' characters each name character contributes and fetches them through get_author. Characters
''' missing from the character table are padded with spaces and collected in msg, which batch
''' appends after a "#". The tables, model and msg are instance state, so get_author relies on
''' get_para_hashtable_author having run first.
''' </summary>
Public Class get_author_con
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so InitializeComponent has created components
        ' before the instance registers itself with the container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (Not (container) Is Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on explicit disposal; the Finally still runs base
            ' Component cleanup if that throws.
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it 
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region
    Dim tag_hashTable As New Dictionary(Of String, String)
    Dim seq_hashTable As New Dictionary(Of String, String)
    Dim title_hashTable As New Dictionary(Of String, String)
    Dim repair_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Unlike the other tables this starts as Nothing; get_para_hashtable_author creates it, and
    ''' get_author cannot run before that. It maps one character to a code string, whose first len
    ''' characters are used.
    ''' </summary>
    Dim Cutter_hashTable As Dictionary(Of String, String)
    Dim no_show_hashTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Chooses the branch in get_subcode_data; batch overwrites it on every call.
    ''' </summary>
    Public model As String = ""
    Private title_array As New ArrayList
    ''' <summary>
    ''' Gets one comma appended per entry added by get_para_hashtable.
    ''' </summary>
    Dim null_array As String = ""
    ''' <summary>
    ''' Lists characters that had no code, joined by "、"; batch resets it per call.
    ''' </summary>
    Public msg As String = ""

    ''' <summary>
    ''' Table parsing, code building and the missing-character report run in that order; e.g. a code
    ''' of "1259" with every character found returns "1259#", and the text after "#" lists any
    ''' missing characters.
    ''' </summary>
    Public Function batch(ByVal marc_str As String, ByVal marc_type As String, ByVal modelx As String) As String
        tag_hashTable = get_para_hashtable_author(marc_type)
        Dim marc_subcode As String = ""
        Dim out_str As String = ""
        model = modelx
        msg = ""
        marc_subcode = get_subcode_data(marc_str)
        If marc_subcode.Trim <> "" Then
            out_str = marc_subcode
        End If
        ' "#" is added even when msg is empty, so callers can always split the result on it.
        out_str = out_str & "#" & msg
        Return out_str
    End Function

    Public Function get_subcode_data(ByVal data As String) As String
        Dim output As String = ""
        Dim strtag As String = ""
        ' This local list shadows the field and holds only data, so Count is 1 when the checks
        ' below run.
        Dim title_array As New ArrayList
        title_array.Add(data)
        If model = "四角號碼" Then
            If title_array.Count = 1 Then
                ' Code characters per name character depend on name length: 1 char takes 4, 2
                ' chars take 2 each, 3 chars take 2+1+1, 4 chars take 1 each. E.g. "ABC" with
                ' codes 1234, 5678 and 9012 gives "12"+"5"+"9" = "1259".
                If title_array(0).ToString.Length = 1 Then
                    output = get_author(title_array(0).ToString, 4)
                ElseIf title_array(0).ToString.Length = 2 Then
                    output = get_author(title_array(0).ToString, 2)
                ElseIf title_array(0).ToString.Length = 3 Then
                    output = get_author(title_array(0).ToString.Substring(0, 1), 2)
                    output = output & get_author(title_array(0).ToString.Substring(1), 1)
                ElseIf title_array(0).ToString.Length = 4 Then
                    output = get_author(title_array(0).ToString, 1)
                Else
                    ' Five or more characters take one each, plus four spaces, and the cut below
                    ' keeps only the first four.
                    output = get_author(title_array(0).ToString, 1) & "    "
                End If
            ElseIf title_array.Count = 2 Then
                If title_array(0).ToString.Length = 1 AndAlso title_array(1).ToString.Length = 1 Then
                    output = get_author(title_array(0).ToString, 2) & get_author(title_array(1).ToString, 2)
                ElseIf title_array(0).ToString.Length = 1 AndAlso title_array(1).ToString.Length = 2 Then
                    output = get_author(title_array(0).ToString, 2) & get_author(title_array(1).ToString, 1)
                ElseIf title_array(0).ToString.Length = 2 AndAlso title_array(1).ToString.Length = 1 Then
                    output = get_author(title_array(0).ToString, 1) & get_author(title_array(1).ToString, 2)
                ElseIf title_array(0).ToString.Length = 2 AndAlso title_array(1).ToString.Length = 2 Then
                    output = get_author(title_array(0).ToString, 1) & get_author(title_array(1).ToString, 1)
                Else
                    output = get_author(title_array(0).ToString & title_array(1).ToString, 1)
                End If
            End If
            output = output.Replace(vbLf, "").Replace(vbCr, "")
            ' Padding before Substring stops short results from throwing; e.g. "12" becomes "12
            ' ", is cut to four and trims back to "12".
            output = (output & "    ").Substring(0, 4).Trim()
        Else
            ' Pads the list so indexes 0 to 2 exist before they are read below.
            If title_array.Count < 3 Then
                If title_array.Count = 0 Then
                    title_array.Add("")
                    title_array.Add("")
                    title_array.Add("")
                ElseIf title_array.Count = 1 Then
                    title_array.Add("")
                    title_array.Add("")
                ElseIf title_array.Count = 2 Then
                    title_array.Add("")
                End If
            End If
            ' A prefix looked up by the third entry is followed by one code character per
            ' character of the first two entries joined, and the same four-character cut applies.
            output = get_author_five(title_array(2).ToString) & get_author(title_array(0).ToString & title_array(1).ToString, 1)
            output = output.Replace(vbLf, "").Replace(vbCr, "")
            output = (output & "    ").Substring(0, 4).Trim()
        End If

        Return output
    End Function

    ''' <summary>
    ''' Walks the trimmed text one character at a time and appends the first len characters of each
    ''' character's code, so the result length is len times the character count.
    ''' </summary>
    Public Function get_author(ByVal para As String, ByVal len As Integer) As String
        Dim out_str As String = ""
        Dim c_str As String = ""
        Dim tag_str As String = ""
        Dim strc As String = ""

        tag_str = para.Trim()
        While tag_str.Length > 0
            strc = tag_str.Substring(0, 1)
            tag_str = tag_str.Substring(1)
            If Cutter_hashTable.ContainsKey(strc) Then
                c_str = Cutter_hashTable(strc)
                ' Each stored code must be at least len characters long, or Substring throws.
                out_str = out_str & c_str.Substring(0, len)
            Else
                ' An unknown character still takes len places as spaces, which keeps later
                ' characters in position; len above 4 would throw here.
                out_str = out_str & "    ".Substring(0, len)
                msg += IIf(msg = "", strc, "、" & strc)
            End If
        End While
        Return out_str
    End Function


    ''' <summary>
    ''' Returns the value stored under the trimmed key in tag_hashTable, or an empty string if the
    ''' key is absent.
    ''' </summary>
    Public Function get_author_five(ByVal para As String) As String
        Dim strc As String = ""
        para = para.Trim
        If tag_hashTable.ContainsKey(para) Then
            strc = tag_hashTable(para)
        Else
            strc = ""
        End If
        Return strc
    End Function


    ''' <summary>
    ''' Parses lines separated by "!!#=#!!", each holding ";"-separated fields. It fills tag, seq,
    ''' repair and no_show tables and returns tag_hashTable.
    ''' </summary>
    Public Function get_para_hashtable(ByVal para As String) As Dictionary(Of String, String)
        para = para.Replace("!!#=#!!", vbCrLf)
        Dim parar As String() = para.Split(vbCr)
        Dim i As Integer = 0
        Dim out_str As String = ""
        Dim strtag As String = "'"
        Dim strsubtag As String = ""
        null_array = ""
        For Each tmpstr In parar
            If tmpstr.Trim <> "" Then
                Dim strr As String() = tmpstr.Split(";")
                For j = 0 To strr.Length - 1
                    If j = 0 Then
                        strtag = strr(j)
                        If Not repair_hashTable.ContainsKey(strtag) Then
                            repair_hashTable.Add(strtag, strtag)
                        End If
                    ElseIf j = 1 Then
                        strsubtag = strr(j)
                        ' The table key is the first field joined to the second with line breaks
                        ' removed; e.g. "A;b" gives key "Ab".
                        strtag = (strtag & strsubtag).Replace(vbLf, "")
                        strtag = strtag.Replace(vbCr, "")
                        ' Dictionary.Add throws if the same combined key appears on two lines.
                        tag_hashTable.Add(strtag, strtag)
                        null_array = null_array & ","
                        ' i counts only non-blank lines, so this records each key's position among
                        ' them.
                        seq_hashTable.Add(strtag, i)
                        Console.WriteLine("{0};", strtag)
                    ElseIf j = 2 Then
                        strsubtag = strr(j)
                        strsubtag = strsubtag.Replace(vbLf, "")
                        strsubtag = strsubtag.Replace(vbCr, "")
                        ' The third field is stored under the combined key built from fields one
                        ' and two.
                        no_show_hashTable.Add(strtag, strsubtag)
                    End If
                Next
                i = i + 1
            End If
        Next
        Return tag_hashTable
    End Function

    ''' <summary>
    ''' The spec is split on "=". The part before the first "=" fills Cutter_hashTable and the part
    ''' after it fills tag_hashTable. Inside each part "#" separates lines of the form "key;value".
    ''' E.g. "A;1234#B;5678=X;9" gives Cutter {A:1234, B:5678} and tag {X:9}.
    ''' </summary>
    Public Function get_para_hashtable_author(ByVal para As String) As Dictionary(Of String, String)
        tag_hashTable = Nothing
        Cutter_hashTable = Nothing
        tag_hashTable = New Dictionary(Of String, String)
        Cutter_hashTable = New Dictionary(Of String, String)
        Dim para_01 As String() = para.Split("=")
        para = para_01(0).Replace("#", vbCrLf)
        ' Splitting on CR leaves LF at the start of later lines, which the Replace calls below
        ' strip from keys and values.
        Dim parar As String() = para.Split(vbCr)
        Dim i As Integer = 0
        Dim out_str As String = ""
        Dim strtag As String = ""

        For Each tmpstr In parar
            If tmpstr.Trim <> "" Then
                Dim strr As String() = tmpstr.Split(";")
                If strr.Length > 1 Then
                    strr(0) = strr(0).Replace(vbCr, "").Replace(vbLf, "")
                    strr(1) = strr(1).Replace(vbCr, "").Replace(vbLf, "")
                    strtag = strr(0)
                    ' When a key repeats, the first value is kept; lines without ";" are skipped.
                    If Cutter_hashTable.ContainsKey(strtag) Then
                    Else
                        Cutter_hashTable.Add(strtag, strr(1))
                    End If
                End If
            End If
        Next
        'second
        If para_01.Length = 2 Then
            ' This runs only when the spec holds exactly one "="; with more, tag_hashTable stays
            ' empty.
            para = para_01(1).Replace("#", vbCrLf)
            Dim parar_01 As String() = para.Split(vbCr)
            i = 0
            out_str = ""
            strtag = ""

            For Each tmpstr In parar_01
                If tmpstr.Trim <> "" Then
                    Dim strr As String() = tmpstr.Split(";")
                    If strr.Length > 1 Then
                        strr(0) = strr(0).Replace(vbCr, "").Replace(vbLf, "")
                        strr(1) = strr(1).Replace(vbCr, "").Replace(vbLf, "")
                        strtag = strr(0)
                        If tag_hashTable.ContainsKey(strtag) Then
                        Else
                            tag_hashTable.Add(strtag, strr(1))
                        End If
                    End If
                End If
            Next
        End If


        Return tag_hashTable
    End Function

End Class
