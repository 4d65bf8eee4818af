' Stand-in file_convert: "src" "src.tmp" CODE converts src into the temporary file, then leaves
' the result at src. BIG5_2_UTF8 and UTF8_2_BIG5 use .NET's Big5; CCCII_2_UTF8 and UTF8_2_CCCII
' use the library's CCCII_2_UNI and UNI_2_CCCII with the tables CCCII_2_UTF8.txt and
' UTF8_2_CCCII.txt of the parameter folder.
Module file_convert
    Public Sub Run(ByVal source As String, ByVal temporary As String, ByVal code As String, ByVal app_path As String)
        Dim big5 As Encoding = Encoding.GetEncoding("big5")
        Dim utf8 As New UTF8Encoding(False)
        Dim count As Integer = 0
        Select Case code
            Case "BIG5_2_UTF8"
                File.WriteAllText(temporary, File.ReadAllText(source, big5), utf8)
            Case "UTF8_2_BIG5"
                File.WriteAllText(temporary, File.ReadAllText(source, utf8), big5)
            Case "CCCII_2_UTF8"
                Dim lines() As String = (New ralbemex.String.CCCII_2_UNI()).convert(File.ReadAllLines(source, utf8), Table(app_path, code), count)
                File.WriteAllText(temporary, String.Join(vbCrLf, lines, 0, lines.Length - 1), utf8)
            Case "UTF8_2_CCCII"
                Dim lines() As String = (New ralbemex.String.UNI_2_CCCII()).convert(File.ReadAllLines(source, utf8), Table(app_path, code), count)
                File.WriteAllText(temporary, String.Join(vbCrLf, lines, 0, lines.Length - 1), utf8)
            Case Else
                Console.Error.WriteLine("unknown code " & code)
                Return
        End Select
        File.Copy(temporary, source, True)
        File.Delete(temporary)
    End Sub

    ''' <summary>The table's lines joined by "#", the form the CCCII classes read.</summary>
    Private Function Table(ByVal app_path As String, ByVal code As String) As String
        Return String.Join("#", File.ReadAllLines(Path.Combine(app_path, "para", code & ".txt")))
    End Function
End Module
