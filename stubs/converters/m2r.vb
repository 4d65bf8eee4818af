' Stand-in m2r, plain, since a full RDA converter would outgrow its callers: "<x>_marc" to
' "<x>_marc.rda", applying what the library's fix_ldr can do of RDA_UI.ini (040 $e rda, 245 $h
' removed, leaders rebuilt), and in the report folder "<name>.rda.marc_view" (the text) and
' "<name>.rda.err" (HTML list of the records left unlinked: it links none).
Module m2r
    Public Sub Run(ByVal input As String, ByVal app_path As String)
        Dim options As Dictionary(Of String, String) = Main.Options(app_path)
        Dim sys_tag As String = Main.Options(options, "Setting_sys_tag", "001")
        Dim fix As New ralbemex.String.fix_ldr()
        Dim lines() As String = File.ReadAllText(input, Bytes).Replace(vbCr, "").Split(vbLf)
        If Main.Options(options, "Setting_set_040_rda_value", "N") = "Y" Then
            fix.edit_subcode(lines, "040  ", "e", "", "REMOVE")
            fix.edit_subcode(lines, "040  ", "e", "rda", "ADD")
        End If
        If Main.Options(options, "Setting_delete_245h_value", "N") = "Y" Then fix.edit_subcode(lines, "245  ", "h", "", "REMOVE")
        Dim rda As String = fix.fix_marc(lines, Bytes, 46)
        File.WriteAllText(input & ".rda", rda, Bytes)
        File.WriteAllText(Report(app_path, input) & ".rda.marc_view", rda, Bytes)
        Dim unlinked As New List(Of String)
        Dim n As Integer = 0
        For Each record() As String In Records(rda)
            n += 1
            unlinked.Add("record " & n & ": " & Field(record, sys_tag))
        Next
        WriteList(Report(app_path, input) & ".rda.err", unlinked)
    End Sub
End Module
