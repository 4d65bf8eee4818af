' Stand-in for the converter programs that do.bat runs, each as "<name>_64.exe" (or "_32.exe"):
' i2m, m2r, r2i and file_convert. The build places one copy of this program under each name, and
' a copy does the job its own file name names. Arguments are those exe_frm.Get_file_to_convert
' passes: the file(s) and code, then the password (taken, checked by nothing) and the quoted
' program folder last. "\" in a path is read as "/".
Module Main
    ''' <summary>One character a byte, so that every byte is kept as it comes.</summary>
    Public ReadOnly Bytes As Encoding = Encoding.GetEncoding(28591)

    Public Function Main(ByVal args() As String) As Integer
        Dim name As String = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
        name = name.Substring(0, name.LastIndexOf("_"))
        For i As Integer = 0 To args.Length - 1
            args(i) = args(i).Replace("\", "/")
        Next
        Dim app_path As String = args(args.Length - 1)
        Select Case name
            Case "i2m"
                i2m.Run(args(0), app_path)
            Case "m2r"
                m2r.Run(args(0), app_path)
            Case "r2i"
                r2i.Run(args(0), app_path)
            Case "file_convert"
                file_convert.Run(args(0), args(1), args(2), app_path)
            Case Else
                Console.Error.WriteLine("unknown converter " & name)
                Return 1
        End Select
        Return 0
    End Function

    ''' <summary>The report folder, where main_frm looks for the reports.</summary>
    Public Function Report(ByVal app_path As String, ByVal file_name As String) As String
        Return Path.Combine(app_path, "rpt", Path.GetFileName(file_name))
    End Function

    ''' <summary>The settings of RDA_UI.ini in the parameter folder, where it is.</summary>
    Public Function Options(ByVal app_path As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        Dim ini As String = Path.Combine(app_path, "para", "RDA_UI.ini")
        If File.Exists(ini) Then
            For Each line As String In File.ReadAllLines(ini)
                If line.Contains("=") Then values(line.Substring(0, line.IndexOf("="))) = line.Substring(line.IndexOf("=") + 1)
            Next
        End If
        Return values
    End Function

    Public Function Options(ByVal values As Dictionary(Of String, String), ByVal key As String, ByVal otherwise As String) As String
        Return If(values.ContainsKey(key) AndAlso values(key) <> "", values(key), otherwise)
    End Function

    ''' <summary>Records of mnemonic text, which blank lines part.</summary>
    Public Function Records(ByVal text As String) As List(Of String())
        Dim result As New List(Of String())
        Dim lines As New List(Of String)
        For Each line As String In text.Replace(vbCr, "").Split(vbLf)
            If line.Trim() = "" Then
                If lines.Count > 0 Then result.Add(lines.ToArray())
                lines.Clear()
            Else
                lines.Add(line)
            End If
        Next
        If lines.Count > 0 Then result.Add(lines.ToArray())
        Return result
    End Function

    ''' <summary>The first line of a record with this tag, or "".</summary>
    Public Function Field(ByVal record() As String, ByVal tag As String) As String
        For Each line As String In record
            If line.StartsWith("=" & tag & "  ") Then Return line
        Next
        Return ""
    End Function

    ''' <summary>
    ''' An HTML list, one item a record, written with the record's bytes kept: its own words are
    ''' ASCII, since the report is converted with the record's code afterwards.
    ''' </summary>
    Public Sub WriteList(ByVal file_name As String, ByVal items As List(Of String))
        Dim html As New StringBuilder("<html><body>" & vbCrLf & "<p>" & items.Count & " records</p>" & vbCrLf & "<ol>" & vbCrLf)
        For Each item As String In items
            html.Append("<li>" & item.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;") & "</li>" & vbCrLf)
        Next
        html.Append("</ol>" & vbCrLf & "</body></html>" & vbCrLf)
        File.WriteAllText(file_name, html.ToString(), Bytes)
    End Sub
End Module
