' Stand-in i2m: ISO 2709 "<input>" to mnemonic text "<input>_marc" with the library's iso2marc,
' and in the report folder "<name>.marc_view" (the text), "<name>.sys.err", "<name>.245.err",
' "<name>.callno.err" (HTML lists of the records lacking the system-number field, 245 or the
' call-number field, as RDA_UI.ini names them) and "<name>.marc21.err" (records not parsed).
Module i2m
    Public Sub Run(ByVal input As String, ByVal app_path As String)
        Dim options As Dictionary(Of String, String) = Main.Options(app_path)
        Dim sys_tag As String = Main.Options(options, "Setting_sys_tag", "001")
        Dim callno_tag As String = Main.Options(options, "Setting_callno_tag", "852")
        Dim converter As New ralbemex.String.iso2marc()
        Dim marc As New List(Of String)
        Dim no_sys As New List(Of String), no_245 As New List(Of String), no_callno As New List(Of String)
        Dim not_parsed As New StringBuilder
        Dim n As Integer = 0
        For Each data As String In File.ReadAllText(input, Bytes).Split(ralbemex.String.iso2marc.RECEND)
            If data.Trim(ralbemex.String.marc2iso.FILEEND, " "c, vbCr, vbLf) = "" Then Continue For
            n += 1
            Dim text As String = converter.b(data & ralbemex.String.iso2marc.RECEND).TrimEnd(vbCr, vbLf) & vbCrLf
            If text.Trim() = "" Then
                not_parsed.Append("record " & n & ": " & data & vbCrLf)
                Continue For
            End If
            marc.Add(text)
            Dim record() As String = Records(text)(0)
            Dim name As String = "record " & n & ": " & If(Field(record, sys_tag) <> "", Field(record, sys_tag), record(Math.Min(1, record.Length - 1)))
            If Field(record, sys_tag) = "" Then no_sys.Add(name)
            If Field(record, "245") = "" Then no_245.Add(name)
            If Field(record, callno_tag) = "" Then no_callno.Add(name)
        Next
        ' A blank line after each record keeps the records apart when files are joined.
        Dim mnemonic As String = String.Join(vbCrLf, marc) & vbCrLf
        File.WriteAllText(input & "_marc", mnemonic, Bytes)
        File.WriteAllText(Report(app_path, input) & ".marc_view", mnemonic, Bytes)
        WriteList(Report(app_path, input) & ".sys.err", no_sys)
        WriteList(Report(app_path, input) & ".245.err", no_245)
        WriteList(Report(app_path, input) & ".callno.err", no_callno)
        File.WriteAllText(Report(app_path, input) & ".marc21.err", not_parsed.ToString(), Bytes)
    End Sub
End Module
