' Stand-in r2i: "<x>_marc.rda" to ISO 2709 with the library's marc2iso, as "<x>_marc.rda.iso" or,
' when RDA_UI.ini sets setting_output_file_record to N, files of N records each named
' "<x>_marc.rda_<N>_<k>.iso"; "<name>.can_not_iso2709" in the report folder lists the records it
' could not write.
Module r2i
    Public Sub Run(ByVal input As String, ByVal app_path As String)
        Dim per_file As String = Main.Options(Main.Options(app_path), "setting_output_file_record", "ALL")
        Dim converter As New ralbemex.String.marc2iso()
        Dim iso As New List(Of String)
        Dim failed As New StringBuilder
        Dim n As Integer = 0
        For Each record() As String In Records(File.ReadAllText(input, Bytes))
            n += 1
            Try
                iso.Add(converter.c(record, Bytes).TrimEnd(ralbemex.String.marc2iso.FILEEND))
            Catch ex As Exception
                failed.Append("record " & n & ": " & ex.Message & vbCrLf & String.Join(vbCrLf, record) & vbCrLf & vbCrLf)
            End Try
        Next
        If per_file = "ALL" Then
            File.WriteAllText(input & ".iso", String.Join("", iso) & ralbemex.String.marc2iso.FILEEND, Bytes)
        Else
            Dim size As Integer = CInt(per_file)
            For k As Integer = 0 To (iso.Count - 1) \ size
                Dim part As String = String.Join("", iso.Skip(k * size).Take(size))
                File.WriteAllText(input & "_" & per_file & "_" & (k + 1) & ".iso", part & ralbemex.String.marc2iso.FILEEND, Bytes)
            Next
        End If
        File.WriteAllText(Report(app_path, input) & ".can_not_iso2709", failed.ToString(), Bytes)
    End Sub
End Module
